Imports System.IO

''' <summary>
''' Skins: a skin is a file in the skin folder whose lines are "Form&lt;Tab&gt;Control&lt;Tab&gt;Item&lt;Tab&gt;Value".
''' Items are ForeColour and BackColour (ARGB numbers) and Image, BigImage, CtrlImage and
''' SplashScreenImage (image files). The current skin is settings entry 2; with none the forms
''' keep their designer look.
''' </summary>
Module modSkin
    Public Const SkinExtension As String = ".skn"

    ''' <summary> The lines of a skin file as fields; lines with fewer than four fields are skipped. </summary>
    Public Function ReadSkin(ByVal SkinName As String) As List(Of String())
        Dim SkinFile As String = strSkinFolder & SkinName & SkinExtension
        If SkinName = "" OrElse Not File.Exists(SkinFile) Then Return New List(Of String())
        Return File.ReadAllLines(SkinFile).Select(Function(l) l.Split(ControlChars.Tab)).Where(Function(f) f.Length >= 4).ToList
    End Function

    Public Sub WriteSkin(ByVal SkinName As String, ByVal Entries As List(Of String()))
        Directory.CreateDirectory(strSkinFolder)
        File.WriteAllLines(strSkinFolder & SkinName & SkinExtension, Entries.Select(Function(f) String.Join(ControlChars.Tab, f)))
    End Sub

    ''' <summary> The control an entry names: the form itself for an empty name or the form's name. </summary>
    Private Function SkinTarget(ByVal frm As Form, ByVal ControlName As String) As Control
        If ControlName = "" OrElse ControlName = frm.Name Then Return frm
        Return frm.Controls.Find(ControlName, True).FirstOrDefault
    End Function

    ''' <summary> Applies the current skin's colours and images to the form and its controls. </summary>
    Public Sub frmSkin(ByVal frm As Form, ByVal isLoading As Boolean, ByVal Exclude As Control)
        For Each Entry As String() In ReadSkin(GetSetting(2)).Where(Function(f) f(0) = frm.Name)
            Dim Target As Control = SkinTarget(frm, Entry(1))
            If Target Is Nothing OrElse Target Is Exclude Then Continue For
            Select Case Entry(2)
                Case "ForeColour"
                    Target.ForeColor = Color.FromArgb(CInt(Entry(3)))
                Case "BackColour"
                    Target.BackColor = Color.FromArgb(CInt(Entry(3)))
                Case Else
                    If File.Exists(Entry(3)) Then
                        Target.BackgroundImage = Image.FromFile(Entry(3))
                        Target.BackgroundImageLayout = If(Entry(2) = "Image", ImageLayout.Tile, ImageLayout.Stretch)
                    End If
            End Select
        Next
    End Sub

    ''' <summary> Takes the current skin's colours and images off the form again. </summary>
    Public Sub frmUnSkin(ByVal frm As Form)
        For Each Entry As String() In ReadSkin(GetSetting(2)).Where(Function(f) f(0) = frm.Name)
            Dim Target As Control = SkinTarget(frm, Entry(1))
            If Target Is Nothing Then Continue For
            Select Case Entry(2)
                Case "ForeColour"
                    Target.ForeColor = Color.Empty
                Case "BackColour"
                    Target.BackColor = Color.Empty
                Case Else
                    Target.BackgroundImage = Nothing
            End Select
        Next
    End Sub
End Module
