''' <summary>Text put into a label as it is: an ampersand shows as itself, nothing shows as empty.</summary>
Public Module TextFormatter

    Public Function a(ByVal text As String) As String
        Return If(text, "").Replace("&", "&&")
    End Function

End Module
