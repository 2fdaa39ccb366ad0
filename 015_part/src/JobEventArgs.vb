''' <summary>
''' Carries the job that DefragMonitor is about to start or has just started.
''' </summary>
Public Class JobEventArgs
    Inherits EventArgs

    Public Job As DefragJob

    Public Sub New(ByVal item As DefragJob)
        Me.Job = item
    End Sub

End Class
