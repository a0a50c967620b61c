''' <summary>
''' A small window without buttons, shown while a slow step runs (for example a workspace starting
''' R). The caller shows it, runs the step and closes it.
''' </summary>
Public Class frmPleaseWait
    Private Sub frmPleaseWait_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        modChangeLanguage.PleaseWait_Language(Me)
        modSkin.frmSkin(Me, True, Nothing)
    End Sub
End Class
