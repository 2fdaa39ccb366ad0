Imports System.IO
Imports System.Reflection

''' <summary>The files embedded in an assembly, by their resource names.</summary>
Public Module EmbeddedResources

    Public Function GetStream(ByVal asm As Assembly, ByVal name As String) As Stream
        Return asm.GetManifestResourceStream(name)
    End Function

End Module
