''' <summary>
''' Shows the slides of the language's Presentation folder (strPresentation, set by
''' Presentation_Language): the files Slide1.txt, Slide2.txt, ... in order, one at a time.
''' </summary>
Public Class frmPresentation
    ''' <summary> The window caption; the slide number is shown after it as " (i/n)". </summary>
    Public MeText As String = My.Application.Info.Title
    Private Slides() As String = {}
    Private SlideIndex As Integer = 0

    Private Sub frmPresentation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        modChangeLanguage.Presentation_Language(Me)
        modSkin.frmSkin(Me, True, Nothing)
        ' Shorter names first, so Slide10 comes after Slide9.
        If IO.Directory.Exists(strPresentation) Then Slides = IO.Directory.GetFiles(strPresentation, "Slide*.txt").OrderBy(Function(f) f.Length).ThenBy(Function(f) f).ToArray
        If Slides.Length = 0 Then MsgBox(strLanguage_Presentation(3) & strPresentation, MsgBoxStyle.Exclamation)
        ShowSlide()
    End Sub

    Private Sub ShowSlide()
        btnPrevious.Enabled = SlideIndex > 0
        btnNext.Enabled = SlideIndex < Slides.Length - 1
        If Slides.Length = 0 Then Exit Sub
        txtSlide.Text = IO.File.ReadAllText(Slides(SlideIndex)).Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
        txtSlide.Select(0, 0)
        Me.Text = MeText & " (" & (SlideIndex + 1) & "/" & Slides.Length & ")"
    End Sub

    Private Sub btnPrevious_Click(sender As Object, e As EventArgs) Handles btnPrevious.Click
        SlideIndex -= 1
        ShowSlide()
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        SlideIndex += 1
        ShowSlide()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
