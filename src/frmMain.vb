Imports System.IO

''' <summary>
''' The main window: it runs the licence start, opens the workspaces (frmPermutation) and the
''' program's windows and folders, and runs the same actions typed as commands.
''' </summary>
Public Class frmMain
    Public strLanguage_Main() As String, strLanguage_Main_Tips() As String
    ''' <summary>
    ''' txtCommands_Enter compares the box's text with this value and clears the box on entry only
    ''' when they match.
    ''' </summary>
    Public CommandsDefaultText As String = ""
    ''' <summary> True until a licence is loaded. </summary>
    Public TRIAL As Boolean = True
    ''' <summary>
    ''' Keys are lower case because cmdGo lowers the typed text before the lookup. The dictionary is
    ''' filled in Load.
    ''' </summary>
    Private Commands As Dictionary(Of String, Action)

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Set first, so that code run later reads this form through MainForm, such as the About
        ' form when it checks TRIAL for its licence line.
        MainForm = Me
        Main_Language(Me)
        frmSkin(Me, True, Nothing)

        ' Most entries call PerformClick on an existing button or menu item, so a typed command
        ' runs exactly the handler a click would run. "credits" reaches mniAbout_Click and opens
        ' the About form like "about". "skins" opens frmSkinCreator directly.
        Commands = New Dictionary(Of String, Action) From {
            {"permutation", AddressOf btnPermutation.PerformClick}, {"meanmodel", AddressOf btnMeanModel.PerformClick},
            {"localerrors", AddressOf btnLocalErrors.PerformClick}, {"globalerrors", AddressOf btnGlobalErrors.PerformClick},
            {"settings", AddressOf mniSettings.PerformClick}, {"help", AddressOf mniHelp.PerformClick}, {"about", AddressOf mniAbout.PerformClick},
            {"credits", AddressOf mniCredits.PerformClick}, {"presentation", AddressOf mniShowPresentation.PerformClick},
            {"welcome", AddressOf mniShowWelcomeScreen.PerformClick}, {"skins", Sub() ShowDialogForm(New frmSkinCreator)},
            {"database", AddressOf mniDatabaseMaintenance.PerformClick}, {"suggest", AddressOf mniSuggestOrComplain.PerformClick},
            {"register", AddressOf mniRegister.PerformClick}, {"revoke", AddressOf mniRevokeRegistration.PerformClick},
            {"expiration", AddressOf mniShowExpirationDate.PerformClick}, {"programdir", AddressOf mniProgramsDir.PerformClick},
            {"databasedir", AddressOf mniDatabaseDir.PerformClick}, {"languagedir", AddressOf mniLanguageDir.PerformClick},
            {"settingsdir", AddressOf mniSettingsDir.PerformClick}, {"skindir", AddressOf mniSkinDir.PerformClick},
            {"extrasdir", AddressOf mniExtrasDir.PerformClick}, {"documents", AddressOf mniProgramDocuments.PerformClick},
            {"settingsfile", AddressOf mniOpenSettingsFile.PerformClick}, {"show", AddressOf trayShow.PerformClick},
            {"hide", AddressOf trayHide.PerformClick}, {"exit", AddressOf mniExit.PerformClick}}

        ' The licence start: the stored registration, the clock and blacklist checks, and while
        ' this copy is a trial, the warning whose No leads to the registration.
        LoadUserInfoFromRegistry()
        LoadUsernamePass(Me)
        ' When the clock check fails, Load ends here, and the blacklist check, the online check
        ' and the trial warning are all skipped.
        If Not CheckDateOfRegisterForCompTimeTamper() Then Exit Sub
        CheckForBlacklistedKeyAndTakeAction()
        ' Only a copy that is no longer TRIAL after the steps above is checked online.
        If Not TRIAL Then doesOnlineLicenseCheckOut()
        ' The prompt text stores its line breaks as the token {vbcrlf}, which is replaced with
        ' real line breaks before showing it.
        If TRIAL AndAlso MsgBox(strLanguage_Main(84).Replace("{vbcrlf}", vbCrLf), MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation) = MsgBoxResult.No Then RegistrationProcedure(True)
    End Sub

    ''' <summary> Opens a new workspace; the data files named on the command line are imported into it. </summary>
    Private Function OpenWorkspace() As frmPermutation
        ' The wait form is shown and refreshed so that it paints before the workspace is built on
        ' this same thread. It is closed once the workspace has been shown.
        Dim frmWait As New frmPleaseWait
        frmWait.Show()
        frmWait.Refresh()
        ' Each new workspace gets the full command line, which includes the program's own path at
        ' index 0.
        Dim Workspace As New frmPermutation With {.Args = Environment.GetCommandLineArgs()}
        Workspace.Show()
        frmWait.Close()
        Return Workspace
    End Function

    Private Sub btnPermutation_Click(sender As Object, e As EventArgs) Handles btnPermutation.Click
        OpenWorkspace()
    End Sub

    Private Sub FunctionButton_Click(sender As Object, e As EventArgs) Handles btnMeanModel.Click, btnLocalErrors.Click, btnGlobalErrors.Click
        Dim Workspace As frmPermutation = OpenWorkspace()
        ' If the workspace was already disposed when Show returned, no menu item is clicked on it.
        If Workspace.IsDisposed Then Exit Sub
        ' The sender tells which of the three buttons was pressed. Each button opens a fresh
        ' workspace and clicks the matching menu item there.
        If sender Is btnMeanModel Then Workspace.mniMeanModel.PerformClick()
        If sender Is btnLocalErrors Then Workspace.mniLocalErrors.PerformClick()
        If sender Is btnGlobalErrors Then Workspace.mniGlobalErrors.PerformClick()
    End Sub

    Private Sub cmdGo_Click(sender As Object, e As EventArgs) Handles cmdGo.Click
        ' With Trim and ToLower, a typed " About " becomes "about" and matches its key.
        Dim Command As String = txtCommands.Text.Trim.ToLower
        ' The label appears for any text without a key, an empty box included, and hides again
        ' after a known command.
        lblUnknownCmd.Visible = Not Commands.ContainsKey(Command)
        If Commands.ContainsKey(Command) Then Commands(Command).Invoke()
    End Sub

    Private Sub txtCommands_Enter(sender As Object, e As EventArgs) Handles txtCommands.Enter
        If txtCommands.Text = CommandsDefaultText Then txtCommands.Text = ""
    End Sub

    Private Sub mniExit_Click(sender As Object, e As EventArgs) Handles mniExit.Click, trayClose.Click, btnExit.Click
        Close()
    End Sub

    Private Sub mniSettings_Click(sender As Object, e As EventArgs) Handles mniSettings.Click, traySettings.Click, cmdSettings.Click
        ShowDialogForm(New frmSettings)
    End Sub

    Private Sub mniHelp_Click(sender As Object, e As EventArgs) Handles mniHelp.Click, cmdHelp.Click
        ShowDialogForm(New frmHelp)
    End Sub

    ''' <summary>
    ''' The two credits items open the same About form, which shows the credits in txtCredits.
    ''' </summary>
    Private Sub mniAbout_Click(sender As Object, e As EventArgs) Handles mniAbout.Click, trayAbout.Click, mniCredits.Click, trayCredits.Click
        ShowDialogForm(New frmAbout)
    End Sub

    Private Sub mniShowPresentation_Click(sender As Object, e As EventArgs) Handles mniShowPresentation.Click
        ShowDialogForm(New frmPresentation)
    End Sub

    Private Sub mniShowWelcomeScreen_Click(sender As Object, e As EventArgs) Handles mniShowWelcomeScreen.Click
        ShowDialogForm(New frmFirstTime)
    End Sub

    Private Sub mniDatabaseMaintenance_Click(sender As Object, e As EventArgs) Handles mniDatabaseMaintenance.Click
        ShowDialogForm(New frmDatabaseMaintenance)
    End Sub

    Private Sub mniSuggestOrComplain_Click(sender As Object, e As EventArgs) Handles mniSuggestOrComplain.Click
        ShowDialogForm(New frmSuggestionAndComplaint)
    End Sub

    Private Sub mniRegister_Click(sender As Object, e As EventArgs) Handles mniRegister.Click
        RegistrationProcedure()
    End Sub

    Private Sub mniRevokeRegistration_Click(sender As Object, e As EventArgs) Handles mniRevokeRegistration.Click
        If MsgBox(strLanguage_Main(85), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        ' TRIAL is set right after the stored registration is deleted, so the About form reports a
        ' trial copy without a restart.
        DeleteUserInfoFromRegistryAndHDD()
        TRIAL = True
        MsgBox(strLanguage_Main(86), MsgBoxStyle.Information)
    End Sub

    Private Sub mniShowExpirationDate_Click(sender As Object, e As EventArgs) Handles mniShowExpirationDate.Click, cmdExpirationDate.Click
        ShowExpirationDateMsg()
    End Sub

    ''' <summary> Opens a folder, a file or an address with the system's own program. </summary>
    Private Sub OpenPlace(ByVal Place As String)
        ' Text containing "://" is passed on as an address without checking it. Any other place
        ' must exist as a folder or a file, otherwise the user sees the message followed by the
        ' path.
        If Not Place.Contains("://") AndAlso Not Directory.Exists(Place) AndAlso Not File.Exists(Place) Then
            MsgBox(strLanguage_Main(87) & Place, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Try
            Process.Start(Place)
        Catch ex As Exception
            ' A failure to start the place is handed to CreateCrashFile together with the place
            ' and is not rethrown.
            CreateCrashFile(ex, True, Place, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mniFolders_Click(sender As Object, e As EventArgs) Handles mniProgramsDir.Click, mniDatabaseDir.Click, mniExtrasDir.Click,
            mniLanguageDir.Click, mniSettingsDir.Click, mniSkinDir.Click, mniProgramDocuments.Click, mniOpenSettingsFile.Click,
            mniProgramWebsite.Click, mniProgrammerWebsite.Click, mniCompanySite.Click
        ' Every item in the Handles list has an entry, so the lookup by sender finds one. The
        ' table is built on each click, so the folder variables and settings are read as they are
        ' at that moment.
        Dim Places As New Dictionary(Of Object, String) From {
            {mniProgramsDir, My.Application.Info.DirectoryPath}, {mniDatabaseDir, strDBDir}, {mniExtrasDir, strFunctions},
            {mniLanguageDir, strLanguageFolders}, {mniSettingsDir, strSettingsFolder}, {mniSkinDir, strSkinFolder},
            {mniProgramDocuments, strSaveDir}, {mniOpenSettingsFile, strSettingsFile}, {mniProgramWebsite, My.Settings.ProgrammeWebsite},
            {mniProgrammerWebsite, My.Settings.ProgrammersWebsite}, {mniCompanySite, My.Settings.CompanyWebsite}}
        OpenPlace(Places(sender))
    End Sub

    ''' <summary> Lists the program's other open windows; a click brings one to the front. </summary>
    Private Sub mniMDIWindows_DropDownOpening(sender As Object, e As EventArgs) Handles mniMDIWindows.DropDownOpening
        ' The list is rebuilt on each opening, so it reflects the windows open right now.
        mniMDIWindows.DropDownItems.Clear()
        ' ToList copies the open forms before any items are added. The main window itself is left
        ' out of the list.
        For Each frm As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot Me).ToList
            mniMDIWindows.DropDownItems.Add(frm.Text, Nothing, Sub() frm.Activate())
        Next
    End Sub

    Private Sub trayShow_Click(sender As Object, e As EventArgs) Handles trayShow.Click, nicMain.DoubleClick
        Show()
        ' Restores a minimized window before bringing it to the front. Double-clicking the tray
        ' icon does the same.
        WindowState = FormWindowState.Normal
        Activate()
    End Sub

    Private Sub trayHide_Click(sender As Object, e As EventArgs) Handles trayHide.Click
        Hide()
    End Sub

    Private Sub mniToggleVisibility_Click(sender As Object, e As EventArgs) Handles mniToggleVisibility.Click
        Visible = Not Visible
    End Sub

    Private Sub frmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' The tray icon is hidden on close so that it does not stay in the notification area after
        ' the window is gone.
        nicMain.Visible = False
    End Sub
End Class
