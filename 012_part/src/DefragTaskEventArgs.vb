''' <summary>
''' Contains the defragmentation job that is starting or has finished.
''' </summary>
Public Class DefragTaskEventArgs
    Inherits EventArgs

    Public Task As DefragTask

    ''' <summary>
    ''' The same task instance is passed to both the starting and the finished event.
    ''' </summary>
    Public Sub New(ByVal taskItem As DefragTask)
        Task = taskItem
    End Sub

End Class
