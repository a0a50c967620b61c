''' <summary>
''' Sends a suggestion or complaint by e-mail: a type, a category of that type, the sender's name
''' and e-mail address and the message. The mail settings are the program's (My.Settings).
''' </summary>
Public Class frmSuggestionAndComplaint
    Private Sub frmSuggestionAndComplaint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        modChangeLanguage.SuggestionAndComplaint_Language(Me)
        modSkin.frmSkin(Me, True, Nothing)
    End Sub

    ''' <summary> Type 1 offers the suggestion categories, type 2 the complaint categories; item 0 is the placeholder. </summary>
    Private Sub cbType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbType.SelectedIndexChanged
        Select Case cbType.SelectedIndex
            Case 1
                cbCategory.DataSource = lstSuggestionCategories
            Case 2
                cbCategory.DataSource = lstComplaintCategories
            Case Else
                cbCategory.DataSource = Nothing
        End Select
        cbCategory.Enabled = cbType.SelectedIndex > 0
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        If txtName.Text.Trim = "" OrElse txtMessage.Text.Trim = "" OrElse txtEmail.Text.Contains(" ") OrElse Not txtEmail.Text.Trim Like "?*@?*.?*" Then
            MsgBox(strLanguage_SuggestionAndComplaint(24), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim strBody As String = lblType.Text & " " & cbType.Text & vbCrLf & lblCategory.Text & " " & cbCategory.Text & vbCrLf &
            lblName.Text & " " & txtName.Text.Trim & vbCrLf & lblEmail.Text & " " & txtEmail.Text.Trim & vbCrLf & vbCrLf & txtMessage.Text
        Me.Cursor = Cursors.WaitCursor
        Dim isEmailSent As Boolean = SendEmail(strBody, False, DecypherToText(My.Settings.mFrom, MailSettingsCipherLevel), DecypherToText(My.Settings.mPW, MailSettingsCipherLevel), DecypherToText(My.Settings.mTo, MailSettingsCipherLevel), DecypherToText(My.Settings.mClientHost, MailSettingsCipherLevel), New String() {}, cbType.Text & ": ", My.Settings.mSSL, False, My.Settings.mPort)
        Me.Cursor = Cursors.Default

        If isEmailSent Then
            MsgBox(strLanguage_SuggestionAndComplaint(22), MsgBoxStyle.Information)
            Me.Close()
        Else
            MsgBox(strLanguage_SuggestionAndComplaint(23), MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
