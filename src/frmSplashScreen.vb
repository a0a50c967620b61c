''' <summary> The splash window shown while the main window loads: the program's name and version. </summary>
Public NotInheritable Class frmSplashScreen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills whatever space the bottom-docked version label leaves.
    ''' </summary>
    Private ReadOnly lblTitle As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Font = New Font(SystemFonts.DefaultFont.FontFamily, 20, FontStyle.Bold)}
    Private ReadOnly lblVersion As New Label With {.Dock = DockStyle.Bottom, .Height = 30, .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New()
        ' The Name matches the type name, which is the form key that the skin creator stores.
        Name = "frmSplashScreen"
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(400, 200)
        ShowInTaskbar = False
        ' The title is added first, so the bottom label docks before it and the fill takes only
        ' the space above.
        Controls.Add(lblTitle)
        Controls.Add(lblVersion)
    End Sub

    Private Sub frmSplashScreen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblTitle.Text = My.Application.Info.Title
        lblVersion.Text = My.Application.Info.Version.ToString
        ' The skin is applied after the texts are set.
        frmSkin(Me, True, Nothing)
    End Sub
End Class
