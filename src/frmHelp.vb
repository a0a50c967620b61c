''' <summary>
''' Lists the commands of the main window's command box and what each does: entries 5 on of
''' frmHelp.lng, one line per command.
''' </summary>
Public Class frmHelp
    Private Sub frmHelp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        modChangeLanguage.Help_Language(Me)
        modSkin.frmSkin(Me, True, Nothing)
        txtCommands.Lines = strLanguage_Help.Skip(5).Where(Function(s) s.Trim <> "").ToArray
        txtCommands.Select(0, 0)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
