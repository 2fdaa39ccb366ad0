Public Class ByteCountEventArgs
    Inherits EventArgs

    Public Total As ULong
    Public Used As ULong
    Public Free As ULong

    ''' <summary>
    ''' Values are stored as given; nothing checks Used plus Free against Total.
    ''' </summary>
    Public Sub New(ByVal ATotal As ULong, ByVal AUsed As ULong, ByVal AFree As ULong)
        Total = ATotal
        Used = AUsed
        Free = AFree
    End Sub
End Class
