Public Class frmBootstrapDialog
    Public strLanguage_BootstrapDialog() As String
    Public strLanguage_BootstrapDialog_Tips() As String
    ''' <summary>
    ''' Must be set before the form loads, because Load reads frm.dgvData at once and Nothing would
    ''' throw.
    ''' </summary>
    Public frm As frmPermutation = Nothing
    Dim ColumnNames As New List(Of String)
    ''' <summary>
    ''' Method occurs when the cancel button is clicked. Cancel the dialog box.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub frmBootstrapDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'frmBootstrapDialog Form Language
        modChangeLanguage.BootstrapDialog_Language(Me)

        'Change the theme color of the form
        frmSkin(Me, True, Nothing)

        'Variables
        For Col = 0 To frm.dgvData.ColumnCount - 1
            ' A column's position in ColumnNames equals its index in dgvData, and btnOK relies on
            ' this when it selects the column by the combo's index.
            ColumnNames.Add(frm.dgvData.Columns(Col).HeaderText)
        Next

        lsbFromVariables.DataSource = ColumnNames
        ' Binding selects the first item by default, so nothing starts out chosen.
        lsbFromVariables.ClearSelected()

        'Extra Variables
        Dim InputArray(ColumnNames.Count - 1) As String
        ' Binding both controls to the same ColumnNames list would share one position and sync
        ' their selections, so the combo gets its own array copy.
        ColumnNames.CopyTo(InputArray)

        cbLocalErrors.DataSource = InputArray
        cbLocalErrors.SelectedIndex = -1
        cbLocalErrors.Text = ""
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' A column only counts as chosen once cbLocalErrors has a selection, not merely a list
        ' click.
        If cbLocalErrors.SelectedIndex <> -1 Then

            If txtConfidenceLevel.Text <> "" Then

                If txtBootstrapSamples.Text <> "" Then

                    ' Keeps a second click from starting another run while R computes.
                    btnOK.Enabled = False

                    frm.PermutationState = 6

                    ' Start time for the elapsed-time line written at the end.
                    Dim StartTime As DateTime = My.Computer.Clock.LocalTime

                    '--- Clean the OutPut for add new outputs ---
                    frm.rtbOutput.Clear()
                    frm.rtbWorkspace.Clear()

                    'Clear previous selections (the ones that just there for the user know what he/she is managing)
                    frm.dgvData.ClearSelection()

                    'Select Column
                    frm.dgvData.Columns(cbLocalErrors.SelectedIndex).Selected = True

                    '--- Go for the hard work -_- ---

                    'Create List of Variable "x"
                    Dim _x As List(Of Double) = GetColumnAsDoubleArray(frm.dtVariables, frm.dgvData.SelectedColumns(0).Index, Nothing, False, True).ToList

                    'Define the confidence level
                    frm.ConfidenceLevel = CDbl(txtConfidenceLevel.Text)

                    'Define Bootstrap Samples
                    frm.BootstrapSamples = CInt(txtBootstrapSamples.Text)

                    'Create an empty S4 object
                    Dim BootEmpty As RDotNet.NumericMatrix = Nothing

                    'Create lists with the values of x_LI, x_UI, SeBabs, SDevR, x_BoO and x_BoC
                    Dim ls As List(Of Double) = R_Func_BootstrapCi(_x, frm.ConfidenceLevel, frm.BootstrapSamples, BootEmpty)

                    'Separate the values inside.
                    Dim x_LI As Double, x_UI As Double, SeBabs As Double, SDevR As Double, x_BoO As Double, x_BoC As Double

                    'Passing... 
                    x_LI = ls(0)
                    ' ls must hold at least six values in this order, or the indexing throws.
                    x_UI = ls(1)
                    SeBabs = ls(2)
                    SDevR = ls(3)
                    x_BoO = ls(4)
                    x_BoC = ls(5)

                    '================================================================================================================================

                    Dim rText As String = ""

                    'Write the header of the permutation variable function
                    rText += frm.strLanguage_Permutation(225) & vbNewLine
                    rText += frm.strLanguage_Permutation(226) & vbNewLine & vbNewLine

                    'Write the values of permutation variable function
                    rText += frm.strLanguage_Permutation(24) & Math.Round(x_LI, MaxRoundNum) & vbNewLine & vbNewLine

                    'Re-write for the Console:
                    rText += frm.strLanguage_Permutation(227) & vbNewLine & vbNewLine
                    rText += vbNewLine & frm.strLanguage_Permutation(30) & Math.Round(x_UI, MaxRoundNum) & vbNewLine
                    rText += vbNewLine & frm.strLanguage_Permutation(31) & Math.Round(SeBabs, MaxRoundNum) & vbNewLine
                    rText += vbNewLine & frm.strLanguage_Permutation(32) & Math.Round(SDevR, MaxRoundNum) & vbNewLine
                    rText += vbNewLine & frm.strLanguage_Permutation(33) & Math.Round(x_BoO, MaxRoundNum) & vbNewLine
                    rText += vbNewLine & frm.strLanguage_Permutation(34) & Math.Round(x_BoC, MaxRoundNum) & vbNewLine

                    'Write the time when is done the computation
                    rText += vbNewLine & GetTimeDifference(StartTime, My.Computer.Clock.LocalTime, "Default")

                    'Send the text to the console
                    frm.rtbOutput.Text = ""
                    frm.rtbOutput.Text = rText

                    'Clean whatever text is on the Workspace
                    frm.rtbWorkspace.Text = ""

                    '===============================================================================================================================

                    ' OK tells the workspace that a run finished, which unlocks its bootstrap graphs.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    CloseForm(Me, "", False, Nothing, Nothing, Nothing, Nothing)

                Else

                    MsgBox(strLanguage_BootstrapDialog(8), vbExclamation)

                End If

            Else

                MsgBox(strLanguage_BootstrapDialog(9), vbExclamation)

            End If

        Else

            MsgBox(strLanguage_BootstrapDialog(10), vbExclamation)

        End If
    End Sub

    ''' <summary>
    ''' Both text boxes are ReadOnly, so this prompt is their only input, and the text changes only
    ''' when TypeBox returns True.
    ''' </summary>
    Private Sub txtConfidenceLevel_Enter_MouseClick(sender As Object, e As EventArgs) Handles txtConfidenceLevel.MouseClick, txtConfidenceLevel.Enter
        Dim myDecimal As Decimal = MinDecimal
        If TypeBox(strLanguage_BootstrapDialog(11), myDecimal, "", 0.1D, 0.99D, 0, 0, True) = True Then txtConfidenceLevel.Text = myDecimal
    End Sub

    Private Sub txtBootstrapSamples_Enter_MouseClick(sender As Object, e As EventArgs) Handles txtBootstrapSamples.MouseClick, txtBootstrapSamples.Enter
        Dim myDecimal As Decimal = MinInteger
        ' Decimal Math.Round rounds halves to even, so 100.5 gives 100 and 101.5 gives 102.
        If TypeBox(strLanguage_BootstrapDialog(12), myDecimal, "", 100, 100000, 0, 0, True) = True Then txtBootstrapSamples.Text = Math.Round(myDecimal)
    End Sub

    Private Sub btnLoadVariables_Click(sender As Object, e As EventArgs) Handles btnLoadVariables.Click
        If lsbFromVariables.SelectedItems.Count = 1 Then
            ' The list is locked so its SelectedIndex stays the same as the loaded combo entry,
            ' which btnOK uses for the column, until Reset.
            lsbFromVariables.Enabled = False
            btnLoadVariables.Enabled = False
            cbLocalErrors.SelectedIndex = lsbFromVariables.SelectedIndex
        End If
    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        cbLocalErrors.Text = ""
        cbLocalErrors.SelectedIndex = -1

        lsbFromVariables.Enabled = True
        btnLoadVariables.Enabled = True

        ' DialogResult stays None, so a modal dialog stays open after a reset.
        Me.DialogResult = Windows.Forms.DialogResult.None
    End Sub
End Class
