''' <summary>Measures text as the screens draw it.</summary>
Public Module TextMeasure

    Public Function GetTextWidth(ByVal font As Font, ByVal text As String) As Integer
        Return TextRenderer.MeasureText(text, font).Width
    End Function

    Public Function a(ByVal font As Font, ByVal text As String) As Integer
        Return GetTextWidth(font, text)
    End Function

End Module
