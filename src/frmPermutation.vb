' Declares a Windows Forms form's menu items, result tabs and tooltip, along with the class-level
' state that its permutation, bootstrap, Scott-Knott and REC-curve work keeps between calls.
' Dataset column indices, permuted estimates, p-value accumulators and result strings live in
' fields so that the methods of this partial class share them. Construction runs
' InitializeComponent, and Dispose releases the component container before the base form cleans
' up.
Imports System.Threading
Imports System.ComponentModel
Imports RDotNet
Imports Excel = ExcelDataReader
Imports System.IO
Imports System.Math
Imports Microsoft.WindowsAPICodePack.Dialogs
Imports Microsoft.WindowsAPICodePack.Controls
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPermutation
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents mniGraphBootstrapConfidenceIntervals As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniRECBootstrapConfidenceIntervals As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniBootstrapDistribution As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniOverUnderEstimationPermutationDistr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniOverUnderEstimationRECCurves As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniMeanModelPermutationDistr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniMeanModelRECCurves As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tcResults As System.Windows.Forms.TabControl
    Friend WithEvents tpOutputWindow As System.Windows.Forms.TabPage
    Friend WithEvents tpWorkspaceWindow As System.Windows.Forms.TabPage
    Friend WithEvents mniScottKnott As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniGraphScottKnott As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniScottKnottClustersRECCurves As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniScottKnottPredictionModelsRECCurves As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniSKFactorsAffectingCostClustersGraph As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniSKFactorsAffectingCostMultipleFactorLevelsGraph As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniFactorsAffectingCost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniGraphForFactorAffectingCost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniPartialComparisonForSmallProjects As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniPartialComparisonForHighProjects As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniPartialComparisonPermutationDistribution As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniPartialComparisonPartialRECCurves As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniFactorAffectingCostPermutationDistribution As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniFactorAffectingCostRECCurves As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniGlobalErrors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tltPermutation As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' Excel is the import alias for ExcelDataReader, so ExcelFile is that library's reader
    ''' interface; holding it and its FileStream as fields lets them outlive the method that opens
    ''' them.
    ''' </summary>
    Dim ExcelFile As Excel.IExcelDataReader, FileStream As FileStream

    ''' <summary>
    ''' Declared without bounds, both arrays are Nothing until something assigns them.
    ''' </summary>
    Public strLanguage_Permutation() As String, strLanguage_Permutation_Tips() As String
    ''' <summary>
    ''' Windows command line arguments
    ''' </summary>
    ''' <remarks></remarks>
    Public Args() As String = {}

    ''' <summary>
    ''' Counter starting at 0, paired with a fixed limit of 6.
    ''' </summary>
    Private FlashWindowCurrentcount As Integer = 0, MaxFlashWindowCount As Integer = 6
    ''' <summary>
    ''' VB array bounds are inclusive, so MenuColors(5) and MenuMouseLeft(5) each hold six entries,
    ''' indices 0 to 5; CurrentColumnIndex starts at -1, outside any valid column index.
    ''' </summary>
    Private MenuColors(5) As Color, MenuMouseLeft(5) As Boolean, CurrentColumnIndex As Integer = -1
    Private ResizeBeginOrEndInProgress As Boolean = False
    Private LastWindowState As System.Windows.Forms.FormWindowState
    Public CloseWhatSoEver As Boolean = False

    Public iDatasetColumns() As Integer, DatasetLength As Integer = 0, n_NumberOfErrors As Integer
    ''' <summary>
    ''' Two-dimensional Boolean array with no bounds given; it stays Nothing until sized elsewhere.
    ''' </summary>
    Private G_PermutationIndices(,) As Boolean

    ''' <summary>
    ''' Estimaciones desordenadas por productos, orden: [Permutaciones][Errores, Permutaciones, Tipos de error][factores, valores]]
    ''' </summary>
    ''' <remarks></remarks>
    Public f_Permuted()()() As Double

    Private MaximumVerticalDeviation() As Double
    ''' <summary>
    ''' The R suffix makes 0.0R a Double literal, so the numerator starts from an exact zero.
    ''' </summary>
    Private pValueRecNumerator As Double = 0.0R, pValueRec As Double, MaxVerticalDevMainSample As Double = 0.0R
    Public T_Repetition As Integer = 0
    Private T_Test_P_Value As Double = 0.0R, WilcoxonPValue As Double = 0.0R
    ''' <summary>
    ''' In a VB declaration list, the trailing As Double applies to every name, so all three are
    ''' Double arrays.
    ''' </summary>
    Private MeanValues(), MedianValues(), TrianglePvalues() As Double
    ''' <summary>
    ''' PermutationRunCount starts at -1. Decimal holds whole numbers exactly up to about 7.9E28,
    ''' well beyond Long, which suits a combinations count that grows quickly.
    ''' </summary>
    Private PermutationRunCount As Integer = -1, CombinationsCount As Decimal
    Private TriangleObservedKS() As Double

    Public DatasetNames() As String
    ''' <summary>
    ''' Both TextBoxes are created as field initializers, so they exist as objects before any method
    ''' of the form runs.
    ''' </summary>
    Private txtf_Permuted As New TextBox, txtIndices As New TextBox
    Private strMaxVerticalDev As String, strObservedKS As String
    ''' <summary>
    ''' Bound 2 gives strMeanMedian three slots, indices 0 to 2.
    ''' </summary>
    Private strMeanMedian(2) As String, txtMeanMedian As New TextBox, strPvalueREC As String
    Private strT_Test_P_Value As String, strWilcoxonPValue As String
    Private strPermutations As String, strMultiColumnPermutations As String, strKsPvalue As String
    Public OverUnderEstErrorArrayName As String, MeanModelErrorArrayName As String, MeanModelPredictionArrayName As String
    Private PartialComparisonError1Name As String, PartialComparisonError2Name As String
    Private ScottKnottVariablesNames() As String = {}, FactorAffectingCostErrorsName As String
    Private InitialTime As Date
    ''' <summary>
    ''' The DataTable is named VariablesDataset when the form is built; drLine is Nothing until a
    ''' row is assigned.
    ''' </summary>
    Public dtVariables As New DataTable("VariablesDataset"), drLine As DataRow
    Public ConfidenceLevel As Double, BootstrapSamples As Integer
    ''' <summary>
    ''' PermutationState starts at -1.
    ''' </summary>
    Public PermutationState As Integer = -1

    ''' <summary>
    ''' Win32 FlashWindow from user32.dll takes the window handle, and with bInvert True it flips
    ''' the caption's active appearance once per call.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="FlashWindow")> _
    Private Shared Function FlashWindow(ByVal hwnd As IntPtr, ByVal bInvert As Boolean) As Boolean
    End Function

    ''' <summary>
    ''' InitializeComponent must run first, since it builds the controls that the WithEvents fields
    ''' refer to.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs even if disposing the
        ' container throws.
        Try
            ' Managed components are released only on an explicit Dispose, where disposing is
            ' True, and only when the container exists. When disposing is False, managed objects
            ' are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
