''' <summary>
''' Describes one defragmentation job of the queue.
''' </summary>
Public Class DefragTask

    Public Weight As Double
    Public Mode As SliderLevel
    Public Path As String
    ''' <summary>
    ''' Every job starts at priority 100. The constructor does not set it, so change it after
    ''' construction.
    ''' </summary>
    Public Priority As Integer = 100

    Public Sub New(ByVal taskPath As String, ByVal taskMode As SliderLevel, ByVal taskWeight As Double)
        Path = taskPath
        Mode = taskMode
        Weight = taskWeight
    End Sub

End Class
