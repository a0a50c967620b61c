''' <summary>
''' Shows the program's information beside the labels, the user and the licence state, and the
''' credits that About_Language reads into txtCredits.
''' </summary>
Public Class frmAbout
    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        modChangeLanguage.About_Language(Me)
        modSkin.frmSkin(Me, True, Nothing)

        ' The language routine sets each label to its caption; the value follows it.
        With My.Application.Info
            lblAssemblyName.Text &= .AssemblyName
            lblCompanyName.Text &= .CompanyName
            lblCopyright.Text &= .Copyright
            lblDirectoryPath.Text &= .DirectoryPath
            lblProductName.Text &= .ProductName
            lblTitle.Text &= .Title
            lblVersion.Text &= .Version.ToString
            lblWorkingSet.Text &= Format(Process.GetCurrentProcess.WorkingSet64 / 1048576, "0.0") & " MB"
            lblTrademark.Text &= .Trademark
        End With
        Using sha As New Security.Cryptography.SHA1Managed
            lblHash.Text &= BitConverter.ToString(sha.ComputeHash(IO.File.ReadAllBytes(Reflection.Assembly.GetExecutingAssembly.Location))).Replace("-", "")
        End Using
        lblUser.Text &= UserName
        lblLicense.Text &= If(MainForm IsNot Nothing AndAlso Not MainForm.TRIAL, strLanguage_About(24), strLanguage_About(23)) & If(Licensee <> "", " (" & Licensee & ")", "")
        txtCredits.Select(0, 0)
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
