' Moves UI updates from the permutation background work onto the form's UI thread, and decides
' what happens when the form is closed mid-run. Each setter tests InvokeRequired; off the UI
' thread it wraps itself in its matching delegate and calls Me.Invoke, which runs the same method
' again on the UI thread, where the else branch touches the control. Invoke is synchronous, so the
' calling thread waits until the control is updated. The two progress setters also copy progress
' onto the Windows taskbar button where the platform supports it. The Closing handler either
' closes at once, asks for confirmation, or requests cancellation of bwPermutation and keeps the
' form open.
Imports Microsoft.WindowsAPICodePack.Taskbar

Partial Public Class frmPermutation
    Inherits System.Windows.Forms.Form

#Region "Cross-Thread Invoker Delegates"
    ''' <summary>
    ''' Each delegate has the same signature as the setter it wraps, so Invoke can pass the single
    ''' argument through an Object array and call the setter back.
    ''' </summary>
    Private Delegate Sub SetWorkspaceTextCallback(ByVal Value As String)
    Private Delegate Sub SetOutputTextCallback(ByVal Value As String)
    Private Delegate Sub SetlblPBPermutationStatusCallback(ByVal Value As Boolean)
    Private Delegate Sub SetpbPermutationStatusCallback(ByVal Value As Boolean)
    Private Delegate Sub SetlblPBPermuationTextStatusCallback(ByVal Value As Boolean)
    Private Delegate Sub SetlblPBOverallTextStatusCallback(ByVal Value As Boolean)
    Private Delegate Sub SetlblPBOverallStatusCallback(ByVal Value As Boolean)
    Private Delegate Sub SetpbOverallStatusCallback(ByVal Value As Boolean)
    Private Delegate Sub SetmniAOCRECCurveStatusCallback(ByVal Value As Boolean)
    Private Delegate Sub SetmniRecCurveStatusCallback(ByVal Value As Boolean)
    Private Delegate Sub SetmniRecReplicatesStatusCallback(ByVal Value As Boolean)
    Private Delegate Sub SetPBPermutationValueCallback(ByVal Value As Integer)
    Private Delegate Sub SetPBOverallValueCallback(ByVal Value As Integer)

    ''' <summary>
    ''' On the re-entrant call made through Invoke, InvokeRequired is False, so the recursion stops
    ''' after one level.
    ''' </summary>
    Private Sub SetWorkspaceText(ByVal Value As String)
        If rtbWorkspace.InvokeRequired Then
            Dim d As New SetWorkspaceTextCallback(AddressOf SetWorkspaceText)
            Me.Invoke(d, New Object() {Value})
        Else
            rtbWorkspace.Text = Value
        End If
    End Sub

    Private Sub SetOutputText(ByVal Value As String)
        If rtbOutput.InvokeRequired Then
            Dim d As New SetOutputTextCallback(AddressOf SetOutputText)
            Me.Invoke(d, New Object() {Value})
        Else
            rtbOutput.Text = Value
        End If
    End Sub

    Private Sub SetlblPBPermutationStatus(ByVal Value As Boolean)
        If lblPBPermutation.InvokeRequired Then
            Dim d As New SetlblPBPermutationStatusCallback(AddressOf SetlblPBPermutationStatus)
            Me.Invoke(d, New Object() {Value})
        Else
            lblPBPermutation.Visible = Value
        End If
    End Sub

    Private Sub SetpbPermutationStatus(ByVal Value As Boolean)
        If pbPermutation.InvokeRequired Then
            Dim d As New SetpbPermutationStatusCallback(AddressOf SetpbPermutationStatus)
            Me.Invoke(d, New Object() {Value})
        Else
            pbPermutation.Visible = Value
        End If
    End Sub

    Private Sub SetlblPBPermuationTextStatus(ByVal Value As Boolean)
        If lblPBPermuationText.InvokeRequired Then
            Dim d As New SetlblPBPermuationTextStatusCallback(AddressOf SetlblPBPermuationTextStatus)
            Me.Invoke(d, New Object() {Value})
        Else
            lblPBPermuationText.Visible = Value
        End If
    End Sub

    Private Sub SetlblPBOverallTextStatus(ByVal Value As Boolean)
        If lblPBOverallText.InvokeRequired Then
            Dim d As New SetlblPBOverallTextStatusCallback(AddressOf SetlblPBOverallTextStatus)
            Me.Invoke(d, New Object() {Value})
        Else
            lblPBOverallText.Visible = Value
        End If
    End Sub

    Private Sub SetlblPBOverallStatus(ByVal Value As Boolean)
        If lblPBOverall.InvokeRequired Then
            Dim d As New SetlblPBOverallStatusCallback(AddressOf SetlblPBOverallStatus)
            Me.Invoke(d, New Object() {Value})
        Else
            lblPBOverall.Visible = Value
        End If
    End Sub

    Private Sub SetpbOverallStatus(ByVal Value As Boolean)
        If pbOverall.InvokeRequired Then
            Dim d As New SetpbOverallStatusCallback(AddressOf SetpbOverallStatus)
            Me.Invoke(d, New Object() {Value})
        Else
            pbOverall.Visible = Value
        End If
    End Sub

    ''' <summary>
    ''' The thread check is made on rtbWorkspace rather than on mniAOCRECCurve; any control created
    ''' on the form's thread gives the same answer.
    ''' </summary>
    Private Sub SetmniAOCRECCurveStatus(ByVal Value As Boolean)
        If rtbWorkspace.InvokeRequired Then
            Dim d As New SetmniAOCRECCurveStatusCallback(AddressOf SetmniAOCRECCurveStatus)
            Me.Invoke(d, New Object() {Value})
        Else
            mniAOCRECCurve.Enabled = Value
        End If
    End Sub

    Private Sub SetmniRecCurveStatus(ByVal Value As Boolean)
        If rtbWorkspace.InvokeRequired Then
            Dim d As New SetmniRecCurveStatusCallback(AddressOf SetmniRecCurveStatus)
            Me.Invoke(d, New Object() {Value})
        Else
            mniRecCurve.Enabled = Value
        End If
    End Sub

    Private Sub SetmniRecReplicatesStatus(ByVal Value As Boolean)
        If rtbWorkspace.InvokeRequired Then
            Dim d As New SetmniRecReplicatesStatusCallback(AddressOf SetmniRecReplicatesStatus)
            Me.Invoke(d, New Object() {Value})
        Else
            mniRecReplicates.Enabled = Value
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Public entry for the worker. With a bar Maximum of M, any Value up to M is shown as blocks
    ''' and as a percentage label, while M+1 or more pins the bar at M and switches to Marquee. The
    ''' value must not be below the bar's Minimum, since ProgressBar.Value rejects it with
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub SetPBPermutationValue(ByVal Value As Integer)
        ' Or evaluates both tests, and Invoke is used if either control needs marshalling.
        If Me.pbPermutation.InvokeRequired Or Me.lblPBPermutation.InvokeRequired Then
            Dim d As New SetPBPermutationValueCallback(AddressOf SetPBPermutationValue)
            Me.Invoke(d, New Object() {Value})
        Else
            If Value <= pbPermutation.Maximum Then
                ' Style is reset to Blocks on every in-range value, so a bar left in Marquee by an
                ' earlier overflow goes back to showing real progress.
                Me.pbPermutation.Style = ProgressBarStyle.Blocks
                Me.pbPermutation.Value = Value
                Me.lblPBPermutation.Text = Value & " %"
                ' This bar drives the taskbar only when DatasetLength is 2; for other lengths only
                ' SetPBOverallValue updates the taskbar, so the two bars do not overwrite each
                ' other's taskbar progress.
                If DatasetLength = 2 Then
                    If TaskbarManager.IsPlatformSupported Then
                        TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.Normal)
                        TaskbarManager.Instance.SetProgressValue(Me.pbPermutation.Value, Me.pbPermutation.Maximum)
                    End If
                End If
            Else
                ' The bar is filled to Maximum before it switches to Marquee, so the label and the
                ' bar agree at the capped value instead of showing the out-of-range number.
                Me.pbPermutation.Value = Me.pbPermutation.Maximum
                Me.pbPermutation.Style = ProgressBarStyle.Marquee
                Me.lblPBPermutation.Text = Me.pbPermutation.Maximum.ToString & " %"
                If DatasetLength = 2 Then
                    If TaskbarManager.IsPlatformSupported Then
                        ' Indeterminate makes the taskbar button match the marquee animation,
                        ' since no meaningful fraction exists past the maximum.
                        TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.Indeterminate)
                    End If
                End If
            End If
        End If
    End Sub

    Public Sub SetPBOverallValue(ByVal Value As Integer)
        If Me.pbOverall.InvokeRequired Or Me.lblPBOverall.InvokeRequired Then
            Dim d As New SetPBOverallValueCallback(AddressOf SetPBOverallValue)
            Me.Invoke(d, New Object() {Value})
        Else
            If Value <= pbOverall.Maximum Then
                Me.pbOverall.Style = ProgressBarStyle.Blocks
                Me.pbOverall.Value = Value
                Me.lblPBOverall.Text = Value & " %"
                ' Unlike the permutation bar, the overall bar updates the taskbar whatever
                ' DatasetLength is.
                If TaskbarManager.IsPlatformSupported Then
                    TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.Normal)
                    TaskbarManager.Instance.SetProgressValue(Me.pbOverall.Value, Me.pbOverall.Maximum)
                End If
            Else
                Me.pbOverall.Value = Me.pbOverall.Maximum
                Me.pbOverall.Style = ProgressBarStyle.Marquee
                Me.lblPBOverall.Text = Me.pbOverall.Maximum.ToString & " %"
                If TaskbarManager.IsPlatformSupported Then
                    TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.Indeterminate)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closing decides between three outcomes: a forced close, a confirmed close when idle, or a
    ''' request to cancel the running permutation while the form stays open.
    ''' </summary>
    Private Sub frmPermutation_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' CloseWhatSoEver skips both the confirmation prompt and the running-worker check.
        If CloseWhatSoEver Then
            e.Cancel = False
        Else
            If isPermutating = False Then
                ' Only a Yes answer lets the form close; No and Cancel both set e.Cancel.
                If MsgBox(strLanguage_Permutation(28), MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes Then
                    e.Cancel = True
                End If
            Else
                ' The first close attempt during a run only sends CancelAsync. A second attempt,
                ' made while that request is still pending, shows a message instead of sending it
                ' again.
                If bwPermutation.CancellationPending Then
                    MsgBox(strLanguage_Permutation(106))
                Else
                    ' CancelAsync only sets CancellationPending, which the worker must check to
                    ' stop. It raises InvalidOperationException if the BackgroundWorker does not
                    ' have WorkerSupportsCancellation set.
                    bwPermutation.CancelAsync()
                End If
                ' The close is refused in both branches, so the form stays open while the worker
                ' is still running.
                e.Cancel = True
            End If
        End If

    End Sub

End Class
