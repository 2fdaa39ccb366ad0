''' <summary>
''' Event argument classes that hand handlers a text message, a DF.DefragData object, or a
''' DF.DefragItem with its index and detail text; each keeps its data in public fields that the
''' constructor fills.
''' </summary>
Public Class MessageEventArgs
    Inherits EventArgs

    Public Message As String

    Public Sub New(ByVal text As String)
        Me.Message = text
    End Sub
End Class

Public Class DefragDataEventArgs
    Inherits EventArgs

    Public Data As HDDObserver.Implementation.DF.DefragData

    Public Sub New(ByVal defragData As HDDObserver.Implementation.DF.DefragData)
        Me.Data = defragData
    End Sub
End Class

Public Class DefragItemEventArgs2
    Inherits EventArgs

    Public Item As HDDObserver.Implementation.DF.DefragItem
    Public Index As Integer
    Public Detail As String

    Public Sub New(ByVal itemIndex As Integer, ByVal defragItem As HDDObserver.Implementation.DF.DefragItem, ByVal detailText As String)
        Index = itemIndex
        Me.Item = defragItem
        Detail = detailText
    End Sub
End Class
