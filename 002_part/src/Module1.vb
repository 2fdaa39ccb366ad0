''' <summary>
''' The string-hiding scheme's entry points. Nothing is decoded: each returns the text it is given.
''' </summary>
Public Module Module1

    Public Function DecodeString(ByVal text As String, ByVal key As Integer) As String
        Return text
    End Function

    Public Function Decode(ByVal text As String, ByVal key As Integer) As String
        Return text
    End Function

    Public Function a(ByVal text As String, ByVal key As Integer) As String
        Return text
    End Function

    Public Function DeString(ByVal text As String, ByVal key As Integer) As String
        Return text
    End Function

End Module
