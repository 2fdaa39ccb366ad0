''' <summary>
''' Event data carrying a defragmenting job
''' </summary>
Public Class DefragJobEventArgs
Inherits EventArgs

    Public Job As DefragJob

    Public Sub New(ByVal job As DefragJob)
        Me.Job = job
    End Sub

End Class
