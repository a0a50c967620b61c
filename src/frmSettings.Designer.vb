<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tcSettings = New System.Windows.Forms.TabControl()
        Me.tpGeneral = New System.Windows.Forms.TabPage()
        Me.tpDatabase = New System.Windows.Forms.TabPage()
        Me.tpInternalMatter = New System.Windows.Forms.TabPage()
        Me.tpPaths = New System.Windows.Forms.TabPage()
        Me.tpMisc = New System.Windows.Forms.TabPage()
        Me.tpColours = New System.Windows.Forms.TabPage()
        Me.lblLanguage = New System.Windows.Forms.Label()
        Me.cbLanguage = New System.Windows.Forms.ComboBox()
        Me.lblSkin = New System.Windows.Forms.Label()
        Me.cbSkin = New System.Windows.Forms.ComboBox()
        Me.lblCheckForNewVersion = New System.Windows.Forms.Label()
        Me.lblStartWithWin = New System.Windows.Forms.Label()
        Me.lblShowStartupForm = New System.Windows.Forms.Label()
        Me.lblDelayTime = New System.Windows.Forms.Label()
        Me.lblSecs = New System.Windows.Forms.Label()
        Me.lblDBpass = New System.Windows.Forms.Label()
        Me.lblDBtype = New System.Windows.Forms.Label()
        Me.lblAccessType = New System.Windows.Forms.Label()
        Me.lblSplitDbEveryMonth = New System.Windows.Forms.Label()
        Me.lblDBFile = New System.Windows.Forms.Label()
        Me.lblDatabaseTables = New System.Windows.Forms.Label()
        Me.lblProtectedTables = New System.Windows.Forms.Label()
        Me.lblWindowState = New System.Windows.Forms.Label()
        Me.lblRemWindowState = New System.Windows.Forms.Label()
        Me.lblWindowResolution = New System.Windows.Forms.Label()
        Me.lblFullScreenResolutions = New System.Windows.Forms.Label()
        Me.lblDatasetPath = New System.Windows.Forms.Label()
        Me.txtDataPath = New System.Windows.Forms.TextBox()
        Me.lblSaveDir = New System.Windows.Forms.Label()
        Me.txtSaveDir = New System.Windows.Forms.TextBox()
        Me.lblSignificanceLvl = New System.Windows.Forms.Label()
        Me.rdbProgramDefined = New System.Windows.Forms.RadioButton()
        Me.rdbUserDefined = New System.Windows.Forms.RadioButton()
        Me.txtSignificanceLvl = New System.Windows.Forms.TextBox()
        Me.lblDecimalSeparator = New System.Windows.Forms.Label()
        Me.cbDecimalSeparator = New System.Windows.Forms.ComboBox()
        Me.chkWarnForTooMuchWSText = New System.Windows.Forms.CheckBox()
        Me.lblWarnForTooMuchWSText = New System.Windows.Forms.Label()
        Me.chkShowWorkSpaceText = New System.Windows.Forms.CheckBox()
        Me.lblShowWorkSpaceText = New System.Windows.Forms.Label()
        Me.chkColourWorkspace = New System.Windows.Forms.CheckBox()
        Me.lblColourWorkspace = New System.Windows.Forms.Label()
        Me.chkColourOutput = New System.Windows.Forms.CheckBox()
        Me.lblColourOutput = New System.Windows.Forms.Label()
        Me.lblSigLvlClr = New System.Windows.Forms.Label()
        Me.btnSigLvlClr = New System.Windows.Forms.Button()
        Me.btnSigLvlDefault = New System.Windows.Forms.Button()
        Me.lblOutputClr = New System.Windows.Forms.Label()
        Me.btnOutputClr = New System.Windows.Forms.Button()
        Me.btnOutputDefault = New System.Windows.Forms.Button()
        Me.lblMeanClr = New System.Windows.Forms.Label()
        Me.btnMeanClr = New System.Windows.Forms.Button()
        Me.btnMeanDefault = New System.Windows.Forms.Button()
        Me.lblMedianClr = New System.Windows.Forms.Label()
        Me.btnMedianClr = New System.Windows.Forms.Button()
        Me.btnMedianDefault = New System.Windows.Forms.Button()
        Me.lblDataSetHeaders = New System.Windows.Forms.Label()
        Me.btnDataSetHeadersClr = New System.Windows.Forms.Button()
        Me.btnDataSetHeadersDefault = New System.Windows.Forms.Button()
        Me.lblWorkSpace = New System.Windows.Forms.Label()
        Me.btnWorkSpaceClr = New System.Windows.Forms.Button()
        Me.btnWorkSpaceDefault = New System.Windows.Forms.Button()
        Me.gbCommands = New System.Windows.Forms.GroupBox()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.cmdCurrent = New System.Windows.Forms.Button()
        Me.cmdDefault = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cdColour = New System.Windows.Forms.ColorDialog()
        Me.tcSettings.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.tpDatabase.SuspendLayout()
        Me.tpInternalMatter.SuspendLayout()
        Me.tpPaths.SuspendLayout()
        Me.tpMisc.SuspendLayout()
        Me.tpColours.SuspendLayout()
        Me.gbCommands.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcSettings
        '
        Me.tcSettings.Controls.Add(Me.tpGeneral)
        Me.tcSettings.Controls.Add(Me.tpDatabase)
        Me.tcSettings.Controls.Add(Me.tpInternalMatter)
        Me.tcSettings.Controls.Add(Me.tpPaths)
        Me.tcSettings.Controls.Add(Me.tpMisc)
        Me.tcSettings.Controls.Add(Me.tpColours)
        Me.tcSettings.Location = New System.Drawing.Point(8, 8)
        Me.tcSettings.Name = "tcSettings"
        Me.tcSettings.SelectedIndex = 0
        Me.tcSettings.Size = New System.Drawing.Size(464, 300)
        Me.tcSettings.TabIndex = 0
        '
        'tpGeneral
        '
        Me.tpGeneral.Controls.Add(Me.lblLanguage)
        Me.tpGeneral.Controls.Add(Me.cbLanguage)
        Me.tpGeneral.Controls.Add(Me.lblSkin)
        Me.tpGeneral.Controls.Add(Me.cbSkin)
        Me.tpGeneral.Controls.Add(Me.lblCheckForNewVersion)
        Me.tpGeneral.Controls.Add(Me.lblStartWithWin)
        Me.tpGeneral.Controls.Add(Me.lblShowStartupForm)
        Me.tpGeneral.Controls.Add(Me.lblDelayTime)
        Me.tpGeneral.Controls.Add(Me.lblSecs)
        Me.tpGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGeneral.Size = New System.Drawing.Size(456, 274)
        Me.tpGeneral.TabIndex = 0
        Me.tpGeneral.Text = "General"
        Me.tpGeneral.UseVisualStyleBackColor = True
        '
        'tpDatabase
        '
        Me.tpDatabase.Controls.Add(Me.lblDBpass)
        Me.tpDatabase.Controls.Add(Me.lblDBtype)
        Me.tpDatabase.Controls.Add(Me.lblAccessType)
        Me.tpDatabase.Controls.Add(Me.lblSplitDbEveryMonth)
        Me.tpDatabase.Controls.Add(Me.lblDBFile)
        Me.tpDatabase.Controls.Add(Me.lblDatabaseTables)
        Me.tpDatabase.Controls.Add(Me.lblProtectedTables)
        Me.tpDatabase.Location = New System.Drawing.Point(4, 22)
        Me.tpDatabase.Name = "tpDatabase"
        Me.tpDatabase.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDatabase.Size = New System.Drawing.Size(456, 274)
        Me.tpDatabase.TabIndex = 1
        Me.tpDatabase.Text = "Database"
        Me.tpDatabase.UseVisualStyleBackColor = True
        '
        'tpInternalMatter
        '
        Me.tpInternalMatter.Controls.Add(Me.lblWindowState)
        Me.tpInternalMatter.Controls.Add(Me.lblRemWindowState)
        Me.tpInternalMatter.Controls.Add(Me.lblWindowResolution)
        Me.tpInternalMatter.Controls.Add(Me.lblFullScreenResolutions)
        Me.tpInternalMatter.Location = New System.Drawing.Point(4, 22)
        Me.tpInternalMatter.Name = "tpInternalMatter"
        Me.tpInternalMatter.Padding = New System.Windows.Forms.Padding(3)
        Me.tpInternalMatter.Size = New System.Drawing.Size(456, 274)
        Me.tpInternalMatter.TabIndex = 2
        Me.tpInternalMatter.Text = "Window"
        Me.tpInternalMatter.UseVisualStyleBackColor = True
        '
        'tpPaths
        '
        Me.tpPaths.Controls.Add(Me.lblDatasetPath)
        Me.tpPaths.Controls.Add(Me.txtDataPath)
        Me.tpPaths.Controls.Add(Me.lblSaveDir)
        Me.tpPaths.Controls.Add(Me.txtSaveDir)
        Me.tpPaths.Location = New System.Drawing.Point(4, 22)
        Me.tpPaths.Name = "tpPaths"
        Me.tpPaths.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPaths.Size = New System.Drawing.Size(456, 274)
        Me.tpPaths.TabIndex = 3
        Me.tpPaths.Text = "Paths"
        Me.tpPaths.UseVisualStyleBackColor = True
        '
        'tpMisc
        '
        Me.tpMisc.Controls.Add(Me.lblSignificanceLvl)
        Me.tpMisc.Controls.Add(Me.rdbProgramDefined)
        Me.tpMisc.Controls.Add(Me.rdbUserDefined)
        Me.tpMisc.Controls.Add(Me.txtSignificanceLvl)
        Me.tpMisc.Controls.Add(Me.lblDecimalSeparator)
        Me.tpMisc.Controls.Add(Me.cbDecimalSeparator)
        Me.tpMisc.Controls.Add(Me.chkWarnForTooMuchWSText)
        Me.tpMisc.Controls.Add(Me.lblWarnForTooMuchWSText)
        Me.tpMisc.Controls.Add(Me.chkShowWorkSpaceText)
        Me.tpMisc.Controls.Add(Me.lblShowWorkSpaceText)
        Me.tpMisc.Location = New System.Drawing.Point(4, 22)
        Me.tpMisc.Name = "tpMisc"
        Me.tpMisc.Padding = New System.Windows.Forms.Padding(3)
        Me.tpMisc.Size = New System.Drawing.Size(456, 274)
        Me.tpMisc.TabIndex = 4
        Me.tpMisc.Text = "Miscellaneous"
        Me.tpMisc.UseVisualStyleBackColor = True
        '
        'tpColours
        '
        Me.tpColours.Controls.Add(Me.chkColourWorkspace)
        Me.tpColours.Controls.Add(Me.lblColourWorkspace)
        Me.tpColours.Controls.Add(Me.chkColourOutput)
        Me.tpColours.Controls.Add(Me.lblColourOutput)
        Me.tpColours.Controls.Add(Me.lblSigLvlClr)
        Me.tpColours.Controls.Add(Me.btnSigLvlClr)
        Me.tpColours.Controls.Add(Me.btnSigLvlDefault)
        Me.tpColours.Controls.Add(Me.lblOutputClr)
        Me.tpColours.Controls.Add(Me.btnOutputClr)
        Me.tpColours.Controls.Add(Me.btnOutputDefault)
        Me.tpColours.Controls.Add(Me.lblMeanClr)
        Me.tpColours.Controls.Add(Me.btnMeanClr)
        Me.tpColours.Controls.Add(Me.btnMeanDefault)
        Me.tpColours.Controls.Add(Me.lblMedianClr)
        Me.tpColours.Controls.Add(Me.btnMedianClr)
        Me.tpColours.Controls.Add(Me.btnMedianDefault)
        Me.tpColours.Controls.Add(Me.lblDataSetHeaders)
        Me.tpColours.Controls.Add(Me.btnDataSetHeadersClr)
        Me.tpColours.Controls.Add(Me.btnDataSetHeadersDefault)
        Me.tpColours.Controls.Add(Me.lblWorkSpace)
        Me.tpColours.Controls.Add(Me.btnWorkSpaceClr)
        Me.tpColours.Controls.Add(Me.btnWorkSpaceDefault)
        Me.tpColours.Location = New System.Drawing.Point(4, 22)
        Me.tpColours.Name = "tpColours"
        Me.tpColours.Padding = New System.Windows.Forms.Padding(3)
        Me.tpColours.Size = New System.Drawing.Size(456, 274)
        Me.tpColours.TabIndex = 5
        Me.tpColours.Text = "Colours"
        Me.tpColours.UseVisualStyleBackColor = True
        '
        'lblLanguage
        '
        Me.lblLanguage.AutoSize = True
        Me.lblLanguage.Location = New System.Drawing.Point(12, 15)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.TabIndex = 1
        Me.lblLanguage.Text = "Language:"
        '
        'cbLanguage
        '
        Me.cbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLanguage.Location = New System.Drawing.Point(220, 12)
        Me.cbLanguage.Name = "cbLanguage"
        Me.cbLanguage.Size = New System.Drawing.Size(200, 21)
        Me.cbLanguage.TabIndex = 2
        '
        'lblSkin
        '
        Me.lblSkin.AutoSize = True
        Me.lblSkin.Location = New System.Drawing.Point(12, 42)
        Me.lblSkin.Name = "lblSkin"
        Me.lblSkin.TabIndex = 3
        Me.lblSkin.Text = "Skin:"
        '
        'cbSkin
        '
        Me.cbSkin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSkin.Location = New System.Drawing.Point(220, 39)
        Me.cbSkin.Name = "cbSkin"
        Me.cbSkin.Size = New System.Drawing.Size(200, 21)
        Me.cbSkin.TabIndex = 4
        '
        'lblCheckForNewVersion
        '
        Me.lblCheckForNewVersion.AutoSize = True
        Me.lblCheckForNewVersion.Location = New System.Drawing.Point(12, 75)
        Me.lblCheckForNewVersion.Name = "lblCheckForNewVersion"
        Me.lblCheckForNewVersion.TabIndex = 5
        Me.lblCheckForNewVersion.Text = "Check for new version"
        '
        'lblStartWithWin
        '
        Me.lblStartWithWin.AutoSize = True
        Me.lblStartWithWin.Location = New System.Drawing.Point(12, 98)
        Me.lblStartWithWin.Name = "lblStartWithWin"
        Me.lblStartWithWin.TabIndex = 6
        Me.lblStartWithWin.Text = "Start with Windows"
        '
        'lblShowStartupForm
        '
        Me.lblShowStartupForm.AutoSize = True
        Me.lblShowStartupForm.Location = New System.Drawing.Point(12, 121)
        Me.lblShowStartupForm.Name = "lblShowStartupForm"
        Me.lblShowStartupForm.TabIndex = 7
        Me.lblShowStartupForm.Text = "Show the welcome window"
        '
        'lblDelayTime
        '
        Me.lblDelayTime.AutoSize = True
        Me.lblDelayTime.Location = New System.Drawing.Point(12, 144)
        Me.lblDelayTime.Name = "lblDelayTime"
        Me.lblDelayTime.TabIndex = 8
        Me.lblDelayTime.Text = "Delay time"
        '
        'lblSecs
        '
        Me.lblSecs.AutoSize = True
        Me.lblSecs.Location = New System.Drawing.Point(220, 144)
        Me.lblSecs.Name = "lblSecs"
        Me.lblSecs.TabIndex = 9
        Me.lblSecs.Text = "secs"
        '
        'lblDBpass
        '
        Me.lblDBpass.AutoSize = True
        Me.lblDBpass.Location = New System.Drawing.Point(12, 15)
        Me.lblDBpass.Name = "lblDBpass"
        Me.lblDBpass.TabIndex = 1
        Me.lblDBpass.Text = "DBpass"
        '
        'lblDBtype
        '
        Me.lblDBtype.AutoSize = True
        Me.lblDBtype.Location = New System.Drawing.Point(12, 38)
        Me.lblDBtype.Name = "lblDBtype"
        Me.lblDBtype.TabIndex = 2
        Me.lblDBtype.Text = "DBtype"
        '
        'lblAccessType
        '
        Me.lblAccessType.AutoSize = True
        Me.lblAccessType.Location = New System.Drawing.Point(12, 61)
        Me.lblAccessType.Name = "lblAccessType"
        Me.lblAccessType.TabIndex = 3
        Me.lblAccessType.Text = "AccessType"
        '
        'lblSplitDbEveryMonth
        '
        Me.lblSplitDbEveryMonth.AutoSize = True
        Me.lblSplitDbEveryMonth.Location = New System.Drawing.Point(12, 84)
        Me.lblSplitDbEveryMonth.Name = "lblSplitDbEveryMonth"
        Me.lblSplitDbEveryMonth.TabIndex = 4
        Me.lblSplitDbEveryMonth.Text = "SplitDbEveryMonth"
        '
        'lblDBFile
        '
        Me.lblDBFile.AutoSize = True
        Me.lblDBFile.Location = New System.Drawing.Point(12, 107)
        Me.lblDBFile.Name = "lblDBFile"
        Me.lblDBFile.TabIndex = 5
        Me.lblDBFile.Text = "DBFile"
        '
        'lblDatabaseTables
        '
        Me.lblDatabaseTables.AutoSize = True
        Me.lblDatabaseTables.Location = New System.Drawing.Point(12, 130)
        Me.lblDatabaseTables.Name = "lblDatabaseTables"
        Me.lblDatabaseTables.TabIndex = 6
        Me.lblDatabaseTables.Text = "DatabaseTables"
        '
        'lblProtectedTables
        '
        Me.lblProtectedTables.AutoSize = True
        Me.lblProtectedTables.Location = New System.Drawing.Point(12, 153)
        Me.lblProtectedTables.Name = "lblProtectedTables"
        Me.lblProtectedTables.TabIndex = 7
        Me.lblProtectedTables.Text = "ProtectedTables"
        '
        'lblWindowState
        '
        Me.lblWindowState.AutoSize = True
        Me.lblWindowState.Location = New System.Drawing.Point(12, 15)
        Me.lblWindowState.Name = "lblWindowState"
        Me.lblWindowState.TabIndex = 1
        Me.lblWindowState.Text = "WindowState"
        '
        'lblRemWindowState
        '
        Me.lblRemWindowState.AutoSize = True
        Me.lblRemWindowState.Location = New System.Drawing.Point(12, 38)
        Me.lblRemWindowState.Name = "lblRemWindowState"
        Me.lblRemWindowState.TabIndex = 2
        Me.lblRemWindowState.Text = "RemWindowState"
        '
        'lblWindowResolution
        '
        Me.lblWindowResolution.AutoSize = True
        Me.lblWindowResolution.Location = New System.Drawing.Point(12, 61)
        Me.lblWindowResolution.Name = "lblWindowResolution"
        Me.lblWindowResolution.TabIndex = 3
        Me.lblWindowResolution.Text = "WindowResolution"
        '
        'lblFullScreenResolutions
        '
        Me.lblFullScreenResolutions.AutoSize = True
        Me.lblFullScreenResolutions.Location = New System.Drawing.Point(12, 84)
        Me.lblFullScreenResolutions.Name = "lblFullScreenResolutions"
        Me.lblFullScreenResolutions.TabIndex = 4
        Me.lblFullScreenResolutions.Text = "FullScreenResolutions"
        '
        'lblDatasetPath
        '
        Me.lblDatasetPath.AutoSize = True
        Me.lblDatasetPath.Location = New System.Drawing.Point(12, 15)
        Me.lblDatasetPath.Name = "lblDatasetPath"
        Me.lblDatasetPath.TabIndex = 1
        Me.lblDatasetPath.Text = "Dataset folder:"
        '
        'txtDataPath
        '
        Me.txtDataPath.Location = New System.Drawing.Point(12, 33)
        Me.txtDataPath.Name = "txtDataPath"
        Me.txtDataPath.Size = New System.Drawing.Size(430, 20)
        Me.txtDataPath.TabIndex = 2
        '
        'lblSaveDir
        '
        Me.lblSaveDir.AutoSize = True
        Me.lblSaveDir.Location = New System.Drawing.Point(12, 66)
        Me.lblSaveDir.Name = "lblSaveDir"
        Me.lblSaveDir.TabIndex = 3
        Me.lblSaveDir.Text = "Save folder:"
        '
        'txtSaveDir
        '
        Me.txtSaveDir.Location = New System.Drawing.Point(12, 84)
        Me.txtSaveDir.Name = "txtSaveDir"
        Me.txtSaveDir.Size = New System.Drawing.Size(430, 20)
        Me.txtSaveDir.TabIndex = 4
        '
        'lblSignificanceLvl
        '
        Me.lblSignificanceLvl.AutoSize = True
        Me.lblSignificanceLvl.Location = New System.Drawing.Point(12, 15)
        Me.lblSignificanceLvl.Name = "lblSignificanceLvl"
        Me.lblSignificanceLvl.TabIndex = 1
        Me.lblSignificanceLvl.Text = "Significance level:"
        '
        'rdbProgramDefined
        '
        Me.rdbProgramDefined.AutoSize = True
        Me.rdbProgramDefined.Location = New System.Drawing.Point(24, 36)
        Me.rdbProgramDefined.Name = "rdbProgramDefined"
        Me.rdbProgramDefined.TabIndex = 2
        Me.rdbProgramDefined.TabStop = True
        Me.rdbProgramDefined.Text = "Program defined (0.05)"
        Me.rdbProgramDefined.UseVisualStyleBackColor = True
        '
        'rdbUserDefined
        '
        Me.rdbUserDefined.AutoSize = True
        Me.rdbUserDefined.Location = New System.Drawing.Point(24, 60)
        Me.rdbUserDefined.Name = "rdbUserDefined"
        Me.rdbUserDefined.TabIndex = 3
        Me.rdbUserDefined.Text = "User defined:"
        Me.rdbUserDefined.UseVisualStyleBackColor = True
        '
        'txtSignificanceLvl
        '
        Me.txtSignificanceLvl.Location = New System.Drawing.Point(220, 59)
        Me.txtSignificanceLvl.Name = "txtSignificanceLvl"
        Me.txtSignificanceLvl.Size = New System.Drawing.Size(80, 20)
        Me.txtSignificanceLvl.TabIndex = 4
        Me.txtSignificanceLvl.Enabled = False
        '
        'lblDecimalSeparator
        '
        Me.lblDecimalSeparator.AutoSize = True
        Me.lblDecimalSeparator.Location = New System.Drawing.Point(12, 95)
        Me.lblDecimalSeparator.Name = "lblDecimalSeparator"
        Me.lblDecimalSeparator.TabIndex = 5
        Me.lblDecimalSeparator.Text = "Decimal separator:"
        '
        'cbDecimalSeparator
        '
        Me.cbDecimalSeparator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDecimalSeparator.Location = New System.Drawing.Point(220, 92)
        Me.cbDecimalSeparator.Name = "cbDecimalSeparator"
        Me.cbDecimalSeparator.Size = New System.Drawing.Size(80, 21)
        Me.cbDecimalSeparator.TabIndex = 6
        '
        'chkWarnForTooMuchWSText
        '
        Me.chkWarnForTooMuchWSText.AutoSize = True
        Me.chkWarnForTooMuchWSText.Location = New System.Drawing.Point(12, 127)
        Me.chkWarnForTooMuchWSText.Name = "chkWarnForTooMuchWSText"
        Me.chkWarnForTooMuchWSText.Size = New System.Drawing.Size(15, 14)
        Me.chkWarnForTooMuchWSText.TabIndex = 7
        Me.chkWarnForTooMuchWSText.UseVisualStyleBackColor = True
        '
        'lblWarnForTooMuchWSText
        '
        Me.lblWarnForTooMuchWSText.AutoSize = True
        Me.lblWarnForTooMuchWSText.Location = New System.Drawing.Point(32, 127)
        Me.lblWarnForTooMuchWSText.Name = "lblWarnForTooMuchWSText"
        Me.lblWarnForTooMuchWSText.TabIndex = 8
        Me.lblWarnForTooMuchWSText.Text = "Warn for too much workspace text"
        '
        'chkShowWorkSpaceText
        '
        Me.chkShowWorkSpaceText.AutoSize = True
        Me.chkShowWorkSpaceText.Location = New System.Drawing.Point(12, 152)
        Me.chkShowWorkSpaceText.Name = "chkShowWorkSpaceText"
        Me.chkShowWorkSpaceText.Size = New System.Drawing.Size(15, 14)
        Me.chkShowWorkSpaceText.TabIndex = 9
        Me.chkShowWorkSpaceText.UseVisualStyleBackColor = True
        '
        'lblShowWorkSpaceText
        '
        Me.lblShowWorkSpaceText.AutoSize = True
        Me.lblShowWorkSpaceText.Location = New System.Drawing.Point(32, 152)
        Me.lblShowWorkSpaceText.Name = "lblShowWorkSpaceText"
        Me.lblShowWorkSpaceText.TabIndex = 10
        Me.lblShowWorkSpaceText.Text = "Show the workspace text"
        '
        'chkColourWorkspace
        '
        Me.chkColourWorkspace.AutoSize = True
        Me.chkColourWorkspace.Location = New System.Drawing.Point(12, 15)
        Me.chkColourWorkspace.Name = "chkColourWorkspace"
        Me.chkColourWorkspace.Size = New System.Drawing.Size(15, 14)
        Me.chkColourWorkspace.TabIndex = 1
        Me.chkColourWorkspace.UseVisualStyleBackColor = True
        '
        'lblColourWorkspace
        '
        Me.lblColourWorkspace.AutoSize = True
        Me.lblColourWorkspace.Location = New System.Drawing.Point(32, 15)
        Me.lblColourWorkspace.Name = "lblColourWorkspace"
        Me.lblColourWorkspace.TabIndex = 2
        Me.lblColourWorkspace.Text = "Colour the workspace"
        '
        'chkColourOutput
        '
        Me.chkColourOutput.AutoSize = True
        Me.chkColourOutput.Location = New System.Drawing.Point(12, 40)
        Me.chkColourOutput.Name = "chkColourOutput"
        Me.chkColourOutput.Size = New System.Drawing.Size(15, 14)
        Me.chkColourOutput.TabIndex = 3
        Me.chkColourOutput.UseVisualStyleBackColor = True
        '
        'lblColourOutput
        '
        Me.lblColourOutput.AutoSize = True
        Me.lblColourOutput.Location = New System.Drawing.Point(32, 40)
        Me.lblColourOutput.Name = "lblColourOutput"
        Me.lblColourOutput.TabIndex = 4
        Me.lblColourOutput.Text = "Colour the output"
        '
        'lblSigLvlClr
        '
        Me.lblSigLvlClr.AutoSize = True
        Me.lblSigLvlClr.Location = New System.Drawing.Point(12, 78)
        Me.lblSigLvlClr.Name = "lblSigLvlClr"
        Me.lblSigLvlClr.TabIndex = 5
        Me.lblSigLvlClr.Text = "Significance level:"
        '
        'btnSigLvlClr
        '
        Me.btnSigLvlClr.Location = New System.Drawing.Point(220, 72)
        Me.btnSigLvlClr.Name = "btnSigLvlClr"
        Me.btnSigLvlClr.Size = New System.Drawing.Size(60, 25)
        Me.btnSigLvlClr.TabIndex = 6
        Me.btnSigLvlClr.UseVisualStyleBackColor = False
        '
        'btnSigLvlDefault
        '
        Me.btnSigLvlDefault.Location = New System.Drawing.Point(290, 72)
        Me.btnSigLvlDefault.Name = "btnSigLvlDefault"
        Me.btnSigLvlDefault.Size = New System.Drawing.Size(100, 25)
        Me.btnSigLvlDefault.TabIndex = 7
        Me.btnSigLvlDefault.Text = "Default"
        Me.btnSigLvlDefault.UseVisualStyleBackColor = True
        '
        'lblOutputClr
        '
        Me.lblOutputClr.AutoSize = True
        Me.lblOutputClr.Location = New System.Drawing.Point(12, 108)
        Me.lblOutputClr.Name = "lblOutputClr"
        Me.lblOutputClr.TabIndex = 8
        Me.lblOutputClr.Text = "Output main variables:"
        '
        'btnOutputClr
        '
        Me.btnOutputClr.Location = New System.Drawing.Point(220, 102)
        Me.btnOutputClr.Name = "btnOutputClr"
        Me.btnOutputClr.Size = New System.Drawing.Size(60, 25)
        Me.btnOutputClr.TabIndex = 9
        Me.btnOutputClr.UseVisualStyleBackColor = False
        '
        'btnOutputDefault
        '
        Me.btnOutputDefault.Location = New System.Drawing.Point(290, 102)
        Me.btnOutputDefault.Name = "btnOutputDefault"
        Me.btnOutputDefault.Size = New System.Drawing.Size(100, 25)
        Me.btnOutputDefault.TabIndex = 10
        Me.btnOutputDefault.Text = "Default"
        Me.btnOutputDefault.UseVisualStyleBackColor = True
        '
        'lblMeanClr
        '
        Me.lblMeanClr.AutoSize = True
        Me.lblMeanClr.Location = New System.Drawing.Point(12, 138)
        Me.lblMeanClr.Name = "lblMeanClr"
        Me.lblMeanClr.TabIndex = 11
        Me.lblMeanClr.Text = "Mean:"
        '
        'btnMeanClr
        '
        Me.btnMeanClr.Location = New System.Drawing.Point(220, 132)
        Me.btnMeanClr.Name = "btnMeanClr"
        Me.btnMeanClr.Size = New System.Drawing.Size(60, 25)
        Me.btnMeanClr.TabIndex = 12
        Me.btnMeanClr.UseVisualStyleBackColor = False
        '
        'btnMeanDefault
        '
        Me.btnMeanDefault.Location = New System.Drawing.Point(290, 132)
        Me.btnMeanDefault.Name = "btnMeanDefault"
        Me.btnMeanDefault.Size = New System.Drawing.Size(100, 25)
        Me.btnMeanDefault.TabIndex = 13
        Me.btnMeanDefault.Text = "Default"
        Me.btnMeanDefault.UseVisualStyleBackColor = True
        '
        'lblMedianClr
        '
        Me.lblMedianClr.AutoSize = True
        Me.lblMedianClr.Location = New System.Drawing.Point(12, 168)
        Me.lblMedianClr.Name = "lblMedianClr"
        Me.lblMedianClr.TabIndex = 14
        Me.lblMedianClr.Text = "Median:"
        '
        'btnMedianClr
        '
        Me.btnMedianClr.Location = New System.Drawing.Point(220, 162)
        Me.btnMedianClr.Name = "btnMedianClr"
        Me.btnMedianClr.Size = New System.Drawing.Size(60, 25)
        Me.btnMedianClr.TabIndex = 15
        Me.btnMedianClr.UseVisualStyleBackColor = False
        '
        'btnMedianDefault
        '
        Me.btnMedianDefault.Location = New System.Drawing.Point(290, 162)
        Me.btnMedianDefault.Name = "btnMedianDefault"
        Me.btnMedianDefault.Size = New System.Drawing.Size(100, 25)
        Me.btnMedianDefault.TabIndex = 16
        Me.btnMedianDefault.Text = "Default"
        Me.btnMedianDefault.UseVisualStyleBackColor = True
        '
        'lblDataSetHeaders
        '
        Me.lblDataSetHeaders.AutoSize = True
        Me.lblDataSetHeaders.Location = New System.Drawing.Point(12, 198)
        Me.lblDataSetHeaders.Name = "lblDataSetHeaders"
        Me.lblDataSetHeaders.TabIndex = 17
        Me.lblDataSetHeaders.Text = "Dataset headers:"
        '
        'btnDataSetHeadersClr
        '
        Me.btnDataSetHeadersClr.Location = New System.Drawing.Point(220, 192)
        Me.btnDataSetHeadersClr.Name = "btnDataSetHeadersClr"
        Me.btnDataSetHeadersClr.Size = New System.Drawing.Size(60, 25)
        Me.btnDataSetHeadersClr.TabIndex = 18
        Me.btnDataSetHeadersClr.UseVisualStyleBackColor = False
        '
        'btnDataSetHeadersDefault
        '
        Me.btnDataSetHeadersDefault.Location = New System.Drawing.Point(290, 192)
        Me.btnDataSetHeadersDefault.Name = "btnDataSetHeadersDefault"
        Me.btnDataSetHeadersDefault.Size = New System.Drawing.Size(100, 25)
        Me.btnDataSetHeadersDefault.TabIndex = 19
        Me.btnDataSetHeadersDefault.Text = "Default"
        Me.btnDataSetHeadersDefault.UseVisualStyleBackColor = True
        '
        'lblWorkSpace
        '
        Me.lblWorkSpace.AutoSize = True
        Me.lblWorkSpace.Location = New System.Drawing.Point(12, 228)
        Me.lblWorkSpace.Name = "lblWorkSpace"
        Me.lblWorkSpace.TabIndex = 20
        Me.lblWorkSpace.Text = "Workspace main variables:"
        '
        'btnWorkSpaceClr
        '
        Me.btnWorkSpaceClr.Location = New System.Drawing.Point(220, 222)
        Me.btnWorkSpaceClr.Name = "btnWorkSpaceClr"
        Me.btnWorkSpaceClr.Size = New System.Drawing.Size(60, 25)
        Me.btnWorkSpaceClr.TabIndex = 21
        Me.btnWorkSpaceClr.UseVisualStyleBackColor = False
        '
        'btnWorkSpaceDefault
        '
        Me.btnWorkSpaceDefault.Location = New System.Drawing.Point(290, 222)
        Me.btnWorkSpaceDefault.Name = "btnWorkSpaceDefault"
        Me.btnWorkSpaceDefault.Size = New System.Drawing.Size(100, 25)
        Me.btnWorkSpaceDefault.TabIndex = 22
        Me.btnWorkSpaceDefault.Text = "Default"
        Me.btnWorkSpaceDefault.UseVisualStyleBackColor = True
        '
        'gbCommands
        '
        Me.gbCommands.Controls.Add(Me.cmdApply)
        Me.gbCommands.Controls.Add(Me.cmdCurrent)
        Me.gbCommands.Controls.Add(Me.cmdDefault)
        Me.gbCommands.Controls.Add(Me.cmdExit)
        Me.gbCommands.Location = New System.Drawing.Point(8, 314)
        Me.gbCommands.Size = New System.Drawing.Size(464, 54)
        Me.gbCommands.Name = "gbCommands"
        Me.gbCommands.TabIndex = 1
        Me.gbCommands.TabStop = False
        Me.gbCommands.Text = "Commands"
        '
        'cmdApply
        '
        Me.cmdApply.Location = New System.Drawing.Point(10, 19)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(100, 25)
        Me.cmdApply.TabIndex = 0
        Me.cmdApply.Text = "&Apply"
        Me.cmdApply.UseVisualStyleBackColor = True
        '
        'cmdCurrent
        '
        Me.cmdCurrent.Location = New System.Drawing.Point(123, 19)
        Me.cmdCurrent.Name = "cmdCurrent"
        Me.cmdCurrent.Size = New System.Drawing.Size(100, 25)
        Me.cmdCurrent.TabIndex = 1
        Me.cmdCurrent.Text = "&Current"
        Me.cmdCurrent.UseVisualStyleBackColor = True
        '
        'cmdDefault
        '
        Me.cmdDefault.Location = New System.Drawing.Point(236, 19)
        Me.cmdDefault.Name = "cmdDefault"
        Me.cmdDefault.Size = New System.Drawing.Size(100, 25)
        Me.cmdDefault.TabIndex = 2
        Me.cmdDefault.Text = "&Default"
        Me.cmdDefault.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.Location = New System.Drawing.Point(349, 19)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(100, 25)
        Me.cmdExit.TabIndex = 3
        Me.cmdExit.Text = "E&xit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'cdColour
        '
        Me.cdColour.FullOpen = True
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdExit
        Me.ClientSize = New System.Drawing.Size(480, 376)
        Me.Controls.Add(Me.tcSettings)
        Me.Controls.Add(Me.gbCommands)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.tcSettings.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.tpGeneral.PerformLayout()
        Me.tpDatabase.ResumeLayout(False)
        Me.tpDatabase.PerformLayout()
        Me.tpInternalMatter.ResumeLayout(False)
        Me.tpInternalMatter.PerformLayout()
        Me.tpPaths.ResumeLayout(False)
        Me.tpPaths.PerformLayout()
        Me.tpMisc.ResumeLayout(False)
        Me.tpMisc.PerformLayout()
        Me.tpColours.ResumeLayout(False)
        Me.tpColours.PerformLayout()
        Me.gbCommands.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tcSettings As System.Windows.Forms.TabControl
    Friend WithEvents tpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tpDatabase As System.Windows.Forms.TabPage
    Friend WithEvents tpInternalMatter As System.Windows.Forms.TabPage
    Friend WithEvents tpPaths As System.Windows.Forms.TabPage
    Friend WithEvents tpMisc As System.Windows.Forms.TabPage
    Friend WithEvents tpColours As System.Windows.Forms.TabPage
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents cbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents lblSkin As System.Windows.Forms.Label
    Friend WithEvents cbSkin As System.Windows.Forms.ComboBox
    Friend WithEvents lblCheckForNewVersion As System.Windows.Forms.Label
    Friend WithEvents lblStartWithWin As System.Windows.Forms.Label
    Friend WithEvents lblShowStartupForm As System.Windows.Forms.Label
    Friend WithEvents lblDelayTime As System.Windows.Forms.Label
    Friend WithEvents lblSecs As System.Windows.Forms.Label
    Friend WithEvents lblDBpass As System.Windows.Forms.Label
    Friend WithEvents lblDBtype As System.Windows.Forms.Label
    Friend WithEvents lblAccessType As System.Windows.Forms.Label
    Friend WithEvents lblSplitDbEveryMonth As System.Windows.Forms.Label
    Friend WithEvents lblDBFile As System.Windows.Forms.Label
    Friend WithEvents lblDatabaseTables As System.Windows.Forms.Label
    Friend WithEvents lblProtectedTables As System.Windows.Forms.Label
    Friend WithEvents lblWindowState As System.Windows.Forms.Label
    Friend WithEvents lblRemWindowState As System.Windows.Forms.Label
    Friend WithEvents lblWindowResolution As System.Windows.Forms.Label
    Friend WithEvents lblFullScreenResolutions As System.Windows.Forms.Label
    Friend WithEvents lblDatasetPath As System.Windows.Forms.Label
    Friend WithEvents txtDataPath As System.Windows.Forms.TextBox
    Friend WithEvents lblSaveDir As System.Windows.Forms.Label
    Friend WithEvents txtSaveDir As System.Windows.Forms.TextBox
    Friend WithEvents lblSignificanceLvl As System.Windows.Forms.Label
    Friend WithEvents rdbProgramDefined As System.Windows.Forms.RadioButton
    Friend WithEvents rdbUserDefined As System.Windows.Forms.RadioButton
    Friend WithEvents txtSignificanceLvl As System.Windows.Forms.TextBox
    Friend WithEvents lblDecimalSeparator As System.Windows.Forms.Label
    Friend WithEvents cbDecimalSeparator As System.Windows.Forms.ComboBox
    Friend WithEvents chkWarnForTooMuchWSText As System.Windows.Forms.CheckBox
    Friend WithEvents lblWarnForTooMuchWSText As System.Windows.Forms.Label
    Friend WithEvents chkShowWorkSpaceText As System.Windows.Forms.CheckBox
    Friend WithEvents lblShowWorkSpaceText As System.Windows.Forms.Label
    Friend WithEvents chkColourWorkspace As System.Windows.Forms.CheckBox
    Friend WithEvents lblColourWorkspace As System.Windows.Forms.Label
    Friend WithEvents chkColourOutput As System.Windows.Forms.CheckBox
    Friend WithEvents lblColourOutput As System.Windows.Forms.Label
    Friend WithEvents lblSigLvlClr As System.Windows.Forms.Label
    Friend WithEvents btnSigLvlClr As System.Windows.Forms.Button
    Friend WithEvents btnSigLvlDefault As System.Windows.Forms.Button
    Friend WithEvents lblOutputClr As System.Windows.Forms.Label
    Friend WithEvents btnOutputClr As System.Windows.Forms.Button
    Friend WithEvents btnOutputDefault As System.Windows.Forms.Button
    Friend WithEvents lblMeanClr As System.Windows.Forms.Label
    Friend WithEvents btnMeanClr As System.Windows.Forms.Button
    Friend WithEvents btnMeanDefault As System.Windows.Forms.Button
    Friend WithEvents lblMedianClr As System.Windows.Forms.Label
    Friend WithEvents btnMedianClr As System.Windows.Forms.Button
    Friend WithEvents btnMedianDefault As System.Windows.Forms.Button
    Friend WithEvents lblDataSetHeaders As System.Windows.Forms.Label
    Friend WithEvents btnDataSetHeadersClr As System.Windows.Forms.Button
    Friend WithEvents btnDataSetHeadersDefault As System.Windows.Forms.Button
    Friend WithEvents lblWorkSpace As System.Windows.Forms.Label
    Friend WithEvents btnWorkSpaceClr As System.Windows.Forms.Button
    Friend WithEvents btnWorkSpaceDefault As System.Windows.Forms.Button
    Friend WithEvents gbCommands As System.Windows.Forms.GroupBox
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents cmdCurrent As System.Windows.Forms.Button
    Friend WithEvents cmdDefault As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cdColour As System.Windows.Forms.ColorDialog
    Public strLanguage_Settings() As String
End Class
