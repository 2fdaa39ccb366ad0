''' <summary>FileEntry's fields (its code is 009's FileEntry.vb), with the size and type the disk cleaner lists.</summary>
Partial Public Class FileEntry

    Private enabled As Boolean
    Private selected As Boolean
    Private isFile As Boolean
    Private path As String
    Private description As String
    Private label As String
    Private note As String
    Private size As Long

    Public Function GetSize() As Long
        Return Me.size
    End Function

    Public Function GetLabel() As String
        Return Me.label
    End Function

End Class
