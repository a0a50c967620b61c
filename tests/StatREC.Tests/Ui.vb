Imports System.Reflection

''' <summary>
''' Drives the program's windows from a test: answers, in order, the dialogs and message boxes that
''' a job opens, records the message texts, and pumps the message loop while a job works in the
''' background. A modal window that no answer expects is closed after a while and reported, so a
''' test never hangs on it.
''' </summary>
Public NotInheritable Class Ui
    Implements IDisposable

    Private ReadOnly Answers As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private WithEvents Ticker As New Timer With {.Interval = 50}
    Private Pending As Boolean
    Private UnexpectedSince As Date = Date.MaxValue
    ''' <summary> The texts of the message boxes answered, in order. </summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary> Windows that opened without an answer waiting for them. </summary>
    Public ReadOnly Unexpected As New List(Of String)

    Public Sub New()
        Ticker.Start()
    End Sub

    ''' <summary> Answers the next message box with Result. </summary>
    Public Function Message(ByVal Result As DialogResult) As Ui
        Enqueue(Function(f) f.GetType.Name = "MessageBoxForm", Sub(f)
                                                                 Messages.Add(MessageText(f))
                                                                 f.DialogResult = Result
                                                             End Sub)
        Return Me
    End Function

    ''' <summary> Runs Action on the next modal window of type T. </summary>
    Public Function Dialog(Of T As Form)(ByVal Action As Action(Of T)) As Ui
        Enqueue(Function(f) TypeOf f Is T, Sub(f) Action(DirectCast(f, T)))
        Return Me
    End Function

    Private Sub Enqueue(ByVal Match As Func(Of Form, Boolean), ByVal Action As Action(Of Form))
        Answers.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Match, Action))
    End Sub

    Public Shared Function MessageText(ByVal f As Form) As String
        Dim Field As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return If(Field Is Nothing, f.Text, CStr(Field.GetValue(f)))
    End Function

    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        If Pending Then Exit Sub
        Dim Top As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If Top Is Nothing Then
            UnexpectedSince = Date.MaxValue
        ElseIf Answers.Count > 0 AndAlso Answers.Peek.Key(Top) Then
            Dim Answer As Action(Of Form) = Answers.Dequeue.Value
            Pending = True
            ' The answer runs after this tick returns, so a window that it opens in turn is
            ' answered by a later tick.
            Top.BeginInvoke(Sub()
                                Pending = False
                                Answer(Top)
                            End Sub)
        ElseIf UnexpectedSince = Date.MaxValue Then
            UnexpectedSince = Now
        ElseIf (Now - UnexpectedSince).TotalSeconds > 20 Then
            Unexpected.Add(Top.GetType.Name & ": " & If(Top.GetType.Name = "MessageBoxForm", MessageText(Top), Top.Text))
            UnexpectedSince = Date.MaxValue
            Top.DialogResult = DialogResult.Cancel
            Top.Close()
        End If
    End Sub

    ''' <summary> Pumps the message loop until Condition holds; fails after Seconds. </summary>
    Public Sub WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 180)
        Dim Limit As Date = Now.AddSeconds(Seconds)
        While Not Condition()
            If Now > Limit Then Throw New TimeoutException("Condition not met; unexpected windows: " & String.Join(" | ", Unexpected))
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary> Pumps until every answer was used. </summary>
    Public Sub WaitForAnswers(Optional ByVal Seconds As Integer = 60)
        WaitFor(Function() Answers.Count = 0 AndAlso Not Pending, Seconds)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Stop()
        Ticker.Dispose()
    End Sub
End Class
