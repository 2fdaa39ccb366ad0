Imports HDDObserver.Implementation.DF

Public Class ExtentEventArgs
    Inherits EventArgs

    Public Source As ColorCategory
    Public Length As ULong
    Public Offset As ULong

    ''' <summary>
    ''' Argument order is offset, length, category, which differs from the field declaration order.
    ''' </summary>
    Public Sub New(ByVal AOffset As ULong, ByVal ALength As ULong, ByVal ASource As ColorCategory)
        Offset = AOffset
        Length = ALength
        Source = ASource
    End Sub

End Class
