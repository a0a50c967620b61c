Partial Class frmPermutation
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.mnuPermutation = New System.Windows.Forms.MenuStrip()
        Me.mniFileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniNewDataset = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniImportDataset = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mniExportData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniExportDataset = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniDatasetToText = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniDatasetToRecC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniDatasetToCSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniEWorkspaceWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniEWorkspaceTXT = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniEWorkspaceRTF = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniExportOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniEOutputTXT = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniEOutputRTF = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniExportEverything = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniEEverythingTXT = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniEEverythingRTF = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mniExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniComputeMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniMeanModel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniLocalErrors = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniGlobalErrors = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniActionsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniComparisonWithMeanModel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniPredictionModels = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniOverUnderEstimation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniFactorsAffectingCost = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniPartialComparison = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniPartialComparisonForSmallProjects = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniPartialComparisonForHighProjects = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniBootstrapConfidenceIntervals = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniScottKnott = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniSKFactorsAffectingCost = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniGraphsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniGraphComparisonWithMeanModels = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniMeanModelPermutationDistr = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniMeanModelRECCurves = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniGraphPredictionModels = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniPermutationDistribution = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniRecCurve = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniRecReplicates = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniAOCRECCurve = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniGraphOverUnderEstimation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniOverUnderEstimationPermutationDistr = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniOverUnderEstimationRECCurves = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniGraphForFactorAffectingCost = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniFactorAffectingCostPermutationDistribution = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniFactorAffectingCostRECCurves = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniGraphPartialComparison = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniPartialComparisonPermutationDistribution = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniPartialComparisonPartialRECCurves = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniGraphBootstrapConfidenceIntervals = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniBootstrapDistribution = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniRECBootstrapConfidenceIntervals = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniGraphScottKnott = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniScottKnottClustersRECCurves = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniScottKnottPredictionModelsRECCurves = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniGraphSKFactorsAffectingCost = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniSKFactorsAffectingCostClustersGraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniSKFactorsAffectingCostMultipleFactorLevelsGraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvData = New System.Windows.Forms.DataGridView()
        Me.cmsColumnRen = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiColumnName = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstxtColumnRen = New System.Windows.Forms.ToolStripTextBox()
        Me.ofdImport = New System.Windows.Forms.OpenFileDialog()
        Me.rtbOutput = New System.Windows.Forms.RichTextBox()
        Me.pbPermutation = New System.Windows.Forms.ProgressBar()
        Me.lblPBPermutation = New System.Windows.Forms.Label()
        Me.tmrPB = New System.Windows.Forms.Timer(Me.components)
        Me.gbDataSet = New System.Windows.Forms.GroupBox()
        Me.rtbWorkspace = New System.Windows.Forms.RichTextBox()
        Me.sfdExport = New System.Windows.Forms.SaveFileDialog()
        Me.tmrFlashWindowTimer = New System.Windows.Forms.Timer(Me.components)
        Me.lblPBOverall = New System.Windows.Forms.Label()
        Me.pbOverall = New System.Windows.Forms.ProgressBar()
        Me.lblPBOverallText = New System.Windows.Forms.Label()
        Me.lblPBPermuationText = New System.Windows.Forms.Label()
        Me.bwPermutation = New System.ComponentModel.BackgroundWorker()
        Me.lblAlpha = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.tcResults = New System.Windows.Forms.TabControl()
        Me.tpOutputWindow = New System.Windows.Forms.TabPage()
        Me.tpWorkspaceWindow = New System.Windows.Forms.TabPage()
        Me.tltPermutation = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuPermutation.SuspendLayout()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsColumnRen.SuspendLayout()
        Me.gbDataSet.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.tcResults.SuspendLayout()
        Me.tpOutputWindow.SuspendLayout()
        Me.tpWorkspaceWindow.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuPermutation
        '
        Me.mnuPermutation.BackColor = System.Drawing.Color.Transparent
        Me.mnuPermutation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniFileMenu, Me.mniComputeMenu, Me.mniActionsMenu, Me.mniGraphsMenu})
        Me.mnuPermutation.Location = New System.Drawing.Point(0, 0)
        Me.mnuPermutation.Name = "mnuPermutation"
        Me.mnuPermutation.Size = New System.Drawing.Size(784, 24)
        Me.mnuPermutation.TabIndex = 0
        Me.mnuPermutation.Text = "MenuStrip1"
        '
        'mniFileMenu
        '
        Me.mniFileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniNewDataset, Me.mniImportDataset, Me.ToolStripMenuItem2, Me.mniExportData, Me.ToolStripMenuItem3, Me.mniExit})
        Me.mniFileMenu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mniFileMenu.Name = "mniFileMenu"
        Me.mniFileMenu.Size = New System.Drawing.Size(37, 20)
        Me.mniFileMenu.Text = "&File"
        '
        'mniNewDataset
        '
        Me.mniNewDataset.Name = "mniNewDataset"
        Me.mniNewDataset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mniNewDataset.Size = New System.Drawing.Size(194, 22)
        Me.mniNewDataset.Text = "&New Dataset"
        '
        'mniImportDataset
        '
        Me.mniImportDataset.Name = "mniImportDataset"
        Me.mniImportDataset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mniImportDataset.Size = New System.Drawing.Size(194, 22)
        Me.mniImportDataset.Text = "&Import Dataset"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(191, 6)
        '
        'mniExportData
        '
        Me.mniExportData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniExportDataset, Me.mniEWorkspaceWindow, Me.mniExportOutput, Me.mniExportEverything})
        Me.mniExportData.Name = "mniExportData"
        Me.mniExportData.Size = New System.Drawing.Size(194, 22)
        Me.mniExportData.Text = "&Export Data"
        '
        'mniExportDataset
        '
        Me.mniExportDataset.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniDatasetToText, Me.mniDatasetToRecC, Me.mniDatasetToCSV})
        Me.mniExportDataset.Enabled = False
        Me.mniExportDataset.Name = "mniExportDataset"
        Me.mniExportDataset.Size = New System.Drawing.Size(179, 22)
        Me.mniExportDataset.Text = "&Dataset"
        '
        'mniDatasetToText
        '
        Me.mniDatasetToText.Enabled = False
        Me.mniDatasetToText.Name = "mniDatasetToText"
        Me.mniDatasetToText.Size = New System.Drawing.Size(259, 22)
        Me.mniDatasetToText.Text = "To &Text File [.txt]"
        '
        'mniDatasetToRecC
        '
        Me.mniDatasetToRecC.Enabled = False
        Me.mniDatasetToRecC.Name = "mniDatasetToRecC"
        Me.mniDatasetToRecC.Size = New System.Drawing.Size(259, 22)
        Me.mniDatasetToRecC.Text = "To &Program's [.RecC]"
        '
        'mniDatasetToCSV
        '
        Me.mniDatasetToCSV.Enabled = False
        Me.mniDatasetToCSV.Name = "mniDatasetToCSV"
        Me.mniDatasetToCSV.Size = New System.Drawing.Size(259, 22)
        Me.mniDatasetToCSV.Text = "To Comma-Separated Values [.csv]"
        '
        'mniEWorkspaceWindow
        '
        Me.mniEWorkspaceWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniEWorkspaceTXT, Me.mniEWorkspaceRTF})
        Me.mniEWorkspaceWindow.Enabled = False
        Me.mniEWorkspaceWindow.Name = "mniEWorkspaceWindow"
        Me.mniEWorkspaceWindow.Size = New System.Drawing.Size(179, 22)
        Me.mniEWorkspaceWindow.Text = "&Workspace Window"
        '
        'mniEWorkspaceTXT
        '
        Me.mniEWorkspaceTXT.Enabled = False
        Me.mniEWorkspaceTXT.Name = "mniEWorkspaceTXT"
        Me.mniEWorkspaceTXT.Size = New System.Drawing.Size(210, 22)
        Me.mniEWorkspaceTXT.Text = "To &Text File [.txt]"
        '
        'mniEWorkspaceRTF
        '
        Me.mniEWorkspaceRTF.Enabled = False
        Me.mniEWorkspaceRTF.Name = "mniEWorkspaceRTF"
        Me.mniEWorkspaceRTF.Size = New System.Drawing.Size(210, 22)
        Me.mniEWorkspaceRTF.Text = "To &Ritch Text Format [.rtf]"
        '
        'mniExportOutput
        '
        Me.mniExportOutput.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniEOutputTXT, Me.mniEOutputRTF})
        Me.mniExportOutput.Enabled = False
        Me.mniExportOutput.Name = "mniExportOutput"
        Me.mniExportOutput.Size = New System.Drawing.Size(179, 22)
        Me.mniExportOutput.Text = "&Output Window"
        '
        'mniEOutputTXT
        '
        Me.mniEOutputTXT.Enabled = False
        Me.mniEOutputTXT.Name = "mniEOutputTXT"
        Me.mniEOutputTXT.Size = New System.Drawing.Size(210, 22)
        Me.mniEOutputTXT.Text = "To &Text File [.txt]"
        '
        'mniEOutputRTF
        '
        Me.mniEOutputRTF.Enabled = False
        Me.mniEOutputRTF.Name = "mniEOutputRTF"
        Me.mniEOutputRTF.Size = New System.Drawing.Size(210, 22)
        Me.mniEOutputRTF.Text = "To &Ritch Text Format [.rtf]"
        '
        'mniExportEverything
        '
        Me.mniExportEverything.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniEEverythingTXT, Me.mniEEverythingRTF})
        Me.mniExportEverything.Enabled = False
        Me.mniExportEverything.Name = "mniExportEverything"
        Me.mniExportEverything.Size = New System.Drawing.Size(179, 22)
        Me.mniExportEverything.Text = "&Everything"
        '
        'mniEEverythingTXT
        '
        Me.mniEEverythingTXT.Enabled = False
        Me.mniEEverythingTXT.Name = "mniEEverythingTXT"
        Me.mniEEverythingTXT.Size = New System.Drawing.Size(210, 22)
        Me.mniEEverythingTXT.Text = "To &Text File [.txt]"
        '
        'mniEEverythingRTF
        '
        Me.mniEEverythingRTF.Enabled = False
        Me.mniEEverythingRTF.Name = "mniEEverythingRTF"
        Me.mniEEverythingRTF.Size = New System.Drawing.Size(210, 22)
        Me.mniEEverythingRTF.Text = "To &Ritch Text Format [.rtf]"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(191, 6)
        '
        'mniExit
        '
        Me.mniExit.Name = "mniExit"
        Me.mniExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mniExit.Size = New System.Drawing.Size(194, 22)
        Me.mniExit.Text = "E&xit"
        '
        'mniComputeMenu
        '
        Me.mniComputeMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniMeanModel, Me.mniLocalErrors, Me.mniGlobalErrors})
        Me.mniComputeMenu.Name = "mniComputeMenu"
        Me.mniComputeMenu.Size = New System.Drawing.Size(69, 20)
        Me.mniComputeMenu.Text = "&Compute"
        '
        'mniMeanModel
        '
        Me.mniMeanModel.Name = "mniMeanModel"
        Me.mniMeanModel.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.mniMeanModel.Size = New System.Drawing.Size(186, 22)
        Me.mniMeanModel.Text = "M&ean Model"
        '
        'mniLocalErrors
        '
        Me.mniLocalErrors.Name = "mniLocalErrors"
        Me.mniLocalErrors.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mniLocalErrors.Size = New System.Drawing.Size(186, 22)
        Me.mniLocalErrors.Text = "&Local Errors"
        '
        'mniGlobalErrors
        '
        Me.mniGlobalErrors.Name = "mniGlobalErrors"
        Me.mniGlobalErrors.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mniGlobalErrors.Size = New System.Drawing.Size(186, 22)
        Me.mniGlobalErrors.Text = "&Global Errors"
        '
        'mniActionsMenu
        '
        Me.mniActionsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniComparisonWithMeanModel, Me.mniPredictionModels, Me.mniOverUnderEstimation, Me.mniFactorsAffectingCost, Me.mniPartialComparison, Me.mniBootstrapConfidenceIntervals, Me.mniScottKnott, Me.mniSKFactorsAffectingCost})
        Me.mniActionsMenu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mniActionsMenu.Name = "mniActionsMenu"
        Me.mniActionsMenu.Size = New System.Drawing.Size(62, 20)
        Me.mniActionsMenu.Text = "&Analysis"
        '
        'mniComparisonWithMeanModel
        '
        Me.mniComparisonWithMeanModel.Name = "mniComparisonWithMeanModel"
        Me.mniComparisonWithMeanModel.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.mniComparisonWithMeanModel.Size = New System.Drawing.Size(429, 22)
        Me.mniComparisonWithMeanModel.Text = "Comparison with the Mean Model"
        '
        'mniPredictionModels
        '
        Me.mniPredictionModels.Name = "mniPredictionModels"
        Me.mniPredictionModels.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mniPredictionModels.Size = New System.Drawing.Size(429, 22)
        Me.mniPredictionModels.Text = "Comparison of Prediction Models"
        '
        'mniOverUnderEstimation
        '
        Me.mniOverUnderEstimation.Name = "mniOverUnderEstimation"
        Me.mniOverUnderEstimation.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mniOverUnderEstimation.Size = New System.Drawing.Size(429, 22)
        Me.mniOverUnderEstimation.Text = "Comparison of Over/Under Estimations"
        '
        'mniFactorsAffectingCost
        '
        Me.mniFactorsAffectingCost.Name = "mniFactorsAffectingCost"
        Me.mniFactorsAffectingCost.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mniFactorsAffectingCost.Size = New System.Drawing.Size(429, 22)
        Me.mniFactorsAffectingCost.Text = "Factor affecting Error Distribution"
        '
        'mniPartialComparison
        '
        Me.mniPartialComparison.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniPartialComparisonForSmallProjects, Me.mniPartialComparisonForHighProjects})
        Me.mniPartialComparison.Name = "mniPartialComparison"
        Me.mniPartialComparison.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mniPartialComparison.Size = New System.Drawing.Size(429, 22)
        Me.mniPartialComparison.Text = "Partial Comparison of Prediction Models "
        '
        'mniPartialComparisonForSmallProjects
        '
        Me.mniPartialComparisonForSmallProjects.Name = "mniPartialComparisonForSmallProjects"
        Me.mniPartialComparisonForSmallProjects.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mniPartialComparisonForSmallProjects.Size = New System.Drawing.Size(188, 22)
        Me.mniPartialComparisonForSmallProjects.Text = "Small Projects"
        '
        'mniPartialComparisonForHighProjects
        '
        Me.mniPartialComparisonForHighProjects.Name = "mniPartialComparisonForHighProjects"
        Me.mniPartialComparisonForHighProjects.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.mniPartialComparisonForHighProjects.Size = New System.Drawing.Size(188, 22)
        Me.mniPartialComparisonForHighProjects.Text = "High Projects"
        '
        'mniBootstrapConfidenceIntervals
        '
        Me.mniBootstrapConfidenceIntervals.Name = "mniBootstrapConfidenceIntervals"
        Me.mniBootstrapConfidenceIntervals.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.mniBootstrapConfidenceIntervals.Size = New System.Drawing.Size(429, 22)
        Me.mniBootstrapConfidenceIntervals.Text = "Bootstrap for Error Distribution"
        '
        'mniScottKnott
        '
        Me.mniScottKnott.Name = "mniScottKnott"
        Me.mniScottKnott.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.mniScottKnott.Size = New System.Drawing.Size(429, 22)
        Me.mniScottKnott.Text = "Scott-Knott Algorithm for Multiple Comparisons"
        '
        'mniSKFactorsAffectingCost
        '
        Me.mniSKFactorsAffectingCost.Name = "mniSKFactorsAffectingCost"
        Me.mniSKFactorsAffectingCost.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mniSKFactorsAffectingCost.Size = New System.Drawing.Size(429, 22)
        Me.mniSKFactorsAffectingCost.Text = "Scott-Knott Algorithm for Factor affecting Error Distribution"
        '
        'mniGraphsMenu
        '
        Me.mniGraphsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniGraphComparisonWithMeanModels, Me.mniGraphPredictionModels, Me.mniGraphOverUnderEstimation, Me.mniGraphForFactorAffectingCost, Me.mniGraphPartialComparison, Me.mniGraphBootstrapConfidenceIntervals, Me.mniGraphScottKnott, Me.mniGraphSKFactorsAffectingCost})
        Me.mniGraphsMenu.Name = "mniGraphsMenu"
        Me.mniGraphsMenu.Size = New System.Drawing.Size(56, 20)
        Me.mniGraphsMenu.Text = "&Graphs"
        '
        'mniGraphComparisonWithMeanModels
        '
        Me.mniGraphComparisonWithMeanModels.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniMeanModelPermutationDistr, Me.mniMeanModelRECCurves})
        Me.mniGraphComparisonWithMeanModels.Name = "mniGraphComparisonWithMeanModels"
        Me.mniGraphComparisonWithMeanModels.Size = New System.Drawing.Size(447, 22)
        Me.mniGraphComparisonWithMeanModels.Text = "Graphs for Comparison with the Mean Model"
        '
        'mniMeanModelPermutationDistr
        '
        Me.mniMeanModelPermutationDistr.Name = "mniMeanModelPermutationDistr"
        Me.mniMeanModelPermutationDistr.Size = New System.Drawing.Size(205, 22)
        Me.mniMeanModelPermutationDistr.Text = "Permutation Distribution"
        '
        'mniMeanModelRECCurves
        '
        Me.mniMeanModelRECCurves.Name = "mniMeanModelRECCurves"
        Me.mniMeanModelRECCurves.Size = New System.Drawing.Size(205, 22)
        Me.mniMeanModelRECCurves.Text = "REC Curves"
        '
        'mniGraphPredictionModels
        '
        Me.mniGraphPredictionModels.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniPermutationDistribution, Me.mniRecCurve, Me.mniRecReplicates, Me.mniAOCRECCurve})
        Me.mniGraphPredictionModels.Name = "mniGraphPredictionModels"
        Me.mniGraphPredictionModels.Size = New System.Drawing.Size(447, 22)
        Me.mniGraphPredictionModels.Text = "Graphs for Comparison of Prediction Models"
        '
        'mniPermutationDistribution
        '
        Me.mniPermutationDistribution.Name = "mniPermutationDistribution"
        Me.mniPermutationDistribution.Size = New System.Drawing.Size(205, 22)
        Me.mniPermutationDistribution.Text = "&Permutation Distribution"
        '
        'mniRecCurve
        '
        Me.mniRecCurve.Enabled = False
        Me.mniRecCurve.Name = "mniRecCurve"
        Me.mniRecCurve.Size = New System.Drawing.Size(205, 22)
        Me.mniRecCurve.Text = "&Rec Curve"
        '
        'mniRecReplicates
        '
        Me.mniRecReplicates.Enabled = False
        Me.mniRecReplicates.Name = "mniRecReplicates"
        Me.mniRecReplicates.Size = New System.Drawing.Size(205, 22)
        Me.mniRecReplicates.Text = "&Rec Replicates"
        '
        'mniAOCRECCurve
        '
        Me.mniAOCRECCurve.Enabled = False
        Me.mniAOCRECCurve.Name = "mniAOCRECCurve"
        Me.mniAOCRECCurve.Size = New System.Drawing.Size(205, 22)
        Me.mniAOCRECCurve.Text = "&AOC Rec Curve"
        '
        'mniGraphOverUnderEstimation
        '
        Me.mniGraphOverUnderEstimation.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniOverUnderEstimationPermutationDistr, Me.mniOverUnderEstimationRECCurves})
        Me.mniGraphOverUnderEstimation.Name = "mniGraphOverUnderEstimation"
        Me.mniGraphOverUnderEstimation.Size = New System.Drawing.Size(447, 22)
        Me.mniGraphOverUnderEstimation.Text = "Graphs for Comparison of Over/Under Estimations"
        '
        'mniOverUnderEstimationPermutationDistr
        '
        Me.mniOverUnderEstimationPermutationDistr.Name = "mniOverUnderEstimationPermutationDistr"
        Me.mniOverUnderEstimationPermutationDistr.Size = New System.Drawing.Size(205, 22)
        Me.mniOverUnderEstimationPermutationDistr.Text = "Permutation Distribution"
        '
        'mniOverUnderEstimationRECCurves
        '
        Me.mniOverUnderEstimationRECCurves.Name = "mniOverUnderEstimationRECCurves"
        Me.mniOverUnderEstimationRECCurves.Size = New System.Drawing.Size(205, 22)
        Me.mniOverUnderEstimationRECCurves.Text = "REC Curves"
        '
        'mniGraphForFactorAffectingCost
        '
        Me.mniGraphForFactorAffectingCost.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniFactorAffectingCostPermutationDistribution, Me.mniFactorAffectingCostRECCurves})
        Me.mniGraphForFactorAffectingCost.Name = "mniGraphForFactorAffectingCost"
        Me.mniGraphForFactorAffectingCost.Size = New System.Drawing.Size(447, 22)
        Me.mniGraphForFactorAffectingCost.Text = "Graphs for Factor affecting Error Distribution"
        '
        'mniFactorAffectingCostPermutationDistribution
        '
        Me.mniFactorAffectingCostPermutationDistribution.Name = "mniFactorAffectingCostPermutationDistribution"
        Me.mniFactorAffectingCostPermutationDistribution.Size = New System.Drawing.Size(205, 22)
        Me.mniFactorAffectingCostPermutationDistribution.Text = "Permutation Distribution"
        '
        'mniFactorAffectingCostRECCurves
        '
        Me.mniFactorAffectingCostRECCurves.Name = "mniFactorAffectingCostRECCurves"
        Me.mniFactorAffectingCostRECCurves.Size = New System.Drawing.Size(205, 22)
        Me.mniFactorAffectingCostRECCurves.Text = "REC curves"
        '
        'mniGraphPartialComparison
        '
        Me.mniGraphPartialComparison.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniPartialComparisonPermutationDistribution, Me.mniPartialComparisonPartialRECCurves})
        Me.mniGraphPartialComparison.Name = "mniGraphPartialComparison"
        Me.mniGraphPartialComparison.Size = New System.Drawing.Size(447, 22)
        Me.mniGraphPartialComparison.Text = "Graphs for Partial Comparison of Prediction Models"
        '
        'mniPartialComparisonPermutationDistribution
        '
        Me.mniPartialComparisonPermutationDistribution.Name = "mniPartialComparisonPermutationDistribution"
        Me.mniPartialComparisonPermutationDistribution.Size = New System.Drawing.Size(205, 22)
        Me.mniPartialComparisonPermutationDistribution.Text = "Permutation Distribution"
        '
        'mniPartialComparisonPartialRECCurves
        '
        Me.mniPartialComparisonPartialRECCurves.Name = "mniPartialComparisonPartialRECCurves"
        Me.mniPartialComparisonPartialRECCurves.Size = New System.Drawing.Size(205, 22)
        Me.mniPartialComparisonPartialRECCurves.Text = "Partial REC Curves"
        '
        'mniGraphBootstrapConfidenceIntervals
        '
        Me.mniGraphBootstrapConfidenceIntervals.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniBootstrapDistribution, Me.mniRECBootstrapConfidenceIntervals})
        Me.mniGraphBootstrapConfidenceIntervals.Name = "mniGraphBootstrapConfidenceIntervals"
        Me.mniGraphBootstrapConfidenceIntervals.Size = New System.Drawing.Size(447, 22)
        Me.mniGraphBootstrapConfidenceIntervals.Text = "Graphs for Bootstrap for Error Distribution"
        '
        'mniBootstrapDistribution
        '
        Me.mniBootstrapDistribution.Name = "mniBootstrapDistribution"
        Me.mniBootstrapDistribution.Size = New System.Drawing.Size(260, 22)
        Me.mniBootstrapDistribution.Text = "Bootstrap Distribution"
        '
        'mniRECBootstrapConfidenceIntervals
        '
        Me.mniRECBootstrapConfidenceIntervals.Name = "mniRECBootstrapConfidenceIntervals"
        Me.mniRECBootstrapConfidenceIntervals.Size = New System.Drawing.Size(260, 22)
        Me.mniRECBootstrapConfidenceIntervals.Text = "REC Bootstrap Confidence Intervals"
        '
        'mniGraphScottKnott
        '
        Me.mniGraphScottKnott.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniScottKnottClustersRECCurves, Me.mniScottKnottPredictionModelsRECCurves})
        Me.mniGraphScottKnott.Name = "mniGraphScottKnott"
        Me.mniGraphScottKnott.Size = New System.Drawing.Size(447, 22)
        Me.mniGraphScottKnott.Text = "Graphs for Scott-Knott Algorithm for Multiple Comparisons"
        '
        'mniScottKnottClustersRECCurves
        '
        Me.mniScottKnottClustersRECCurves.Name = "mniScottKnottClustersRECCurves"
        Me.mniScottKnottClustersRECCurves.Size = New System.Drawing.Size(292, 22)
        Me.mniScottKnottClustersRECCurves.Text = "REC curves of Clusters"
        '
        'mniScottKnottPredictionModelsRECCurves
        '
        Me.mniScottKnottPredictionModelsRECCurves.Name = "mniScottKnottPredictionModelsRECCurves"
        Me.mniScottKnottPredictionModelsRECCurves.Size = New System.Drawing.Size(292, 22)
        Me.mniScottKnottPredictionModelsRECCurves.Text = "REC curves of Multiple Prediction Models"
        '
        'mniGraphSKFactorsAffectingCost
        '
        Me.mniGraphSKFactorsAffectingCost.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniSKFactorsAffectingCostClustersGraph, Me.mniSKFactorsAffectingCostMultipleFactorLevelsGraph})
        Me.mniGraphSKFactorsAffectingCost.Name = "mniGraphSKFactorsAffectingCost"
        Me.mniGraphSKFactorsAffectingCost.Size = New System.Drawing.Size(447, 22)
        Me.mniGraphSKFactorsAffectingCost.Text = "Graphs for Scott-Knott Algorithm for Factor affecting Error Distribution"
        '
        'mniSKFactorsAffectingCostClustersGraph
        '
        Me.mniSKFactorsAffectingCostClustersGraph.Name = "mniSKFactorsAffectingCostClustersGraph"
        Me.mniSKFactorsAffectingCostClustersGraph.Size = New System.Drawing.Size(189, 22)
        Me.mniSKFactorsAffectingCostClustersGraph.Text = "Clusters"
        '
        'mniSKFactorsAffectingCostMultipleFactorLevelsGraph
        '
        Me.mniSKFactorsAffectingCostMultipleFactorLevelsGraph.Name = "mniSKFactorsAffectingCostMultipleFactorLevelsGraph"
        Me.mniSKFactorsAffectingCostMultipleFactorLevelsGraph.Size = New System.Drawing.Size(189, 22)
        Me.mniSKFactorsAffectingCostMultipleFactorLevelsGraph.Text = "Multiple Factor Levels"
        '
        'dgvData
        '
        Me.dgvData.AllowUserToOrderColumns = True
        Me.dgvData.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvData.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvData.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvData.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvData.Location = New System.Drawing.Point(3, 16)
        Me.dgvData.Name = "dgvData"
        Me.dgvData.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvData.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvData.RowHeadersWidth = 15
        Me.dgvData.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvData.Size = New System.Drawing.Size(751, 223)
        Me.dgvData.TabIndex = 7
        '
        'cmsColumnRen
        '
        Me.cmsColumnRen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiColumnName, Me.tstxtColumnRen})
        Me.cmsColumnRen.Name = "cmsColumnRen"
        Me.cmsColumnRen.Size = New System.Drawing.Size(161, 49)
        Me.cmsColumnRen.Text = "&Rename"
        '
        'tsmiColumnName
        '
        Me.tsmiColumnName.Name = "tsmiColumnName"
        Me.tsmiColumnName.Size = New System.Drawing.Size(160, 22)
        Me.tsmiColumnName.Text = "Column Name:"
        '
        'tstxtColumnRen
        '
        Me.tstxtColumnRen.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.tstxtColumnRen.Name = "tstxtColumnRen"
        Me.tstxtColumnRen.Size = New System.Drawing.Size(100, 21)
        '
        'ofdImport
        '
        Me.ofdImport.DefaultExt = "txt"
        Me.ofdImport.Filter = "All Files|*.*|RECC Data File [txt], [RecC]|*.RecC;*.txt|Comma Separated Values|*.c" & _
    "sv|Excel < 2007|*.xls|Excel >= 2007|*.xlsx"
        Me.ofdImport.Multiselect = True
        Me.ofdImport.ReadOnlyChecked = True
        Me.ofdImport.ShowReadOnly = True
        Me.ofdImport.Title = "RECC Data File"
        '
        'rtbOutput
        '
        Me.rtbOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbOutput.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.rtbOutput.Location = New System.Drawing.Point(3, 3)
        Me.rtbOutput.Name = "rtbOutput"
        Me.rtbOutput.ReadOnly = True
        Me.rtbOutput.Size = New System.Drawing.Size(743, 256)
        Me.rtbOutput.TabIndex = 0
        Me.rtbOutput.Text = ""
        Me.rtbOutput.WordWrap = False
        '
        'pbPermutation
        '
        Me.pbPermutation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbPermutation.Location = New System.Drawing.Point(93, 590)
        Me.pbPermutation.MarqueeAnimationSpeed = 15
        Me.pbPermutation.Name = "pbPermutation"
        Me.pbPermutation.Size = New System.Drawing.Size(628, 21)
        Me.pbPermutation.TabIndex = 15
        Me.pbPermutation.Visible = False
        '
        'lblPBPermutation
        '
        Me.lblPBPermutation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPBPermutation.BackColor = System.Drawing.Color.Transparent
        Me.lblPBPermutation.Location = New System.Drawing.Point(727, 590)
        Me.lblPBPermutation.Name = "lblPBPermutation"
        Me.lblPBPermutation.Size = New System.Drawing.Size(46, 23)
        Me.lblPBPermutation.TabIndex = 16
        Me.lblPBPermutation.Text = "0 %"
        Me.lblPBPermutation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPBPermutation.Visible = False
        '
        'gbDataSet
        '
        Me.gbDataSet.Controls.Add(Me.dgvData)
        Me.gbDataSet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbDataSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbDataSet.Location = New System.Drawing.Point(0, 0)
        Me.gbDataSet.Name = "gbDataSet"
        Me.gbDataSet.Size = New System.Drawing.Size(757, 242)
        Me.gbDataSet.TabIndex = 8
        Me.gbDataSet.TabStop = False
        Me.gbDataSet.Text = "DataSet:"
        '
        'rtbWorkspace
        '
        Me.rtbWorkspace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbWorkspace.Location = New System.Drawing.Point(3, 3)
        Me.rtbWorkspace.Name = "rtbWorkspace"
        Me.rtbWorkspace.ReadOnly = True
        Me.rtbWorkspace.Size = New System.Drawing.Size(743, 256)
        Me.rtbWorkspace.TabIndex = 0
        Me.rtbWorkspace.Text = ""
        Me.rtbWorkspace.WordWrap = False
        '
        'sfdExport
        '
        Me.sfdExport.SupportMultiDottedExtensions = True
        '
        'tmrFlashWindowTimer
        '
        Me.tmrFlashWindowTimer.Interval = 500
        '
        'lblPBOverall
        '
        Me.lblPBOverall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPBOverall.BackColor = System.Drawing.Color.Transparent
        Me.lblPBOverall.Location = New System.Drawing.Point(727, 613)
        Me.lblPBOverall.Name = "lblPBOverall"
        Me.lblPBOverall.Size = New System.Drawing.Size(46, 23)
        Me.lblPBOverall.TabIndex = 21
        Me.lblPBOverall.Text = "0 %"
        Me.lblPBOverall.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPBOverall.Visible = False
        '
        'pbOverall
        '
        Me.pbOverall.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbOverall.Location = New System.Drawing.Point(93, 617)
        Me.pbOverall.MarqueeAnimationSpeed = 15
        Me.pbOverall.Name = "pbOverall"
        Me.pbOverall.Size = New System.Drawing.Size(628, 20)
        Me.pbOverall.TabIndex = 20
        Me.pbOverall.Visible = False
        '
        'lblPBOverallText
        '
        Me.lblPBOverallText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPBOverallText.BackColor = System.Drawing.Color.Transparent
        Me.lblPBOverallText.Location = New System.Drawing.Point(13, 614)
        Me.lblPBOverallText.Name = "lblPBOverallText"
        Me.lblPBOverallText.Size = New System.Drawing.Size(74, 23)
        Me.lblPBOverallText.TabIndex = 23
        Me.lblPBOverallText.Text = "Overall:"
        Me.lblPBOverallText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPBOverallText.Visible = False
        '
        'lblPBPermuationText
        '
        Me.lblPBPermuationText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPBPermuationText.BackColor = System.Drawing.Color.Transparent
        Me.lblPBPermuationText.Location = New System.Drawing.Point(13, 590)
        Me.lblPBPermuationText.Name = "lblPBPermuationText"
        Me.lblPBPermuationText.Size = New System.Drawing.Size(74, 23)
        Me.lblPBPermuationText.TabIndex = 22
        Me.lblPBPermuationText.Text = "Permutation:"
        Me.lblPBPermuationText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPBPermuationText.Visible = False
        '
        'bwPermutation
        '
        Me.bwPermutation.WorkerSupportsCancellation = True
        '
        'lblAlpha
        '
        Me.lblAlpha.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAlpha.AutoSize = True
        Me.lblAlpha.BackColor = System.Drawing.Color.Black
        Me.lblAlpha.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblAlpha.ForeColor = System.Drawing.Color.Red
        Me.lblAlpha.Location = New System.Drawing.Point(611, 4)
        Me.lblAlpha.Name = "lblAlpha"
        Me.lblAlpha.Size = New System.Drawing.Size(159, 24)
        Me.lblAlpha.TabIndex = 24
        Me.lblAlpha.Text = "Alpha b121119a"
        Me.lblAlpha.Visible = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.Location = New System.Drawing.Point(13, 31)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.gbDataSet)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tcResults)
        Me.SplitContainer1.Size = New System.Drawing.Size(757, 534)
        Me.SplitContainer1.SplitterDistance = 242
        Me.SplitContainer1.TabIndex = 1
        '
        'tcResults
        '
        Me.tcResults.Controls.Add(Me.tpOutputWindow)
        Me.tcResults.Controls.Add(Me.tpWorkspaceWindow)
        Me.tcResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcResults.Location = New System.Drawing.Point(0, 0)
        Me.tcResults.Name = "tcResults"
        Me.tcResults.SelectedIndex = 0
        Me.tcResults.Size = New System.Drawing.Size(757, 288)
        Me.tcResults.TabIndex = 15
        '
        'tpOutputWindow
        '
        Me.tpOutputWindow.Controls.Add(Me.rtbOutput)
        Me.tpOutputWindow.Location = New System.Drawing.Point(4, 22)
        Me.tpOutputWindow.Name = "tpOutputWindow"
        Me.tpOutputWindow.Padding = New System.Windows.Forms.Padding(3)
        Me.tpOutputWindow.Size = New System.Drawing.Size(749, 262)
        Me.tpOutputWindow.TabIndex = 0
        Me.tpOutputWindow.Text = "Output Window:"
        Me.tpOutputWindow.UseVisualStyleBackColor = True
        '
        'tpWorkspaceWindow
        '
        Me.tpWorkspaceWindow.Controls.Add(Me.rtbWorkspace)
        Me.tpWorkspaceWindow.Location = New System.Drawing.Point(4, 22)
        Me.tpWorkspaceWindow.Name = "tpWorkspaceWindow"
        Me.tpWorkspaceWindow.Padding = New System.Windows.Forms.Padding(3)
        Me.tpWorkspaceWindow.Size = New System.Drawing.Size(749, 262)
        Me.tpWorkspaceWindow.TabIndex = 1
        Me.tpWorkspaceWindow.Text = "Workspace Window:"
        Me.tpWorkspaceWindow.UseVisualStyleBackColor = True
        '
        'tltPermutation
        '
        Me.tltPermutation.IsBalloon = True
        Me.tltPermutation.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tltPermutation.ToolTipTitle = "Tip:"
        '
        'frmPermutation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(784, 662)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.lblAlpha)
        Me.Controls.Add(Me.lblPBOverallText)
        Me.Controls.Add(Me.lblPBPermuationText)
        Me.Controls.Add(Me.lblPBOverall)
        Me.Controls.Add(Me.pbOverall)
        Me.Controls.Add(Me.lblPBPermutation)
        Me.Controls.Add(Me.pbPermutation)
        Me.Controls.Add(Me.mnuPermutation)
        Me.MainMenuStrip = Me.mnuPermutation
        Me.Name = "frmPermutation"
        Me.Text = "Statistical Regression Error Characteristics"
        Me.mnuPermutation.ResumeLayout(False)
        Me.mnuPermutation.PerformLayout()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsColumnRen.ResumeLayout(False)
        Me.cmsColumnRen.PerformLayout()
        Me.gbDataSet.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.tcResults.ResumeLayout(False)
        Me.tpOutputWindow.ResumeLayout(False)
        Me.tpWorkspaceWindow.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
