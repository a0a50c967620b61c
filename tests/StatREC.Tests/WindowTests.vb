Imports System.IO

''' <summary>
''' The tests open the program's windows as a user would and check captions, settings and R. Those
''' that change shared settings or files put them back when they end.
''' </summary>
Public Class WindowTests
    <Fact>
    Public Sub MainWindowStartsAsTrialAndOpensEachWindowInEnglishAndAWorkspaceWithR()
        Start()
        Using Ui As New Ui, Main As New frmMain
            ' The queued Yes answers the message box frmMain shows at start, which for a copy with
            ' no licence mentions the trial.
            Ui.Message(DialogResult.Yes)
            Main.Show()
            Ui.WaitForAnswers()
            Assert.True(Main.TRIAL)
            Assert.Contains("trial", Ui.Messages(0), StringComparison.OrdinalIgnoreCase)
            ' The ampersand that marks the button's access key is removed before comparing.
            Assert.Equal("Settings", Main.cmdSettings.Text.Replace("&", ""))
            Main.txtCommands.Text = "no such command"
            ' An unknown command opens no window, so the label can be checked right after the
            ' click without waiting.
            Main.cmdGo.PerformClick()
            Assert.True(Main.lblUnknownCmd.Visible)

            Dim Captions As New List(Of String)
            For Each Command As String In {"settings", "help", "about", "presentation", "welcome", "skins", "database", "suggest"}
                ' Dialog(Of Form) matches any modal window; the answer records its type and
                ' caption and then closes it. Waiting after each command keeps one answer in the
                ' queue at a time, so the captions come in command order.
                Ui.Dialog(Of Form)(Sub(f)
                                       Captions.Add(f.GetType.Name & ": " & f.Text)
                                       f.Close()
                                   End Sub)
                Main.txtCommands.Text = Command
                Main.cmdGo.PerformClick()
                Ui.WaitForAnswers()
            Next
            ' The presentation caption ends with a page counter, (1/6) on its first page. It is
            ' checked on its own and replaced before the list is compared.
            Assert.EndsWith("(1/6)", Captions(3))
            Captions(3) = "frmPresentation"
            Assert.Equal({"frmSettings: Settings", "frmHelp: Help", "frmAbout: About StatREC", "frmPresentation", "frmFirstTime: Welcome to StatREC",
                          "frmSkinCreator: Skin Creator", "frmDatabaseMaintenance: Database Maintenance", "frmSuggestionAndComplaint: Suggestion or Complaint"}, Captions)

            ' A known command hides the unknown-command label again.
            Assert.False(Main.lblUnknownCmd.Visible)
            Main.btnPermutation.PerformClick()
            ' Single fails unless exactly one workspace opened, and evaluating 1 + 1 shows that
            ' the R engine answers. The workspace is disposed with the Using block.
            Using ws As frmPermutation = Application.OpenForms.OfType(Of frmPermutation).Single
                Assert.True(ws.Visible)
                Assert.Equal(2.0, Rdo.Evaluate("1 + 1").AsNumeric.First)
            End Using
            Assert.Empty(Ui.Unexpected)
        End Using
    End Sub

    ''' <summary>
    ''' With no R where the program looks, the user is asked for R's folder and picks its bin folder;
    ''' the next start finds R from there without asking again.
    ''' </summary>
    <Fact>
    Public Sub RFolderPickedByHandIsFoundAgainAtTheNextStart()
        Start()
        ' The current engine and ProgramFiles are kept so Finally can put them back for the other
        ' tests.
        Dim Engine As RDotNet.REngine = Rdo, Programs As String = Environment.GetEnvironmentVariable("ProgramFiles")
        Try
            ' ProgramFiles now points at a fresh temporary folder holding only none.txt, and the
            ' R-core key is removed from the machine's registry, so R is not found where the
            ' program looks.
            Environment.SetEnvironmentVariable("ProgramFiles", Path.GetDirectoryName(DataFile("none.txt")))
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("Software\R-core", False)
            Using Ui As New Ui
                ' OK answers the message that asks for R's folder. The next modal window, of any
                ' type, is the folder picker, which is given the bin folder under the real
                ' ProgramFiles.
                Ui.Message(DialogResult.OK).Dialog(Of Form)(Sub(f) ChooseFolder(f, Path.Combine(Programs, "R", "R-4.2.2", "bin")))
                ' Setting Rdo to Nothing makes each initialization start from scratch. The second
                ' one must find R through the folder picked the first time, and Single on Messages
                ' shows it did not ask again.
                Rdo = Nothing
                Assert.True(RDotNet_Initialization())
                Rdo = Nothing
                Assert.True(RDotNet_Initialization())
                Assert.Equal(2.0, Rdo.Evaluate("1 + 1").AsNumeric.First)
                Assert.Single(Ui.Messages)
                Assert.Empty(Ui.Unexpected)
            End Using
        Finally
            ' Clearing and saving RDirectory keeps later runs from starting with the folder picked
            ' here.
            Rdo = Engine
            Environment.SetEnvironmentVariable("ProgramFiles", Programs)
            StatREC.My.MySettings.Default.RDirectory = ""
            StatREC.My.MySettings.Default.Save()
        End Try
    End Sub

    ''' <summary> Runs Job with the settings file and globals restored afterwards, since all tests share them. </summary>
    Private Shared Sub WithSettingsRestored(ByVal Job As Action)
        Start()
        ' Start comes first, so the settings file and the globals are loaded before they are kept.
        Dim Saved As String = File.ReadAllText(strSettingsFile), Significance As Double = SignificanceLvl
        Try
            Job()
        Finally
            ' The file is written back before LoadSettingsAndLanguage reloads the globals from it.
            ' SignificanceLvl is set last, so the kept value wins over the reloaded one.
            File.WriteAllText(strSettingsFile, Saved)
            LoadSettingsAndLanguage()
            SignificanceLvl = Significance
        End Try
    End Sub

    <Fact>
    Public Sub SettingsSignificanceLevelIsCheckedAndReadByANewWorkspace()
        WithSettingsRestored(
            Sub()
                Using Ui As New Ui, Main As New frmMain
                    Ui.Message(DialogResult.Yes)
                    Main.Show()
                    Ui.WaitForAnswers()
                    Ui.Messages.Clear()
                    ' 1.5 is outside the range 0 to 1 and is refused; 0.1 is saved. Each Apply
                    ' brings one message box, answered OK, and the dialog stays open for the next
                    ' answer.
                    For Each Value As String In {"1.5", "0.1"}
                        Ui.Dialog(Of frmSettings)(Sub(f)
                                                      f.rdbUserDefined.Checked = True
                                                      f.txtSignificanceLvl.Text = Value
                                                      f.cmdApply.PerformClick()
                                                  End Sub).Message(DialogResult.OK)
                    Next
                    Ui.Dialog(Of frmSettings)(Sub(f) f.cmdExit.PerformClick())
                    Main.cmdSettings.PerformClick()
                    Ui.WaitForAnswers()
                    Assert.Equal({"The significance level must be a number greater than 0 and less than 1.", "Settings saved. A workspace opened from now on uses them."}, Ui.Messages)
                    Assert.Empty(Ui.Unexpected)
                End Using
                ' The global is set to another value, so reading 0.1 after opening a workspace
                ' shows that the workspace read the saved settings.
                SignificanceLvl = 0.05
                Using ws As frmPermutation = OpenWorkspace()
                    Assert.Equal(0.1, SignificanceLvl)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub SkinColourMadeInTheSkinCreatorShowsOnTheFormsNextOpening()
        ' A random skin name keeps runs from meeting an old skin file. The colour is first checked
        ' to differ from About's back colour, so the last check proves a change.
        Dim SkinName As String = "Test" & Guid.NewGuid.ToString("N").Substring(0, 8), Colour As Color = Color.FromArgb(255, 10, 120, 30)
        WithSettingsRestored(
            Sub()
                Try
                    Using Ui As New Ui, Main As New frmMain
                        Ui.Message(DialogResult.Yes)
                        Main.Show()
                        Ui.WaitForAnswers()
                        Dim Before As Color
                        Ui.Dialog(Of frmAbout)(Sub(f)
                                                   Before = f.BackColor
                                                   f.Close()
                                               End Sub)
                        Main.mniAbout.PerformClick()
                        Ui.WaitForAnswers()
                        Assert.NotEqual(Colour.ToArgb, Before.ToArgb)

                        ' New Skin asks for the name in a TypeBox. Then About and its entry in the
                        ' control list are chosen, and the back-colour button opens a colour
                        ' dialog, which is answered by ChooseColour.
                        Ui.Dialog(Of frmSkinCreator)(Sub(f) f.btnNewSkin.PerformClick())
                        Ui.Dialog(Of dlgTypeBox)(Sub(f)
                                                     f.txtValue1.Text = SkinName
                                                     f.OK_Button.PerformClick()
                                                 End Sub)
                        Ui.Dialog(Of frmSkinCreator)(Sub(f)
                                                         f.cbForms.SelectedItem = GetType(frmAbout)
                                                         f.cbControls.SelectedItem = "frmAbout"
                                                         f.btnBackColour.PerformClick()
                                                     End Sub)
                        Ui.Dialog(Of Form)(Sub(f) ChooseColour(f, Colour))
                        ' Apply brings one message box. The skins command then opens the Skin
                        ' Creator that these answers act on.
                        Ui.Dialog(Of frmSkinCreator)(Sub(f) f.btnApply.PerformClick()).Message(DialogResult.OK)
                        Ui.Dialog(Of frmSkinCreator)(Sub(f) f.btnClose.PerformClick())
                        Main.txtCommands.Text = "skins"
                        Main.cmdGo.PerformClick()
                        Ui.WaitForAnswers()
                        ' The first message is the one frmMain shows at start, so Skip(1) leaves
                        ' only the message from Apply.
                        Assert.Equal({"The skin is now current. Forms use it the next time they open."}, Ui.Messages.Skip(1))

                        Dim After As Color
                        ' Reopening About must show the new back colour.
                        Ui.Dialog(Of frmAbout)(Sub(f)
                                                   After = f.BackColor
                                                   f.Close()
                                               End Sub)
                        Main.mniAbout.PerformClick()
                        Ui.WaitForAnswers()
                        Assert.Equal(Colour.ToArgb, After.ToArgb)
                        Assert.Empty(Ui.Unexpected)
                    End Using
                Finally
                    ' The skin file is deleted even if an assertion failed; WithSettingsRestored
                    ' puts the settings back.
                    File.Delete(strSkinFolder & SkinName & SkinExtension)
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub TypeBoxTakesAValueInRangeAsksAgainOutsideAndCancelKeepsTheValue()
        ' The data file holds one column, Actual, with three values.
        Using Ui As New Ui, ws As frmPermutation = OpenWorkspace(DataFile("data.RecC", "Actual", "10", "20", "30"))
            Dim Typed As New List(Of String)
            ' Focusing the confidence level box opens a TypeBox. The queued texts are tried in
            ' order, and 0.9 is the one taken.
            Ui.Dialog(Of frmBootstrapDialog)(Sub(f) f.txtConfidenceLevel.Focus())
            For Each Value As String In {"5", "0.9"}
                Ui.Dialog(Of dlgTypeBox)(Sub(f)
                                             f.txtValue1.Text = Value
                                             f.OK_Button.PerformClick()
                                         End Sub)
                ' 5 is refused and asked again.
                If Value = "5" Then Ui.Message(DialogResult.OK)
            Next
            Ui.Dialog(Of frmBootstrapDialog)(Sub(f)
                                                 Typed.Add(f.txtConfidenceLevel.Text)
                                                 ' Moving focus away and back opens the TypeBox a
                                                 ' second time. There Cancel must leave 0.9 in place,
                                                 ' even though 0.5 was typed.
                                                 f.lsbFromVariables.Focus()
                                                 f.txtConfidenceLevel.Focus()
                                             End Sub)
            Ui.Dialog(Of dlgTypeBox)(Sub(f)
                                         f.txtValue1.Text = "0.5"
                                         f.Cancel_Button.PerformClick()
                                     End Sub)
            Ui.Dialog(Of frmBootstrapDialog)(Sub(f)
                                                 Typed.Add(f.txtConfidenceLevel.Text)
                                                 f.Close()
                                             End Sub)
            ' The menu opens the bootstrap dialog that every queued answer acts on.
            ws.mniBootstrapConfidenceIntervals.PerformClick()
            Ui.WaitForAnswers()
            Assert.Equal({"0.9", "0.9"}, Typed)
            ' Only the refusal of 5 shows a message; Cancel shows none.
            Assert.Equal({"The value must be between 0.1 and 0.99"}, Ui.Messages)
            Assert.Empty(Ui.Unexpected)
        End Using
    End Sub
End Class
