Public Class StartTests
    <Fact>
    Public Sub MainWindowStartsAsTrialWithEnglishCaptionsAndItsCommandBox()
        Start()
        Using Ui As New Ui, Main As New frmMain
            Ui.Message(DialogResult.Yes)
            Main.Show()
            Ui.WaitForAnswers()
            Assert.True(Main.TRIAL)
            Assert.Contains("trial", Ui.Messages(0), StringComparison.OrdinalIgnoreCase)
            Assert.Equal("Settings", Main.cmdSettings.Text.Replace("&", ""))
            Assert.NotEqual("", Main.btnPermutation.Text)

            Main.txtCommands.Text = "no such command"
            Main.cmdGo.PerformClick()
            Assert.True(Main.lblUnknownCmd.Visible)

            Ui.Dialog(Of frmHelp)(Sub(f) f.Close())
            Main.txtCommands.Text = "help"
            Main.cmdGo.PerformClick()
            Ui.WaitForAnswers()
            Assert.False(Main.lblUnknownCmd.Visible)
            Assert.Empty(Ui.Unexpected)
        End Using
    End Sub
End Class
