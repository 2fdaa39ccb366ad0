''' <summary>Reads the files embedded in the program's assemblies.</summary>
Public Module EmbeddedResources

    Public Function GetStream(ByVal asm As Reflection.Assembly, ByVal name As String) As IO.Stream
        Return asm.GetManifestResourceStream(name)
    End Function

End Module
