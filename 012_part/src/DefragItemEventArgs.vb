Imports HDDObserver.Implementation.DF

''' <summary>
''' Contains the data and the item that are currently being defragmented.
''' </summary>
Public Class DefragItemEventArgs
    Inherits EventArgs

    Public Data As DefragData
    Public Item As DefragItem

    ''' <summary>
    ''' Holds the data and item exactly as the update callback reported them.
    ''' </summary>
    Public Sub New(ByVal currentData As DefragData, ByVal currentItem As DefragItem)
        Data = currentData
        Item = currentItem
    End Sub

End Class
