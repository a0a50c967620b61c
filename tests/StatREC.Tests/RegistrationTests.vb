Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Both tests drive frmMain through the Ui, with the settings loaded once by Start, and both work
''' on the licence file and registry key that other tests share.
''' </summary>
Public Class RegistrationTests
    <Fact>
    Public Sub RegisterChecksTheDetailsAndRefusesAMadeUpCode()
        Start()
        Using Ui As New Ui, Main As New frmMain
            ' Yes answers the message box frmMain shows while it opens. Clearing Messages
            ' afterwards leaves only the registration messages to be indexed.
            Ui.Message(DialogResult.Yes)
            Main.Show()
            Ui.WaitForAnswers()
            Ui.Messages.Clear()
            ' The first step fills every field with three faults: an empty account name, an e-mail
            ' without @, and a five-digit landline with no mobile. Each later step mends one
            ' fault, so the four presses of Register give the three refusals in that order and
            ' then the check of the code.
            Dim Steps As New List(Of Action(Of frmRegister)) From {
                Sub(f)
                    f.txtAccName.Text = ""
                    f.txtRegCode.Text = "ABCD-1234-5678-9ABC"
                    f.txtEmail.Text = "tester.example.org"
                    f.txtCountry.Text = "Greece"
                    f.txtCity.Text = "Athens"
                    f.txtStreetAddress.Text = "Main Street 1"
                    f.txtZipCode.Text = "10558"
                    f.txtLandline.Text = "12345"
                    f.txtMobile.Text = ""
                End Sub,
                Sub(f) f.txtAccName.Text = "Tester Account",
                Sub(f) f.txtEmail.Text = "tester@example.org",
                Sub(f) f.txtLandline.Text = "2101234567"}
            For Each [Step] As Action(Of frmRegister) In Steps
                ' The dialog stays open after each refused press, so the next queued answer finds
                ' the same window.
                Ui.Dialog(Of frmRegister)(Sub(f)
                                              [Step](f)
                                              f.btnRegister.PerformClick()
                                          End Sub).Message(DialogResult.OK)
            Next
            ' Cancel brings up one more message box, which takes the last queued answer, Yes.
            Ui.Dialog(Of frmRegister)(Sub(f) f.btnCancel.PerformClick()).Message(DialogResult.Yes)
            ' The menu click opens the window that all the queued answers act on.
            Main.mniRegister.PerformClick()
            Ui.WaitForAnswers()

            Assert.Equal({"Please type an account name. It cannot be a number.", "The e-mail address is not valid.",
                          "Please type a landline or a mobile number of at least 10 digits."}, Ui.Messages.Take(3))
            ' The code is refused (no registration engine accepts it) and the copy stays a trial.
            Assert.Contains(Ui.Messages(3), {"The registration code is not valid for this account name." & vbCrLf & "Please check the account name and the code, and try again.",
                                             "Internal error: the registration method is not known. The registration cannot continue."})
            ' A refused code leaves TRIAL set and writes no licence file.
            Assert.True(Main.TRIAL)
            Assert.False(File.Exists(strLicenseFile))
            Assert.Empty(Ui.Unexpected)
        End Using
        ' The registration window is the program's default instance; a later opening makes a new one.
        StatREC.My.MyProject.Forms.frmRegister.Dispose()
    End Sub

    <Fact>
    Public Sub LicenceFileReadsBackAndRevokeLeavesATrialThatStarts()
        Start()
        Try
            Using Ui As New Ui, Main As New frmMain
                Ui.Message(DialogResult.Yes)
                Main.Show()
                Ui.WaitForAnswers()
                ' The globals are set by hand and written to both the registry and the licence
                ' file. They are then cleared, so LoadUsernamePass must read them back.
                UserName = "Round Trip"
                Licensee = UserName
                SerialNumber = "RT-0001"
                WriteUserInfoToRegistryAndToHDD()
                Assert.True(File.Exists(strLicenseFile), "No licence file at " & strLicenseFile & "; " & String.Join(" | ", Ui.Unexpected))
                UserName = ""
                SerialNumber = ""
                LoadUsernamePass(Main)
                Assert.Equal("Round Trip", UserName)
                Assert.Equal("RT-0001", SerialNumber)
                Assert.False(Main.TRIAL)

                ' The registration menu is hidden once licensed; the command box still revokes.
                Ui.Message(DialogResult.Yes).Message(DialogResult.OK)
                ' The two message boxes of revoke take the queued Yes and OK. Afterwards the
                ' licence file and the program's registry key must both be gone.
                Main.txtCommands.Text = "revoke"
                Main.cmdGo.PerformClick()
                Ui.WaitForAnswers()
                Assert.True(Main.TRIAL)
                Assert.False(File.Exists(strLicenseFile))
                Assert.Null(Registry.CurrentUser.OpenSubKey(strProgramRegistrySubKey))
                Assert.Empty(Ui.Unexpected)
            End Using

            ' A new frmMain after revoking starts as a trial and shows exactly one message at
            ' start, which mentions the trial.
            Using Ui As New Ui, Main As New frmMain
                Ui.Message(DialogResult.Yes)
                Main.Show()
                Ui.WaitForAnswers()
                Assert.True(Main.TRIAL)
                Assert.Contains("trial", Ui.Messages.Single, StringComparison.OrdinalIgnoreCase)
                Assert.Empty(Ui.Unexpected)
            End Using
        Finally
            ' Other tests expect a trial copy.
            Registry.CurrentUser.DeleteSubKey(strProgramRegistrySubKey, False)
            ' The key and the file are removed even when an assertion failed. With False,
            ' DeleteSubKey does not throw when revoke already removed the key.
            If File.Exists(strLicenseFile) Then File.Delete(strLicenseFile)
        End Try
    End Sub
End Class
