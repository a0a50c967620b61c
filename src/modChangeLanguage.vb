''' <summary>
''' Applies the current language's texts to the program's forms, one public method per form. Each
''' method builds a path from strLanguageFolders, CurrentLanguage and the form's Name and reads a
''' .lng file through ReadFile; many also read a matching _Tips.lng file. It then copies fixed
''' numbered entries of the returned arrays into captions, menu texts, list items and tooltips.
''' Entries are addressed only by position, so the line order of each language file is the contract
''' with this code. Every method except OldRegister_Language turns on On Error Resume Next after
''' reading, so a missing entry or control is skipped. Tip_LangString is the title given to each
''' ToolTip component these methods touch.
''' </summary>
Module modChangeLanguage

    ''' <summary>
    ''' Shared tooltip title. Each method that has a ToolTip component copies this value into
    ''' ToolTipTitle at call time, so a new value only appears on a form after that form's method
    ''' runs again.
    ''' </summary>
    Public Tip_LangString As String = "Tip:"
    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Main form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub Main_Language(ByVal frm As frmMain)
        ' Inside this With block a leading dot means the main form passed in. The nested
        ' My.Settings block further down is the exception, which is why form members there are
        ' written as frm.
        With frm
            ' The path is folder, language, backslash, form name: with strLanguageFolders "Lang\",
            ' CurrentLanguage "English" and a form Name of frmMain this reads
            ' "Lang\English\frmMain.lng". strLanguageFolders must therefore end with a separator.
            ' The array is read by fixed index, so slots such as 11, 16 and 17 that are not read
            ' here must still keep their place in the file.
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_Main, "ReadToEnd", False, 1)
            ' Tooltip texts come from a second file with a _Tips suffix, for example
            ' "Lang\English\frmMain_Tips.lng", whose entries are numbered independently of the
            ' main file.
            Dim strLanguage_Tips As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & "_Tips.lng", .strLanguage_Main_Tips, "ReadToEnd", False, 1)
            ' This is switched on only after both reads, so an error raised by ReadFile is not
            ' skipped and reaches the caller. From here on, a failing statement is skipped:
            ' strLanguage(79) on an array of 60 entries throws, that one assignment is dropped,
            ' and btnGlobalErrors keeps its previous text.
            On Error Resume Next
            ' The title shows on every tooltip that tltMain displays, including those attached to
            ' the buttons with SetToolTip further down.
            .tltMain.ToolTipTitle = Tip_LangString
            .mniFileMenu.Text = strLanguage(1)
            ' One entry feeds the menu item, the tray item and the button, so editing entry 2
            ' renames all three together. Entry 3 does the same for the exit pair below.
            .mniSettings.Text = strLanguage(2)
            .traySettings.Text = strLanguage(2)
            .cmdSettings.Text = strLanguage(2)
            .mniExit.Text = strLanguage(3)
            .trayClose.Text = strLanguage(3)
            .mniHelpMenu.Text = strLanguage(4)
            ' Entries 5 and 6 likewise each label a menu item and its tray counterpart.
            .mniCredits.Text = strLanguage(5)
            .trayCredits.Text = strLanguage(5)
            .mniAbout.Text = strLanguage(6)
            .trayAbout.Text = strLanguage(6)
            .mniProgramsDir.Text = strLanguage(7)
            .btnExit.Text = strLanguage(8)
            .mniActionsMenu.Text = strLanguage(9)
            .mniEULA.Text = strLanguage(10)
            .mniDirectoriesMenu.Text = strLanguage(12)
            .mniDatabaseDir.Text = strLanguage(13)
            .mniLinksMenu.Text = strLanguage(14)
            .mniProgramWebsite.Text = strLanguage(15)
            .mniRegistrationMenu.Text = strLanguage(18)
            .mniRegister.Text = strLanguage(19)
            .mniRevokeRegistration.Text = strLanguage(20)
            .mniProgrammerWebsite.Text = strLanguage(21)
            .mniShowPresentation.Text = strLanguage(22)
            .mniShowWelcomeScreen.Text = strLanguage(23)
            .mniDatabaseMaintenance.Text = strLanguage(24)
            .mniHelp.Text = strLanguage(25)
            .cmdHelp.Text = strLanguage(25)
            ' The same entry goes into CommandsDefaultText and into the txtCommands box, so both
            ' hold the same value right after this call. Anything typed in txtCommands before the
            ' call is replaced.
            .CommandsDefaultText = strLanguage(26)
            .txtCommands.Text = strLanguage(26)
            ' Entry 27 labels both the expiration button and its menu item, and entry 25 above
            ' does the same for help.
            .cmdExpirationDate.Text = strLanguage(27)
            .mniShowExpirationDate.Text = strLanguage(27)
            .cmdGo.Text = strLanguage(28)
            .mniChangeLog.Text = strLanguage(29)
            .gbCommands.Text = strLanguage(30)
            .lblUnknownCmd.Text = strLanguage(31)
            .mniSuggestOrComplain.Text = strLanguage(32)
            .mniOpenSettingsFile.Text = strLanguage(33)
            .mniExtrasDir.Text = strLanguage(36)
            .mniLanguageDir.Text = strLanguage(37)
            .mniSettingsDir.Text = strLanguage(38)
            .mniSkinDir.Text = strLanguage(39)
            .mniCompanySite.Text = strLanguage(43)
            .mniProgramDocuments.Text = strLanguage(44)
            .mniToggleVisibility.Text = strLanguage(48)
            .mniCheckForUpdates.Text = strLanguage(49)
            .trayShow.Text = strLanguage(74)
            .trayHide.Text = strLanguage(75)
            .gbFunctions.Text = strLanguage(77)
            .btnGlobalErrors.Text = strLanguage(79)
            ' UpdateTexts runs after the fixed texts above are in place. Because On Error Resume
            ' Next is active, an error that escapes UpdateTexts ends that call, and execution
            ' carries on with the link menu block below.
            UpdateTexts(frm)

            ' Inside this block the leading dot means My.Settings, so form controls must be named
            ' through frm.
            With My.Settings
                ' VB's string = treats Nothing as equal to "", so an unset setting counts as empty
                ' here. When all three are empty the Links menu keeps its current visibility.
                If .ProgrammeWebsite = "" AndAlso .ProgrammersWebsite = "" AndAlso .CompanyWebsite = "" Then
                    'Do nothing
                Else
                    ' Example: only ProgrammeWebsite is set, so the Links menu and the program
                    ' website item become visible, and the other two items keep whatever
                    ' visibility they had. This block only ever sets Visible to True and never
                    ' hides an item.
                    frm.mniLinksMenu.Visible = True
                    If .ProgrammeWebsite <> String.Empty Then frm.mniProgramWebsite.Visible = True
                    If .ProgrammersWebsite <> String.Empty Then frm.mniProgrammerWebsite.Visible = True
                    If .CompanyWebsite <> String.Empty Then frm.mniCompanySite.Visible = True
                End If
            End With

            ' Menu items carry their own ToolTipText, while buttons need SetToolTip on the ToolTip
            ' component. Where a command has both, one tip entry serves both, as tip 1 does for
            ' the settings menu item and button.
            .mniSettings.ToolTipText = strLanguage_Tips(1)
            .tltMain.SetToolTip(.cmdSettings, strLanguage_Tips(1))
            .mniExit.ToolTipText = strLanguage_Tips(2)
            .tltMain.SetToolTip(.btnExit, strLanguage_Tips(2))
            .mniDatabaseMaintenance.ToolTipText = strLanguage_Tips(3)
            .mniSuggestOrComplain.ToolTipText = strLanguage_Tips(4)
            .mniOpenSettingsFile.ToolTipText = strLanguage_Tips(5)
            .mniProgramDocuments.ToolTipText = strLanguage_Tips(6)
            .mniProgramsDir.ToolTipText = strLanguage_Tips(7)
            .mniDatabaseDir.ToolTipText = strLanguage_Tips(8)
            .mniExtrasDir.ToolTipText = strLanguage_Tips(9)
            .mniLanguageDir.ToolTipText = strLanguage_Tips(10)
            .mniSettingsDir.ToolTipText = strLanguage_Tips(11)
            .mniSkinDir.ToolTipText = strLanguage_Tips(12)
            .mniProgramWebsite.ToolTipText = strLanguage_Tips(13)
            .mniProgrammerWebsite.ToolTipText = strLanguage_Tips(14)
            .mniCompanySite.ToolTipText = strLanguage_Tips(15)
            .mniShowPresentation.ToolTipText = strLanguage_Tips(16)
            .mniShowWelcomeScreen.ToolTipText = strLanguage_Tips(17)
            .mniEULA.ToolTipText = strLanguage_Tips(18)
            .mniChangeLog.ToolTipText = strLanguage_Tips(19)
            .mniHelp.ToolTipText = strLanguage_Tips(20)
            ' Tip 20 is shared by the help menu item and the help button, and tip 26 below by the
            ' expiration menu item and button.
            .tltMain.SetToolTip(.cmdHelp, strLanguage_Tips(20))
            .mniCheckForUpdates.ToolTipText = strLanguage_Tips(21)
            .mniCredits.ToolTipText = strLanguage_Tips(22)
            .mniAbout.ToolTipText = strLanguage_Tips(23)
            .mniRegister.ToolTipText = strLanguage_Tips(24)
            .mniRevokeRegistration.ToolTipText = strLanguage_Tips(25)
            .mniShowExpirationDate.ToolTipText = strLanguage_Tips(26)
            .tltMain.SetToolTip(.cmdExpirationDate, strLanguage_Tips(26))
            .mniMDIWindows.ToolTipText = strLanguage_Tips(27)
            .mniToggleVisibility.ToolTipText = strLanguage_Tips(28)
            ' The Go button has no menu counterpart, so tip 29 goes only to tltMain.
            .tltMain.SetToolTip(.cmdGo, strLanguage_Tips(29)) 'Go

            ' These three button captions are set after the tooltips from entries 81 to 83.
            ' btnGlobalErrors takes entry 79 earlier, so the four function buttons draw from two
            ' places in the file.
            .btnPermutation.Text = strLanguage(81)
            .btnMeanModel.Text = strLanguage(82)
            .btnLocalErrors.Text = strLanguage(83)

        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Settings Form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub Settings_Language(ByVal frm As frmSettings)
        ' Only the main file is read for this form, and no tooltip texts are set in this method.
        With frm
            ' Entry 10 is the window caption. Entries 1, 2 and 4 to 9 are not read here.
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_Settings, "ReadToEnd", False, 1)
            On Error Resume Next
            .Text = strLanguage(10)
            .cmdExit.Text = strLanguage(12)
            .cmdApply.Text = strLanguage(13)
            .gbCommands.Text = strLanguage(16)
            .cmdCurrent.Text = strLanguage(17)
            .cmdDefault.Text = strLanguage(18)
            .tpGeneral.Text = strLanguage(19)
            ' Label entries jump, for example from 20 to 23 and from 35 to 39, so the skipped
            ' slots must stay in the file to keep the later numbers aligned.
            .lblLanguage.Text = strLanguage(20)
            .lblSkin.Text = strLanguage(23)
            .lblCheckForNewVersion.Text = strLanguage(24)
            .lblDBpass.Text = strLanguage(25)
            .lblDBtype.Text = strLanguage(26)
            .lblStartWithWin.Text = strLanguage(27)
            .lblAccessType.Text = strLanguage(28)
            .lblDelayTime.Text = strLanguage(29)
            .lblSecs.Text = strLanguage(30)
            .lblSplitDbEveryMonth.Text = strLanguage(31)
            .lblDBFile.Text = strLanguage(32)
            .lblShowStartupForm.Text = strLanguage(33)
            .tpDatabase.Text = strLanguage(34)
            .lblDatabaseTables.Text = strLanguage(35)
            .lblWindowState.Text = strLanguage(39)
            .lblFullScreenResolutions.Text = strLanguage(45)
            .lblRemWindowState.Text = strLanguage(46)
            .lblWindowResolution.Text = strLanguage(52)
            .lblProtectedTables.Text = strLanguage(53)
            ' Visits every tab page and each control placed directly on it, and gives each TextBox
            ' and ComboBox the entry 3 text. Controls inside a container on a tab page are not
            ' reached, because Controls holds only direct children. Values put into these boxes
            ' before this call are overwritten.
            For i As Integer = 0 To frm.tcSettings.TabPages.Count - 1
                For Each t As Control In frm.tcSettings.TabPages(i).Controls
                    If TypeOf t Is TextBox Then
                        CType(t, TextBox).Text = strLanguage(3)
                    ElseIf TypeOf t Is ComboBox Then
                        CType(t, ComboBox).Text = strLanguage(3)
                    End If
                Next
            Next
            ' The loop touches only text and combo boxes, so tab and label captions set before and
            ' after it are unaffected by it.
            .tpInternalMatter.Text = strLanguage(60)
            .tpPaths.Text = strLanguage(61)
            .lblDatasetPath.Text = strLanguage(63)
            .lblSaveDir.Text = strLanguage(64)
            .tpMisc.Text = strLanguage(65)
            ' Entries 66 to 80 cover the miscellaneous and colour settings in one unbroken run,
            ' with 67 and 68 for the two radio buttons.
            .lblSignificanceLvl.Text = strLanguage(66)
            .rdbProgramDefined.Text = strLanguage(67)
            .rdbUserDefined.Text = strLanguage(68)
            .lblColourWorkspace.Text = strLanguage(69)
            .lblColourOutput.Text = strLanguage(70)
            .lblSigLvlClr.Text = strLanguage(71)
            .lblOutputClr.Text = strLanguage(72)
            .lblMeanClr.Text = strLanguage(73)
            .lblMedianClr.Text = strLanguage(74)
            .lblDataSetHeaders.Text = strLanguage(75)
            .lblWorkSpace.Text = strLanguage(76)
            .lblWarnForTooMuchWSText.Text = strLanguage(77)
            .lblShowWorkSpaceText.Text = strLanguage(78)
            .lblDecimalSeparator.Text = strLanguage(79)
            .tpColours.Text = strLanguage(80)
            ' Entry 81 is shared by all six colour reset buttons, so they always show the same
            ' caption.
            .btnMeanDefault.Text = strLanguage(81)
            .btnMedianDefault.Text = strLanguage(81)
            .btnOutputDefault.Text = strLanguage(81)
            .btnSigLvlDefault.Text = strLanguage(81)
            .btnWorkSpaceDefault.Text = strLanguage(81)
            .btnDataSetHeadersDefault.Text = strLanguage(81)
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> About Form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub About_Language(ByVal frm As frmAbout)
        With frm
            ' Reads the main file for the About form. Entries 11, 13, 14, 18 and 19 are not read
            ' in this method.
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_About, "ReadToEnd", False, 1)
            ' This second call passes txtCredits and an extra False, and its result is not kept.
            ' The credits statement below builds on .txtCredits.Text as it stands after this call,
            ' so the two must stay in this order.
            ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & "_Textbox.lng", .txtCredits, "ReadToEnd", False, 1, False)
            On Error Resume Next
            .lblAssemblyName.Text = strLanguage(1)
            .lblCompanyName.Text = strLanguage(2)
            .lblCopyright.Text = strLanguage(3)
            .lblDirectoryPath.Text = strLanguage(4)
            .lblProductName.Text = strLanguage(5)
            .lblTitle.Text = strLanguage(6)
            .lblVersion.Text = strLanguage(7)
            .lblWorkingSet.Text = strLanguage(8)
            .lblHash.Text = strLanguage(9)
            .lblUser.Text = strLanguage(10)
            .Text = strLanguage(12)
            ' The line is built in the order entry 15, help menu text, entry 17, credits item
            ' text, entry 16, a line break, then the existing credits text. With 15 "See ", 17 " >
            ' ", 16 " for details." and RemMniHotLetter returning "Help" and "Credits", it reads
            ' "See Help > Credits for details." The menu texts are taken from MainForm at this
            ' moment. If any of the three entries is missing, the whole assignment is skipped and
            ' txtCredits keeps its current text.
            .txtCredits.Text = strLanguage(15) & RemMniHotLetter(MainForm.mniHelpMenu) & strLanguage(17) & RemMniHotLetter(MainForm.mniCredits) & strLanguage(16) & vbCrLf & .txtCredits.Text
            .cmdExit.Text = strLanguage(20)
            .lblLicense.Text = strLanguage(21)
            .lblTrademark.Text = strLanguage(22)
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Presentation form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub Presentation_Language(ByVal frm As frmPresentation)
        With frm
            ' Entries 3 to 5 of this file are not read. The Previous button takes entry 6.
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_Presentation, "ReadToEnd", False, 1)
            On Error Resume Next
            .btnNext.Text = strLanguage(1)
            .btnExit.Text = strLanguage(2)
            .btnPrevious.Text = strLanguage(6)
            ' The caption comes from the form's own MeText member, not from the language file.
            .Text = .MeText
            ' Each call repoints strPresentation at the Presentation subfolder of the current
            ' language, for example "Lang\English\Presentation\". Code that reads this variable
            ' therefore follows a language change once this method has run.
            strPresentation = strLanguageFolders & CurrentLanguage & "\Presentation\"
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> First time welcome form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub FirstTime_Language(ByVal frm As frmFirstTime)
        With frm
            ' Entry 1 is the caption and entry 2 the Next button. The welcome text itself comes
            ' from a separate HTML file.
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_FirstTime, "ReadToEnd", False, 1)
            On Error Resume Next
            .Text = strLanguage(1)
            .btnNext.Text = strLanguage(2)
            ' The result argument of TryCreate is the browser's Url property, which VB passes
            ' ByRef by copying the value in and writing it back after the call. A successful parse
            ' of a path like "Lang\English\frmFirstTime_txtInfo.html" assigns that URI to
            ' wbWelcome. On failure the Nothing result is what gets written back.
            Uri.TryCreate(strLanguageFolders & CurrentLanguage & "\" & .Name & "_txtInfo.html", UriKind.RelativeOrAbsolute, .wbWelcome.Url)
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Typebox form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub Typebox_Language(ByVal frm As dlgTypeBox)
        With frm
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_Typebox, "ReadToEnd", False, 1)
            On Error Resume Next
            ' Only entries 4 and 5 are read for the dialog's two buttons. Entries 1 to 3 are left
            ' unused here.
            .OK_Button.Text = strLanguage(4)
            .Cancel_Button.Text = strLanguage(5)
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Skin Creator form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub SkinCreator_Language(ByVal frm As frmSkinCreator)
        With frm
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_SkinCreator, "ReadToEnd", False, 1)
            On Error Resume Next
            ' Entries 1 to 17 map one-to-one onto the caption, group boxes, labels and buttons in
            ' order. The control image label then jumps to entry 26.
            .Text = strLanguage(1)
            .gbSkins.Text = strLanguage(2)
            .gbItems.Text = strLanguage(3)
            .lblSelForm.Text = strLanguage(4)
            .lblSelControl.Text = strLanguage(5)
            .gbActions.Text = strLanguage(6)
            .lblSplashScreenImage.Text = strLanguage(7)
            .lblImage.Text = strLanguage(8)
            .lblBigImage.Text = strLanguage(9)
            .lblForeColour.Text = strLanguage(10)
            .lblBackColour.Text = strLanguage(11)
            .gbCommands.Text = strLanguage(12)
            .btnNewSkin.Text = strLanguage(13)
            .btnRename.Text = strLanguage(14)
            .btnDelSkin.Text = strLanguage(15)
            .btnApply.Text = strLanguage(16)
            .btnClose.Text = strLanguage(17)
            .lblCtrlImage.Text = strLanguage(26)
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Register form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub Register_Language(ByVal frm As frmRegister)
        ' Works on the My.Forms default instance of frmRegister, which My.Forms creates on first
        ' access if none exists. The file name is built from that instance's Name.
        With My.Forms.frmRegister
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_Register, "ReadToEnd", False, 1)
            ' The second call targets txtAssurance with an extra False, and its result is
            ' discarded.
            ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & "_Assurance.lng", .txtAssurance, "ReadToEnd", False, 1, False)
            On Error Resume Next
            ' Assignments do not follow numeric order, since the caption is entry 10 and the
            ' labels start at 1. Only the index ties each control to its text.
            .Text = strLanguage(10)
            .lblAccName.Text = strLanguage(1)
            .lblRegCode.Text = strLanguage(2)
            .btnCancel.Text = strLanguage(3)
            .btnRegister.Text = strLanguage(4)
            .lblEdition.Text = strLanguage(11)
            ' The address labels use 18 to 20 and the contact labels 30 to 34. Entries 12 to 17
            ' and 21 to 29 are not read here.
            .lblStreetAddress.Text = strLanguage(18)
            .lblZipCode.Text = strLanguage(19)
            .lblCity.Text = strLanguage(20)
            .lblEmail.Text = strLanguage(30)
            .lblCountry.Text = strLanguage(31)
            .lblLandline.Text = strLanguage(32)
            .lblMobile.Text = strLanguage(33)
            .lblAlreadyRegistered.Text = strLanguage(34)
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Help form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub Help_Language(ByVal frm As frmHelp)
        With frm
            ' Four consecutive entries give the caption, the close button and the two column
            ' labels.
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_Help, "ReadToEnd", False, 1)
            On Error Resume Next
            .Text = strLanguage(1)
            .btnClose.Text = strLanguage(2)
            .lblCommands.Text = strLanguage(3)
            .lblUsage.Text = strLanguage(4)
        End With
    End Sub


    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Database Maintenance form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub DatabaseMaintenance_Language(ByVal frm As frmDatabaseMaintenance)
        With frm
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_DatabaseMaintenance, "ReadToEnd", False, 1)
            Dim strLanguage_Tips As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & "_Tips.lng", .strLanguage_DatabaseMaintenance_Tips, "ReadToEnd", False, 1)
            On Error Resume Next

            ' The title applies to the four button tooltips set below.
            .tltDatabaseMaintenance.ToolTipTitle = Tip_LangString
            .Text = strLanguage(1)
            .btnExit.Text = strLanguage(2)
            .gbMaintenanceOptions.Text = strLanguage(3)
            .btnClearAll.Text = strLanguage(4)
            .btnClearSingleTable.Text = strLanguage(5)
            .btnCompactDB.Text = strLanguage(6)
            ' Button tooltips come from the _Tips file in the order compact, clear all, clear
            ' single table, exit. This differs from the caption order of entries 6, 4, 5, 2.
            .tltDatabaseMaintenance.SetToolTip(.btnCompactDB, strLanguage_Tips(1)) 'Compact
            .tltDatabaseMaintenance.SetToolTip(.btnClearAll, strLanguage_Tips(2)) 'ClearAll
            .tltDatabaseMaintenance.SetToolTip(.btnClearSingleTable, strLanguage_Tips(3)) 'ClearSingleTable
            .tltDatabaseMaintenance.SetToolTip(.btnExit, strLanguage_Tips(4)) 'Exit
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Suggestion and Complaint form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub SuggestionAndComplaint_Language(ByVal frm As frmSuggestionAndComplaint)
        With frm
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_SuggestionAndComplaint, "ReadToEnd", False, 1)
            On Error Resume Next
            .Text = strLanguage(1)
            .lblInfo.Text = strLanguage(2)
            .gbInformation.Text = strLanguage(3)
            .lblType.Text = strLanguage(4)
            ' Clearing before adding stops repeated calls from piling up entries, so after any
            ' number of calls lstType holds three strings, not six or nine.
            .lstType.Clear()
            .lstType.Add(strLanguage(5))
            .lstType.Add(strLanguage(6))
            .lstType.Add(strLanguage(7))
            ' The list is complete before it is assigned as DataSource, so the combo box binds to
            ' all three items.
            .cbType.DataSource = .lstType

            .lblCategory.Text = strLanguage(8)
            ' Entry 5 heads all three lists. Suggestion categories are 5, 9, 10 and 11, and
            ' complaint categories are 5, 12 to 16, then 11, so entry 11 ends both category lists.
            ' These two lists are rebuilt here but not bound to a control in this method.
            .lstSuggestionCategories.Clear()
            .lstSuggestionCategories.Add(strLanguage(5))
            .lstSuggestionCategories.Add(strLanguage(9))
            .lstSuggestionCategories.Add(strLanguage(10))
            .lstSuggestionCategories.Add(strLanguage(11))

            .lstComplaintCategories.Clear()
            ' A missing entry only drops that one Add under On Error Resume Next, so a short file
            ' produces a shorter list rather than an error.
            .lstComplaintCategories.Add(strLanguage(5))
            .lstComplaintCategories.Add(strLanguage(12))
            .lstComplaintCategories.Add(strLanguage(13))
            .lstComplaintCategories.Add(strLanguage(14))
            .lstComplaintCategories.Add(strLanguage(15))
            .lstComplaintCategories.Add(strLanguage(16))
            .lstComplaintCategories.Add(strLanguage(11))

            .lblName.Text = strLanguage(17)
            .lblEmail.Text = strLanguage(18)
            .gbMessage.Text = strLanguage(19)
            .btnCancel.Text = strLanguage(20)
            .btnNext.Text = strLanguage(21)
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Please Wait form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub PleaseWait_Language(ByVal frm As frmPleaseWait)
        With frm
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_PleaseWait, "ReadToEnd", False, 1)
            On Error Resume Next
            ' The form has a single localized label, taken from entry 1.
            .lblPleaseWait.Text = strLanguage(1)
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Old Register form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub OldRegister_Language(ByVal frm As frmOldRegister)
        ' Like Register_Language, this works on the My.Forms default instance, and its Name builds
        ' the path.
        With My.Forms.frmOldRegister
            ' This method has no On Error Resume Next. If the text box ends up with fewer than
            ' five lines, reading Lines(4) throws and the exception reaches the caller, after the
            ' earlier labels have already changed.
            ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .txtLanguage, "ReadToEnd", False, 1, False)
            .lblAccName.Text = .txtLanguage.Lines(1)
            .lblRegCode.Text = .txtLanguage.Lines(2)
            .btnCancel.Text = .txtLanguage.Lines(3)
            .btnRegister.Text = .txtLanguage.Lines(4)
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Data Grid View new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub DataGridView_Language(ByVal frm As frmDataGridView)
        With frm
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_DataGridView, "ReadToEnd", False, 1)
            On Error Resume Next
            .Text = strLanguage(1)
            ' Each counter label is the entry text followed by "0", so the entry must bring its
            ' own separator: "Sum: " gives "Sum: 0". Every call resets all eight counters to zero.
            .lblSum.Text = strLanguage(5) & "0"
            .lblSelectedCells.Text = strLanguage(6) & "0"
            .lblSelectedRows.Text = strLanguage(7) & "0"
            .lblSelectedColumns.Text = strLanguage(8) & "0"
            ' The counts jump from entry 8 to 12, so entries 2 to 4 and 9 to 11 are not read here.
            .lblRowsCount.Text = strLanguage(12) & "0"
            .lblColumnsCount.Text = strLanguage(13) & "0"
            .lblCurRow.Text = strLanguage(14) & "0"
            .lblCurColumn.Text = strLanguage(15) & "0"
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Crash new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub CrashLog_Language(ByVal frm As frmCrashLog)
        With frm
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_CrashLog, "ReadToEnd", False, 1)
            On Error Resume Next
            .Text = strLanguage(1)
            .btnCancel.Text = strLanguage(2)
            .btnSendCrashLog.Text = strLanguage(3)
            ' Replace turns each "{vbcrlf}" in entry 4 into a CR-LF pair, so "Sorry.{vbcrlf}Send
            ' the log?" shows on two lines. The match is case-sensitive, so "{VBCRLF}" stays as
            ' typed.
            .lblInfo.Text = strLanguage(4).Replace("{vbcrlf}", vbCrLf)
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Permutation new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub Permutation_Language(ByVal frm As frmPermutation)
        With frm
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_Permutation, "ReadToEnd", False, 1)
            Dim strLanguage_Tips As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & "_Tips.lng", .strLanguage_Permutation_Tips, "ReadToEnd", False, 1)
            On Error Resume Next

            ' The title applies to the menu tooltips set at the end of this method.
            .tltPermutation.ToolTipTitle = Tip_LangString

            ' The top menus and the first action items use entries 1 to 6 in order.
            .mniFileMenu.Text = strLanguage(1)
            .mniComputeMenu.Text = strLanguage(2)
            .mniExit.Text = strLanguage(3)
            .mniActionsMenu.Text = strLanguage(4)
            .mniMeanModel.Text = strLanguage(5)
            .mniLocalErrors.Text = strLanguage(6)

            ' From here the numbers stop following menu order: the dataset group uses 10, the
            ' workspace tab 11, the output tab 21, and the export items are spread between 41 and
            ' 102.
            .gbDataSet.Text = strLanguage(10)
            .tpWorkspaceWindow.Text = strLanguage(11)
            .tpOutputWindow.Text = strLanguage(21)
            .tsmiColumnName.Text = strLanguage(39)
            .mniNewDataset.Text = strLanguage(61)
            .mniGraphsMenu.Text = strLanguage(40)
            .mniImportDataset.Text = strLanguage(69)
            .mniExportData.Text = strLanguage(72)
            .mniExportEverything.Text = strLanguage(41)
            .mniExportDataset.Text = strLanguage(75)
            .mniEWorkspaceWindow.Text = strLanguage(76)
            .mniExportOutput.Text = strLanguage(77)
            .mniDatasetToText.Text = strLanguage(82)
            .mniDatasetToRecC.Text = strLanguage(83)
            .mniDatasetToCSV.Text = strLanguage(102)

            ' Compute items use 174 to 177, 13, 204, 205, 7, 178 and 179. Graph items use 180 to
            ' 201 along with the slots 63 to 65 and 96. A new item needs a free slot in the file,
            ' not the next line of this list.
            .mniComparisonWithMeanModel.Text = strLanguage(174)
            .mniPredictionModels.Text = strLanguage(13)
            .mniOverUnderEstimation.Text = strLanguage(175)
            .mniFactorsAffectingCost.Text = strLanguage(176)
            .mniPartialComparison.Text = strLanguage(177)
            .mniPartialComparisonForSmallProjects.Text = strLanguage(204)
            .mniPartialComparisonForHighProjects.Text = strLanguage(205)
            .mniBootstrapConfidenceIntervals.Text = strLanguage(7)
            .mniScottKnott.Text = strLanguage(178)
            .mniSKFactorsAffectingCost.Text = strLanguage(179)
            .mniGraphComparisonWithMeanModels.Text = strLanguage(180)
            ' Each graph submenu pairs a distribution entry with a REC curve entry, 188 with 189,
            ' 190 with 191, and so on up to 200 with 201.
            .mniMeanModelPermutationDistr.Text = strLanguage(188)
            .mniMeanModelRECCurves.Text = strLanguage(189)
            .mniGraphPredictionModels.Text = strLanguage(181)
            .mniPermutationDistribution.Text = strLanguage(63)
            .mniRecCurve.Text = strLanguage(64)
            .mniRecReplicates.Text = strLanguage(65)
            .mniAOCRECCurve.Text = strLanguage(96)
            .mniGraphOverUnderEstimation.Text = strLanguage(182)
            .mniOverUnderEstimationPermutationDistr.Text = strLanguage(190)
            .mniOverUnderEstimationRECCurves.Text = strLanguage(191)
            .mniGraphForFactorAffectingCost.Text = strLanguage(183)
            .mniFactorAffectingCostPermutationDistribution.Text = strLanguage(192)
            .mniFactorAffectingCostRECCurves.Text = strLanguage(193)
            .mniGraphPartialComparison.Text = strLanguage(184)
            .mniPartialComparisonPermutationDistribution.Text = strLanguage(194)
            .mniPartialComparisonPartialRECCurves.Text = strLanguage(195)
            .mniGraphBootstrapConfidenceIntervals.Text = strLanguage(185)
            .mniBootstrapDistribution.Text = strLanguage(196)
            .mniRECBootstrapConfidenceIntervals.Text = strLanguage(197)
            .mniGraphScottKnott.Text = strLanguage(186)
            .mniScottKnottClustersRECCurves.Text = strLanguage(198)
            .mniScottKnottPredictionModelsRECCurves.Text = strLanguage(199)
            .mniGraphSKFactorsAffectingCost.Text = strLanguage(187)
            .mniSKFactorsAffectingCostClustersGraph.Text = strLanguage(200)
            .mniSKFactorsAffectingCostMultipleFactorLevelsGraph.Text = strLanguage(201)

            ' Tooltips come from the _Tips file. The three partial comparison items share tip 8,
            ' so one edit there changes all three.
            .mniMeanModel.ToolTipText = strLanguage_Tips(1)
            .mniLocalErrors.ToolTipText = strLanguage_Tips(2)
            .mniGlobalErrors.ToolTipText = strLanguage_Tips(3)
            .mniComparisonWithMeanModel.ToolTipText = strLanguage_Tips(4)
            .mniPredictionModels.ToolTipText = strLanguage_Tips(5)
            .mniOverUnderEstimation.ToolTipText = strLanguage_Tips(6)
            .mniFactorsAffectingCost.ToolTipText = strLanguage_Tips(7)
            .mniPartialComparison.ToolTipText = strLanguage_Tips(8)
            .mniPartialComparisonForHighProjects.ToolTipText = strLanguage_Tips(8)
            .mniPartialComparisonForSmallProjects.ToolTipText = strLanguage_Tips(8)
            .mniBootstrapConfidenceIntervals.ToolTipText = strLanguage_Tips(9)
            .mniScottKnott.ToolTipText = strLanguage_Tips(10)
            .mniSKFactorsAffectingCost.ToolTipText = strLanguage_Tips(11)
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> New Dataset form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub NewDataset_Language(ByVal frm As frmNewDataset)
        With frm
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_NewDataset, "ReadToEnd", False, 1)
            On Error Resume Next
            ' Entries 1 and 2 are joined with CR-LF into a two-line label. If entry 2 is missing,
            ' the whole assignment is skipped, not only its second line.
            .lblInfo.Text = strLanguage(1) & vbCrLf & strLanguage(2)
            .btnCancel.Text = strLanguage(3)
            .btnConfirm.Text = strLanguage(4)
            ' The group box takes entry 8. Entries 5 to 7 are not read here.
            .gbDatasetNames.Text = strLanguage(8)
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Mean Model form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub MeanModelDialog_Language(ByVal frm As frmMeanModelDialog)
        With frm
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_MeanModelDialog, "ReadToEnd", False, 1)
            On Error Resume Next
            ' The title applies to the two tooltips set at the end of this method.
            .tltMeanModel.ToolTipTitle = Tip_LangString
            .lblInfo.Text = strLanguage(1)
            .gbOptions.Text = strLanguage(2)
            .chkAppendToDatagrid.Text = strLanguage(3)
            .chkCreateNewSheet.Text = strLanguage(4)
            .chkExportToFile.Text = strLanguage(5)
            .btnOK.Text = strLanguage(6)
            .btnReset.Text = strLanguage(7)
            .btnCancel.Text = strLanguage(8)
            ' This dialog has no tips file. Entry 17 of the main file serves as the tooltip for
            ' both the label and its combo box.
            .lblActualDependentVariable.Text = strLanguage(16)
            .tltMeanModel.SetToolTip(.lblActualDependentVariable, strLanguage(17))
            .tltMeanModel.SetToolTip(.cbActualDependentVariable, strLanguage(17))
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Local Errors form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub LocalErrorsDialog_Language(ByVal frm As frmLocalErrorsDialog)
        With frm
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_LocalErrorsDialog, "ReadToEnd", False, 1)
            Dim strLanguage_Tips As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & "_Tips.lng", .strLanguage_LocalErrorsDialog_Tips, "ReadToEnd", False, 1)
            On Error Resume Next
            .tltLocalErrorsDialog.ToolTipTitle = Tip_LangString
            .lblInfo.Text = strLanguage(1)
            .gbOptions.Text = strLanguage(2)
            .chkAppendToDatagrid.Text = strLanguage(3)
            .chkCreateNewSheet.Text = strLanguage(4)
            .chkExportToFile.Text = strLanguage(5)
            .btnOK.Text = strLanguage(6)
            .btnReset.Text = strLanguage(7)
            .btnCancel.Text = strLanguage(8)
            ' Captions run from 13 to 23, then 25. Entries 9 to 12 and 24 are not read here.
            .lblActualDependentVariable.Text = strLanguage(13)
            .lblPredictions.Text = strLanguage(14)
            .gbLocalErrors.Text = strLanguage(15)
            .Text = strLanguage(16)
            .chkMRE.Text = strLanguage(17)
            .chkMER.Text = strLanguage(18)
            .chkAE.Text = strLanguage(19)
            .chkRES.Text = strLanguage(20)
            .chkSQE.Text = strLanguage(21)
            .chkZratio.Text = strLanguage(22)
            .chkOverUnderEstimation.Text = strLanguage(23)
            .btnDeSelectAll.Text = strLanguage(25)
            ' Each prompt label and its input share one tip, so hovering over either shows the
            ' same text. Tips 3 to 7 then go to the five error checkboxes in turn.
            .tltLocalErrorsDialog.SetToolTip(.lblActualDependentVariable, strLanguage_Tips(1)) 'ActualDependentVariable 
            .tltLocalErrorsDialog.SetToolTip(.cbActualDependentVariable, strLanguage_Tips(1))
            .tltLocalErrorsDialog.SetToolTip(.lblPredictions, strLanguage_Tips(2)) 'Predictions
            .tltLocalErrorsDialog.SetToolTip(.lsbPredictions, strLanguage_Tips(2))
            .tltLocalErrorsDialog.SetToolTip(.chkMRE, strLanguage_Tips(3)) 'MRE
            .tltLocalErrorsDialog.SetToolTip(.chkMER, strLanguage_Tips(4)) 'MER
            .tltLocalErrorsDialog.SetToolTip(.chkAE, strLanguage_Tips(5)) 'AE
            .tltLocalErrorsDialog.SetToolTip(.chkRES, strLanguage_Tips(6)) 'RES
            .tltLocalErrorsDialog.SetToolTip(.chkSQE, strLanguage_Tips(7)) 'SqE
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Global Errors form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub GlobalErrorsDialog_Language(ByVal frm As frmGlobalErrorsDialog)
        With frm
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_GlobalErrorsDialog, "ReadToEnd", False, 1)
            On Error Resume Next
            .tltGlobalErrors.ToolTipTitle = Tip_LangString
            ' The info label is entry 2 and entry 1 is not read. The buttons use 5 to 7 before the
            ' label takes 3, and the order does not matter because each statement names its own
            ' index.
            .lblInfo.Text = strLanguage(2)
            .btnOK.Text = strLanguage(5)
            .btnReset.Text = strLanguage(6)
            .btnCancel.Text = strLanguage(7)
            .lblLocalErrors.Text = strLanguage(3)
            ' The tooltip text is entry 4 of the main file, shared by the label and the
            ' lsbFromVariables list.
            .tltGlobalErrors.SetToolTip(.lblLocalErrors, strLanguage(4)) 'Local Errors
            .tltGlobalErrors.SetToolTip(.lsbFromVariables, strLanguage(4))
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Mean Model Permutation form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub MeanModelPermutationDialog_Language(ByVal frm As frmMeanModelPermutationDialog)
        With frm
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_MeanModelPermutationDialog, "ReadToEnd", False, 1)
            Dim strLanguage_Tips As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & "_Tips.lng", .strLanguage_MeanModelPermutationDialog_Tips, "ReadToEnd", False, 1)
            On Error Resume Next
            .tltMeanModelPermutation.ToolTipTitle = Tip_LangString
            .lblInfo.Text = strLanguage(1)
            .lblLocalErrorsMeanModel.Text = strLanguage(2)
            .lblLocalErrorsPredictionModel.Text = strLanguage(3)
            .lblReplicates.Text = strLanguage(4)
            .btnOK.Text = strLanguage(5)
            .btnCancel.Text = strLanguage(6)
            ' Tip 1 belongs to the prediction-model pair and tip 2 to the mean-model pair. This is
            ' the reverse of their caption entries 3 and 2.
            .tltMeanModelPermutation.SetToolTip(.lblLocalErrorsPredictionModel, strLanguage_Tips(1)) 'Local Errors (Prediction Model)
            .tltMeanModelPermutation.SetToolTip(.cbLocalErrorsPredictionModel, strLanguage_Tips(1))
            .tltMeanModelPermutation.SetToolTip(.lblLocalErrorsMeanModel, strLanguage_Tips(2)) 'Local Errors (Mean Model)
            .tltMeanModelPermutation.SetToolTip(.cbLocalErrorsMeanModel, strLanguage_Tips(2))
            .tltMeanModelPermutation.SetToolTip(.lblReplicates, strLanguage_Tips(3)) 'Replicates
            .tltMeanModelPermutation.SetToolTip(.txtReplicates, strLanguage_Tips(3))
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Prediction Models form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub PredictionModelsDialog_Language(ByVal frm As frmPredictionModelsDialog)
        With frm
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_PredictionModelsDialog, "ReadToEnd", False, 1)
            Dim strLanguage_Tips As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & "_Tips.lng", .strLanguage_PredictionModelsDialog_Tips, "ReadToEnd", False, 1)
            On Error Resume Next
            .tltPredictionModels.ToolTipTitle = Tip_LangString
            .lblInfo.Text = strLanguage(1)
            ' Buttons use 6 to 8, replicates 13 and local errors 15. Entries 2 to 5, 9 to 12 and
            ' 14 are not read here.
            .btnOK.Text = strLanguage(6)
            .btnReset.Text = strLanguage(7)
            .btnCancel.Text = strLanguage(8)
            .lblReplicates.Text = strLanguage(13)
            .lblLocalErrors.Text = strLanguage(15)
            ' The local errors tip also goes to the lsbToVariables list, and the replicates tip to
            ' txtRepetition.
            .tltPredictionModels.SetToolTip(.lblLocalErrors, strLanguage_Tips(1)) 'Local Errors
            .tltPredictionModels.SetToolTip(.lsbToVariables, strLanguage_Tips(1))
            .tltPredictionModels.SetToolTip(.lblReplicates, strLanguage_Tips(2)) 'Replicates
            .tltPredictionModels.SetToolTip(.txtRepetition, strLanguage_Tips(2))
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Over Under Estimation form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub OverUnderEstimationDialog_Language(ByVal frm As frmOverUnderEstimationDialog)
        With frm
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_OverUnderEstimationDialog, "ReadToEnd", False, 1)
            Dim strLanguage_Tips As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & "_Tips.lng", .strLanguage_OverUnderEstimationDialog_Tips, "ReadToEnd", False, 1)
            On Error Resume Next
            .tltOverUnderEstimation.ToolTipTitle = Tip_LangString
            .lblInfo.Text = strLanguage(1)
            .lblLocalErrors.Text = strLanguage(2)
            .lblOverUnderEstimation.Text = strLanguage(3)
            .lblReplicates.Text = strLanguage(4)
            .btnOK.Text = strLanguage(5)
            .btnCancel.Text = strLanguage(6)
            ' Tips 1 to 3 cover the label-and-input pairs in the same order as caption entries 2
            ' to 4.
            .tltOverUnderEstimation.SetToolTip(.lblLocalErrors, strLanguage_Tips(1)) 'Local Errors
            .tltOverUnderEstimation.SetToolTip(.cbLocalErrors, strLanguage_Tips(1))
            .tltOverUnderEstimation.SetToolTip(.lblOverUnderEstimation, strLanguage_Tips(2)) 'OverUnder-estimation
            .tltOverUnderEstimation.SetToolTip(.cbOverUnderEstimation, strLanguage_Tips(2))
            .tltOverUnderEstimation.SetToolTip(.lblReplicates, strLanguage_Tips(3)) 'Replicates
            .tltOverUnderEstimation.SetToolTip(.txtReplicates, strLanguage_Tips(3))
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Factor Affecting Cost form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub FactorAffectingCostDialog_Language(ByVal frm As frmFactorAffectingCostDialog)
        With frm
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_FactorAffectingCostDialog, "ReadToEnd", False, 1)
            Dim strLanguage_Tips As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & "_Tips.lng", .strLanguage_FactorAffectingCostDialog_Tips, "ReadToEnd", False, 1)
            On Error Resume Next
            .tltFactorAffectingCost.ToolTipTitle = Tip_LangString
            .lblInfo.Text = strLanguage(1)
            .lblLocalErrors.Text = strLanguage(2)
            .lblFactor.Text = strLanguage(3)
            .lblReplicates.Text = strLanguage(4)
            .btnOK.Text = strLanguage(5)
            .btnCancel.Text = strLanguage(6)
            ' Same layout as the over/under-estimation dialog, with the factor pair taking tip 2.
            .tltFactorAffectingCost.SetToolTip(.lblLocalErrors, strLanguage_Tips(1)) 'Local Errors
            .tltFactorAffectingCost.SetToolTip(.cbLocalErrors, strLanguage_Tips(1))
            .tltFactorAffectingCost.SetToolTip(.lblFactor, strLanguage_Tips(2)) 'Factor
            .tltFactorAffectingCost.SetToolTip(.cbFactor, strLanguage_Tips(2))
            .tltFactorAffectingCost.SetToolTip(.lblReplicates, strLanguage_Tips(3)) 'Replicates
            .tltFactorAffectingCost.SetToolTip(.txtReplicates, strLanguage_Tips(3))
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Partial Comparison form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub PartialComparisonDialog_Language(ByVal frm As frmPartialComparisonDialog)
        With frm
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_PartialComparisonDialog, "ReadToEnd", False, 1)
            Dim strLanguage_Tips As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & "_Tips.lng", .strLanguage_PartialComparisonDialog_Tips, "ReadToEnd", False, 1)
            On Error Resume Next
            .tltPartialcomparison.ToolTipTitle = Tip_LangString
            .lblInfo.Text = strLanguage(1)
            .lblIndicatorVariable.Text = strLanguage(2)
            .lblLocalErrors1.Text = strLanguage(3)
            ' The second local errors label uses entry 20, because entry 4 is already the
            ' replicates caption.
            .lblLocalErrors2.Text = strLanguage(20)
            .lblReplicates.Text = strLanguage(4)
            .btnOK.Text = strLanguage(5)
            .btnCancel.Text = strLanguage(6)
            .lblPercentileValue.Text = strLanguage(21)
            ' The branch is chosen at call time. SmallerOrLarger 0 gives tips 1 and 2, and any
            ' other value, for example 1, gives tips 7 and 8. If SmallerOrLarger changes
            ' afterwards, these two tooltips stay as they are until this method runs again.
            If .SmallerOrLarger = 0 Then
                .tltPartialcomparison.SetToolTip(.lblIndicatorVariable, strLanguage_Tips(1))
                .tltPartialcomparison.SetToolTip(.cbIndicatorVariable, strLanguage_Tips(1)) 'Indicator Variable (Smaller than)
                .tltPartialcomparison.SetToolTip(.lblPercentileValue, strLanguage_Tips(2))
                .tltPartialcomparison.SetToolTip(.txtPercentileValue, strLanguage_Tips(2)) ' Percentile Value (Smaller than)
            Else
                .tltPartialcomparison.SetToolTip(.lblIndicatorVariable, strLanguage_Tips(7))
                .tltPartialcomparison.SetToolTip(.cbIndicatorVariable, strLanguage_Tips(7)) 'Indicator Variable (Larger than)
                .tltPartialcomparison.SetToolTip(.lblPercentileValue, strLanguage_Tips(8))
                .tltPartialcomparison.SetToolTip(.txtPercentileValue, strLanguage_Tips(8)) ' Percentile Value (Larger than)
            End If
            ' Tips 3 to 5 are the same in both cases. Tip 6 is not read.
            .tltPartialcomparison.SetToolTip(.lblLocalErrors1, strLanguage_Tips(3))
            .tltPartialcomparison.SetToolTip(.cbLocalErrors1, strLanguage_Tips(3)) 'Local Errors 1
            .tltPartialcomparison.SetToolTip(.lblLocalErrors2, strLanguage_Tips(4))
            .tltPartialcomparison.SetToolTip(.cbLocalErrors2, strLanguage_Tips(4)) 'Local Errors 2
            .tltPartialcomparison.SetToolTip(.lblReplicates, strLanguage_Tips(5))
            .tltPartialcomparison.SetToolTip(.txtReplicates, strLanguage_Tips(5)) 'Replicates
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Bootstrap form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub BootstrapDialog_Language(ByVal frm As frmBootstrapDialog)
        With frm
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_BootstrapDialog, "ReadToEnd", False, 1)
            Dim strLanguage_Tips As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & "_Tips.lng", .strLanguage_BootstrapDialog_Tips, "ReadToEnd", False, 1)
            On Error Resume Next
            .tltBootstrapDialog.ToolTipTitle = Tip_LangString
            ' The info label is entry 2 and entry 1 is not read. The local errors label takes
            ' entry 13, after the buttons at 5 to 7.
            .lblInfo.Text = strLanguage(2)
            .lblConfidenceLevel.Text = strLanguage(3)
            .lblBootstrapSamples.Text = strLanguage(4)
            .btnOK.Text = strLanguage(5)
            .btnReset.Text = strLanguage(6)
            .btnCancel.Text = strLanguage(7)
            .lblLocalErrors.Text = strLanguage(13)
            ' Tips 1 to 3 each serve one label and its input: local errors, confidence level and
            ' bootstrap samples.
            .tltBootstrapDialog.SetToolTip(.lblLocalErrors, strLanguage_Tips(1)) 'Local Errors
            .tltBootstrapDialog.SetToolTip(.cbLocalErrors, strLanguage_Tips(1))
            .tltBootstrapDialog.SetToolTip(.lblConfidenceLevel, strLanguage_Tips(2)) 'Confidence Level
            .tltBootstrapDialog.SetToolTip(.txtConfidenceLevel, strLanguage_Tips(2))
            .tltBootstrapDialog.SetToolTip(.lblBootstrapSamples, strLanguage_Tips(3)) 'Bootstrap Samples
            .tltBootstrapDialog.SetToolTip(.txtBootstrapSamples, strLanguage_Tips(3))
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Scott and Knott form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub ScottKnottDialog_Language(ByVal frm As frmScottKnottDialog)
        With frm
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_ScottKnottDialog, "ReadToEnd", False, 1)
            Dim strLanguage_Tips As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & "_Tips.lng", .strLanguage_ScottKnottDialog_Tips, "ReadToEnd", False, 1)
            On Error Resume Next
            .tltScottKnott.ToolTipTitle = Tip_LangString
            ' Entries 2 to 7 cover this dialog. It has no local errors label, so its tips file
            ' holds only Blom transformation (1) and confidence level (2).
            .lblInfo.Text = strLanguage(2)
            .lblConfidenceLevel.Text = strLanguage(3)
            .lblBlomTransformation.Text = strLanguage(4)
            .btnOK.Text = strLanguage(5)
            .btnReset.Text = strLanguage(6)
            .btnCancel.Text = strLanguage(7)
            .tltScottKnott.SetToolTip(.lblBlomTransformation, strLanguage_Tips(1)) 'Blom Transformation
            .tltScottKnott.SetToolTip(.cbBlomTransformation, strLanguage_Tips(1))
            .tltScottKnott.SetToolTip(.lblConfidenceLevel, strLanguage_Tips(2)) 'Confidence Level
            .tltScottKnott.SetToolTip(.txtConfidenceLevel, strLanguage_Tips(2))
        End With
    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary> Scott and Knott Factor Affecting Cost form new language </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public Sub SKFactorAffectingCostDialog_Language(ByVal frm As frmSKFactorAffectingCostDialog)
        With frm
            Dim strLanguage As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & ".lng", .strLanguage_SKFactorAffectingCostDialog, "ReadToEnd", False, 1)
            Dim strLanguage_Tips As String() = ReadFile(strLanguageFolders & CurrentLanguage & "\" & .Name & "_Tips.lng", .strLanguage_SKFactorAffectingCostDialog_Tips, "ReadToEnd", False, 1)
            On Error Resume Next
            .tltSKFactorAffectingCost.ToolTipTitle = Tip_LangString
            .lblInfo.Text = strLanguage(1)
            .lblLocalErrors.Text = strLanguage(2)
            .lblFactorArray.Text = strLanguage(3)
            .lblBlomTransformation.Text = strLanguage(4)
            .btnOK.Text = strLanguage(5)
            .btnCancel.Text = strLanguage(6)
            ' The confidence level caption is entry 14, far from the Blom entry 4. The tips file
            ' order, Blom then confidence, matches the Scott-Knott dialog.
            .lblConfidenceLevel.Text = strLanguage(14)
            .tltSKFactorAffectingCost.SetToolTip(.lblBlomTransformation, strLanguage_Tips(1)) 'Blom Transformation
            .tltSKFactorAffectingCost.SetToolTip(.cbBlomTransformation, strLanguage_Tips(1))
            .tltSKFactorAffectingCost.SetToolTip(.lblConfidenceLevel, strLanguage_Tips(2)) 'Confidence Level
            .tltSKFactorAffectingCost.SetToolTip(.txtConfidenceLevel, strLanguage_Tips(2))
        End With
    End Sub


End Module
