''' <summary>
''' The dialog of TypeBox: one text, one number or two numbers. OK checks the numbers and keeps the
''' dialog open until they are numbers within the limits (-1, -1: no limits).
''' </summary>
Public Class dlgTypeBox
    Public strLanguage_Typebox() As String
    Private Kind As Integer
    Private MinValue, MaxValue As Decimal
    Public Value1, Value2 As Decimal

    ''' <param name="Kind">0 one text, 1 one number, 2 two numbers</param>
    Public Sub New(ByVal Prompt As String, ByVal Title As String, ByVal Kind As Integer, ByVal MinValue As Decimal, ByVal MaxValue As Decimal)
        InitializeComponent()
        lblPrompt.Text = Prompt
        Text = If(Title = "", My.Application.Info.Title, Title)
        Me.Kind = Kind
        Me.MinValue = MinValue
        Me.MaxValue = MaxValue
        txtValue2.Visible = (Kind = 2)
        If Kind <> 2 Then txtValue1.Width = txtValue2.Right - txtValue1.Left
    End Sub

    Private ReadOnly Property HasLimits As Boolean
        Get
            Return Not (MinValue = -1D AndAlso MaxValue = -1D)
        End Get
    End Property

    ''' <summary> Shows a starting value, unless it lies outside the limits. </summary>
    Public Sub ShowValue(ByVal Box As TextBox, ByVal Value As Decimal)
        If Not HasLimits OrElse (Value >= MinValue AndAlso Value <= MaxValue) Then Box.Text = Value.ToString
    End Sub

    Private Sub dlgTypeBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Typebox_Language(Me)
        frmSkin(Me, True, Nothing)
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        If Kind > 0 AndAlso Not (CheckValue(txtValue1, Value1) AndAlso (Kind = 1 OrElse CheckValue(txtValue2, Value2))) Then Exit Sub
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary> True when the box holds a number within the limits; otherwise says why and selects the box. </summary>
    Private Function CheckValue(ByVal Box As TextBox, ByRef Value As Decimal) As Boolean
        If Not Decimal.TryParse(Box.Text, Value) Then
            MsgBox(strLanguage_Typebox(3), MsgBoxStyle.Exclamation)
        ElseIf HasLimits AndAlso (Value < MinValue OrElse Value > MaxValue) Then
            MsgBox(strLanguage_Typebox(1) & MinValue & strLanguage_Typebox(2) & MaxValue, MsgBoxStyle.Exclamation)
        Else
            Return True
        End If
        Box.SelectAll()
        Box.Focus()
        Return False
    End Function
End Class
