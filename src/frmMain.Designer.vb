<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.msMain = New System.Windows.Forms.MenuStrip()
        Me.cmsTray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.nicMain = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.tltMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.mniFileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniActionsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniDirectoriesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniLinksMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniRegistrationMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniHelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniOpenSettingsFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniDatabaseMaintenance = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniToggleVisibility = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniMDIWindows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniProgramsDir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniDatabaseDir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniExtrasDir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniLanguageDir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniSettingsDir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniSkinDir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniProgramDocuments = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniProgramWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniProgrammerWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniCompanySite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniRegister = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniRevokeRegistration = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniShowExpirationDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniCredits = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniShowPresentation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniShowWelcomeScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniSuggestOrComplain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniEULA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniChangeLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniCheckForUpdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.trayShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.trayHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.traySettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.trayCredits = New System.Windows.Forms.ToolStripMenuItem()
        Me.trayAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.trayClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.gbCommands = New System.Windows.Forms.GroupBox()
        Me.txtCommands = New System.Windows.Forms.TextBox()
        Me.cmdGo = New System.Windows.Forms.Button()
        Me.lblUnknownCmd = New System.Windows.Forms.Label()
        Me.gbFunctions = New System.Windows.Forms.GroupBox()
        Me.cmdSettings = New System.Windows.Forms.Button()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.cmdExpirationDate = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnPermutation = New System.Windows.Forms.Button()
        Me.btnMeanModel = New System.Windows.Forms.Button()
        Me.btnLocalErrors = New System.Windows.Forms.Button()
        Me.btnGlobalErrors = New System.Windows.Forms.Button()
        Me.msMain.SuspendLayout()
        Me.cmsTray.SuspendLayout()
        Me.gbCommands.SuspendLayout()
        Me.gbFunctions.SuspendLayout()
        Me.SuspendLayout()
        '
        'msMain
        '
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniFileMenu, Me.mniActionsMenu, Me.mniDirectoriesMenu, Me.mniLinksMenu, Me.mniRegistrationMenu, Me.mniHelpMenu})
        Me.msMain.Name = "msMain"
        Me.msMain.TabIndex = 0
        '
        'mniFileMenu
        '
        Me.mniFileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniSettings, Me.mniOpenSettingsFile, Me.mniExit})
        Me.mniFileMenu.Name = "mniFileMenu"
        Me.mniSettings.Name = "mniSettings"
        Me.mniOpenSettingsFile.Name = "mniOpenSettingsFile"
        Me.mniExit.Name = "mniExit"
        '
        'mniActionsMenu
        '
        Me.mniActionsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniDatabaseMaintenance, Me.mniToggleVisibility, Me.mniMDIWindows})
        Me.mniActionsMenu.Name = "mniActionsMenu"
        Me.mniDatabaseMaintenance.Name = "mniDatabaseMaintenance"
        Me.mniToggleVisibility.Name = "mniToggleVisibility"
        Me.mniMDIWindows.Name = "mniMDIWindows"
        '
        'mniDirectoriesMenu
        '
        Me.mniDirectoriesMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniProgramsDir, Me.mniDatabaseDir, Me.mniExtrasDir, Me.mniLanguageDir, Me.mniSettingsDir, Me.mniSkinDir, Me.mniProgramDocuments})
        Me.mniDirectoriesMenu.Name = "mniDirectoriesMenu"
        Me.mniProgramsDir.Name = "mniProgramsDir"
        Me.mniDatabaseDir.Name = "mniDatabaseDir"
        Me.mniExtrasDir.Name = "mniExtrasDir"
        Me.mniLanguageDir.Name = "mniLanguageDir"
        Me.mniSettingsDir.Name = "mniSettingsDir"
        Me.mniSkinDir.Name = "mniSkinDir"
        Me.mniProgramDocuments.Name = "mniProgramDocuments"
        '
        'mniLinksMenu
        '
        Me.mniLinksMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniProgramWebsite, Me.mniProgrammerWebsite, Me.mniCompanySite})
        Me.mniLinksMenu.Name = "mniLinksMenu"
        Me.mniLinksMenu.Visible = False
        Me.mniProgramWebsite.Name = "mniProgramWebsite"
        Me.mniProgramWebsite.Visible = False
        Me.mniProgrammerWebsite.Name = "mniProgrammerWebsite"
        Me.mniProgrammerWebsite.Visible = False
        Me.mniCompanySite.Name = "mniCompanySite"
        Me.mniCompanySite.Visible = False
        '
        'mniRegistrationMenu
        '
        Me.mniRegistrationMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniRegister, Me.mniRevokeRegistration, Me.mniShowExpirationDate})
        Me.mniRegistrationMenu.Name = "mniRegistrationMenu"
        Me.mniRegister.Name = "mniRegister"
        Me.mniRevokeRegistration.Name = "mniRevokeRegistration"
        Me.mniShowExpirationDate.Name = "mniShowExpirationDate"
        '
        'mniHelpMenu
        '
        Me.mniHelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniHelp, Me.mniCredits, Me.mniAbout, Me.mniShowPresentation, Me.mniShowWelcomeScreen, Me.mniSuggestOrComplain, Me.mniEULA, Me.mniChangeLog, Me.mniCheckForUpdates})
        Me.mniHelpMenu.Name = "mniHelpMenu"
        Me.mniHelp.Name = "mniHelp"
        Me.mniCredits.Name = "mniCredits"
        Me.mniAbout.Name = "mniAbout"
        Me.mniShowPresentation.Name = "mniShowPresentation"
        Me.mniShowWelcomeScreen.Name = "mniShowWelcomeScreen"
        Me.mniSuggestOrComplain.Name = "mniSuggestOrComplain"
        Me.mniEULA.Name = "mniEULA"
        Me.mniEULA.Visible = False
        Me.mniChangeLog.Name = "mniChangeLog"
        Me.mniChangeLog.Visible = False
        Me.mniCheckForUpdates.Name = "mniCheckForUpdates"
        Me.mniCheckForUpdates.Visible = False
        '
        'cmsTray
        '
        Me.cmsTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.trayShow, Me.trayHide, Me.traySettings, Me.trayCredits, Me.trayAbout, Me.trayClose})
        Me.cmsTray.Name = "cmsTray"
        Me.trayShow.Name = "trayShow"
        Me.trayHide.Name = "trayHide"
        Me.traySettings.Name = "traySettings"
        Me.trayCredits.Name = "trayCredits"
        Me.trayAbout.Name = "trayAbout"
        Me.trayClose.Name = "trayClose"
        '
        'nicMain
        '
        Me.nicMain.ContextMenuStrip = Me.cmsTray
        Me.nicMain.Icon = System.Drawing.SystemIcons.Application
        Me.nicMain.Visible = True
        '
        'gbCommands
        '
        Me.gbCommands.Controls.Add(Me.txtCommands)
        Me.gbCommands.Controls.Add(Me.cmdGo)
        Me.gbCommands.Controls.Add(Me.lblUnknownCmd)
        Me.gbCommands.Location = New System.Drawing.Point(12, 140)
        Me.gbCommands.Name = "gbCommands"
        Me.gbCommands.Size = New System.Drawing.Size(418, 110)
        Me.gbCommands.TabIndex = 2
        Me.gbCommands.TabStop = False
        Me.txtCommands.Location = New System.Drawing.Point(10, 22)
        Me.txtCommands.Name = "txtCommands"
        Me.txtCommands.Size = New System.Drawing.Size(300, 20)
        Me.txtCommands.TabIndex = 0
        Me.cmdGo.Location = New System.Drawing.Point(318, 20)
        Me.cmdGo.Name = "cmdGo"
        Me.cmdGo.Size = New System.Drawing.Size(90, 25)
        Me.cmdGo.TabIndex = 1
        Me.lblUnknownCmd.ForeColor = System.Drawing.Color.Red
        Me.lblUnknownCmd.Location = New System.Drawing.Point(10, 52)
        Me.lblUnknownCmd.Name = "lblUnknownCmd"
        Me.lblUnknownCmd.Size = New System.Drawing.Size(398, 48)
        Me.lblUnknownCmd.TabIndex = 2
        Me.lblUnknownCmd.Visible = False
        '
        'gbFunctions
        '
        Me.gbFunctions.Controls.Add(Me.btnPermutation)
        Me.gbFunctions.Controls.Add(Me.btnMeanModel)
        Me.gbFunctions.Controls.Add(Me.btnLocalErrors)
        Me.gbFunctions.Controls.Add(Me.btnGlobalErrors)
        Me.gbFunctions.Location = New System.Drawing.Point(12, 36)
        Me.gbFunctions.Name = "gbFunctions"
        Me.gbFunctions.Size = New System.Drawing.Size(418, 94)
        Me.gbFunctions.TabIndex = 1
        Me.gbFunctions.TabStop = False
        Me.btnPermutation.Location = New System.Drawing.Point(10, 20)
        Me.btnPermutation.Name = "btnPermutation"
        Me.btnPermutation.Size = New System.Drawing.Size(192, 28)
        Me.btnPermutation.TabIndex = 0
        Me.btnMeanModel.Location = New System.Drawing.Point(10, 52)
        Me.btnMeanModel.Name = "btnMeanModel"
        Me.btnMeanModel.Size = New System.Drawing.Size(192, 28)
        Me.btnMeanModel.TabIndex = 1
        Me.btnLocalErrors.Location = New System.Drawing.Point(216, 20)
        Me.btnLocalErrors.Name = "btnLocalErrors"
        Me.btnLocalErrors.Size = New System.Drawing.Size(192, 28)
        Me.btnLocalErrors.TabIndex = 2
        Me.btnGlobalErrors.Location = New System.Drawing.Point(216, 52)
        Me.btnGlobalErrors.Name = "btnGlobalErrors"
        Me.btnGlobalErrors.Size = New System.Drawing.Size(192, 28)
        Me.btnGlobalErrors.TabIndex = 3
        Me.cmdSettings.Location = New System.Drawing.Point(12, 260)
        Me.cmdSettings.Name = "cmdSettings"
        Me.cmdSettings.Size = New System.Drawing.Size(100, 25)
        Me.cmdSettings.TabIndex = 3
        Me.cmdHelp.Location = New System.Drawing.Point(118, 260)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(100, 25)
        Me.cmdHelp.TabIndex = 4
        Me.cmdExpirationDate.Location = New System.Drawing.Point(224, 260)
        Me.cmdExpirationDate.Name = "cmdExpirationDate"
        Me.cmdExpirationDate.Size = New System.Drawing.Size(100, 25)
        Me.cmdExpirationDate.TabIndex = 5
        Me.btnExit.Location = New System.Drawing.Point(330, 260)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(100, 25)
        Me.btnExit.TabIndex = 6
        '
        'frmMain
        '
        Me.AcceptButton = Me.cmdGo
        Me.ClientSize = New System.Drawing.Size(442, 298)
        Me.Controls.Add(Me.gbFunctions)
        Me.Controls.Add(Me.gbCommands)
        Me.Controls.Add(Me.cmdSettings)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdExpirationDate)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.msMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.msMain
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.cmsTray.ResumeLayout(False)
        Me.gbCommands.ResumeLayout(False)
        Me.gbCommands.PerformLayout()
        Me.gbFunctions.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents msMain As System.Windows.Forms.MenuStrip
    Friend WithEvents cmsTray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents nicMain As System.Windows.Forms.NotifyIcon
    Friend WithEvents tltMain As System.Windows.Forms.ToolTip
    Friend WithEvents mniFileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniActionsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniDirectoriesMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniLinksMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniRegistrationMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniHelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniOpenSettingsFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniDatabaseMaintenance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniToggleVisibility As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniMDIWindows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniProgramsDir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniDatabaseDir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniExtrasDir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniLanguageDir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniSettingsDir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniSkinDir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniProgramDocuments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniProgramWebsite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniProgrammerWebsite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniCompanySite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniRegister As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniRevokeRegistration As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniShowExpirationDate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniCredits As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniShowPresentation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniShowWelcomeScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniSuggestOrComplain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniEULA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniChangeLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniCheckForUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents trayShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents trayHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents traySettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents trayCredits As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents trayAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents trayClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gbCommands As System.Windows.Forms.GroupBox
    Friend WithEvents txtCommands As System.Windows.Forms.TextBox
    Friend WithEvents cmdGo As System.Windows.Forms.Button
    Friend WithEvents lblUnknownCmd As System.Windows.Forms.Label
    Friend WithEvents gbFunctions As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSettings As System.Windows.Forms.Button
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents cmdExpirationDate As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnPermutation As System.Windows.Forms.Button
    Friend WithEvents btnMeanModel As System.Windows.Forms.Button
    Friend WithEvents btnLocalErrors As System.Windows.Forms.Button
    Friend WithEvents btnGlobalErrors As System.Windows.Forms.Button
End Class
