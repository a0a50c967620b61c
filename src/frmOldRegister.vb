' Registers the program from an account name and code: the code is checked by Engine2Validator,
' and on success it writes a license file and a date file, sets the global user fields, and
' unlocks the main form. On load, the form applies its language text and skin. Messages come from
' numbered lines of txtLanguage.
Imports System.IO
Public Class frmOldRegister
    Dim TextRead As TextReader
    Dim TextWrite As TextWriter
    ''' <summary>
    ''' Holds exactly two lines (indices 0 and 1), one per license entry.
    ''' </summary>
    Dim FileContent(1) As String
    Dim LanguageSuccess As Boolean = False

    Private Sub frmRegister_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'language
        Call OldRegister_Language(Me)

        'form skin
        Call frmSkin(Me, True, Nothing)
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        Dim strName As String
        Dim strRegCode As String
        Dim strErrorCode As String
        Dim strTemp As String
        Dim strTime As String
        Dim blnSent As Boolean

        ' Locks the form during the check. Every failing branch unlocks it again, and success
        ' unlocks it before closing.
        Me.Enabled = False

        If txtAccName.Text = "" Then
            MsgBox(txtLanguage.Lines(5))
            Me.Enabled = True
        ElseIf txtRegCode.Text = "" Then
            MsgBox(txtLanguage.Lines(6))
            Me.Enabled = True
        ElseIf txtAccName.Text.Length < 6 Then
            MessageBox.Show(txtLanguage.Lines(9))
            Me.Enabled = True
        Else
            strName = txtAccName.Text
            strRegCode = txtRegCode.Text
            strErrorCode = ""

            If Engine2Validator(strName, strRegCode, strErrorCode) Then
                'Writing to security file
                FileContent(0) = "005" & "LisensedTo=" & txtAccName.Text
                FileContent(1) = "006" & "SerialNumber=" & txtRegCode.Text
                txtLicenceFile.Lines = FileContent
                ' CreateDirectory does nothing if the folder already exists.
                Directory.CreateDirectory(strLicensePath) 'Ensuring folder exists
                WriteText(strLicenseFile, txtLicenceFile.Text, System.Text.Encoding.UTF8, "Write", False, 1, False, 1)

                strTemp = strSecurityTimeFile
                ' Writes the date without zero padding, so day 5 of month 3 gives "5.3." followed
                ' by the year.
                strTime = Today.Day & "." & Today.Month & "." & Today.Year
                WriteText(strTemp, strTime, System.Text.Encoding.UTF8, "Write", False, 1, False, 1)

                UserName = txtAccName.Text
                SerialNumber = txtRegCode.Text
                frmMain.mniRegistrationMenu.Visible = False
                frmMain.TRIAL = False

                blnSent = False
                Call SendRegistrationEmail("", "null", "null", blnSent)

                TopMost = False
                MsgBox(txtLanguage.Lines(7))
                frmMain.Enabled = True
                Me.Enabled = True
                Me.Close()
            Else
                MsgBox(txtLanguage.Lines(8))
                ' Only the code is cleared, so the name stays for a retry.
                txtRegCode.Text = ""
                Me.Enabled = True
            End If
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Call CloseForm(Me, txtLanguage.Lines(11), False, Nothing, Nothing, Nothing, Nothing)
    End Sub

End Class
