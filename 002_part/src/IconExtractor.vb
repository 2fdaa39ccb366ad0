''' <summary>The icon a file shows with, at the size asked for.</summary>
Public Module IconExtractor

    Public Enum IconSize
        Small
        Large
    End Enum

    ''' <summary>The file's icon (the system's own picture for it); Nothing where the file cannot be read. The callers'
    ''' third argument is always empty and selects nothing.</summary>
    Public Function a(ByVal fileName As String, ByVal size As IconSize, ByVal unused As String) As Icon
        Try
            Dim side As Integer = If(size = IconSize.Small, 16, 32)
            Return New Icon(Icon.ExtractAssociatedIcon(fileName), side, side)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Module
