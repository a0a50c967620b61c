''' <summary>
''' The welcome page: wbWelcome shows the language's frmFirstTime_txtInfo.html, whose address
''' FirstTime_Language sets (a navigation error is skipped there). Next closes the window.
''' </summary>
Public Class frmFirstTime
    Private Sub frmFirstTime_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        modChangeLanguage.FirstTime_Language(Me)
        modSkin.frmSkin(Me, True, Nothing)
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        Me.Close()
    End Sub
End Class
