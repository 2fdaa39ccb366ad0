Imports HDDObserver.Implementation.DF

Public Class DefragItemEventArgs
    Inherits EventArgs

    Public Item As DefragItem
    Public Index As Integer
    Public Name As String

    ''' <summary>
    ''' Index comes first here, unlike the field order, so callers must match.
    ''' </summary>
    Public Sub New(ByVal AIndex As Integer, ByVal AItem As DefragItem, ByVal AName As String)
        Index = AIndex
        Item = AItem
        Name = AName
    End Sub
End Class
