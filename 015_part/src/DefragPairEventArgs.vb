Imports HDDObserver.Implementation.DF

Public Class DefragPairEventArgs
    Inherits EventArgs

    Public Data As DefragData
    Public Item As DefragItem

    ''' <summary>
    ''' Both values are stored as given, so either may be Nothing.
    ''' </summary>
    Public Sub New(ByVal AData As DefragData, ByVal AItem As DefragItem)
        Data = AData
        Item = AItem
    End Sub
End Class
