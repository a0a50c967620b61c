''' <summary> Tells the user that a crash report was written, and can send it by e-mail. </summary>
Public Class frmCrashLog
    Public strLanguage_CrashLog() As String
    ''' <summary>
    ''' Kept from the constructor so that Load can show the message and the path, and the send
    ''' button can mail the report and attach the file.
    ''' </summary>
    Private CrashFile, Report, ErrorMessage As String

    Public Sub New(ByVal CrashFile As String, ByVal Report As String, ByVal ErrorMessage As String)
        InitializeComponent()
        Me.CrashFile = CrashFile
        Me.Report = Report
        Me.ErrorMessage = ErrorMessage
    End Sub

    Private Sub frmCrashLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CrashLog_Language(Me)
        frmSkin(Me, True, Nothing)
        ' The language routine has already set lblInfo to its caption, so the error message and
        ' then the crash file's path are appended after it, each set apart by a blank line.
        lblInfo.Text &= vbCrLf & vbCrLf & ErrorMessage & vbCrLf & vbCrLf & strModLanguage(58) & CrashFile
    End Sub

    Private Sub btnSendCrashLog_Click(sender As Object, e As EventArgs) Handles btnSendCrashLog.Click
        ' Each mail setting is stored ciphered and is deciphered at MailSettingsCipherLevel just
        ' before sending. The crash file is passed in a one-element array. Only a successful send
        ' closes the form, so after a failure the user can press the button again.
        If SendEmail(Report, False, DecypherToText(My.Settings.mFrom, MailSettingsCipherLevel), DecypherToText(My.Settings.mPW, MailSettingsCipherLevel),
                     DecypherToText(My.Settings.mTo, MailSettingsCipherLevel), DecypherToText(My.Settings.mClientHost, MailSettingsCipherLevel),
                     {CrashFile}, "Crash: ", My.Settings.mSSL, False, My.Settings.mPort) Then
            MsgBox(strLanguage_CrashLog(5), MsgBoxStyle.Information)
            Close()
        Else
            MsgBox(strLanguage_CrashLog(6), MsgBoxStyle.Exclamation)
        End If
    End Sub
End Class
