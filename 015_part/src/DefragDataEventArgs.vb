Imports HDDObserver.Implementation.DF

''' <summary>
''' Data is a public field, so any handler can replace it.
''' </summary>
Public Class DefragDataEventArgs
    Inherits EventArgs

    Public Data As DefragData

    Public Sub New(ByVal AData As DefragData)
        Data = AData
    End Sub
End Class
