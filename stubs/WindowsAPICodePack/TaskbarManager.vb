' Stand-in for the taskbar part of Microsoft.WindowsAPICodePack.Shell (the Windows API Code Pack),
' which draws progress on the Windows taskbar button. That shell feature does not exist here, so
' IsPlatformSupported answers False and the progress calls do nothing.
Namespace Microsoft.WindowsAPICodePack.Taskbar

    Public Enum TaskbarProgressBarState
        NoProgress = 0
        Indeterminate = 1
        Normal = 2
        [Error] = 4
        Paused = 8
    End Enum

    Public Class TaskbarManager
        Private Shared ReadOnly _instance As New TaskbarManager

        Public Shared ReadOnly Property IsPlatformSupported As Boolean
            Get
                Return False
            End Get
        End Property

        Public Shared ReadOnly Property Instance As TaskbarManager
            Get
                Return _instance
            End Get
        End Property

        Public Sub SetProgressState(ByVal state As TaskbarProgressBarState)
        End Sub

        Public Sub SetProgressValue(ByVal currentValue As Integer, ByVal maximumValue As Integer)
        End Sub
    End Class

End Namespace
