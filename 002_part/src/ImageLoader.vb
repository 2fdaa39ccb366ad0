Imports System.IO

''' <summary>
''' The program's pictures: a file beside the program under the name asked for; where there is none,
''' a blank placeholder of the same kind.
''' </summary>
Public Module ImageLoader

    Public Function Load(ByVal path As String) As Image
        Dim file As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, If(path, ""))
        If Not String.IsNullOrEmpty(path) AndAlso IO.File.Exists(file) Then
            Return Image.FromFile(file)
        End If
        Return New Bitmap(16, 16)
    End Function

    Public Function a(ByVal name As String) As Image
        Return Load(name)
    End Function

    Public Function GetImage(ByVal name As String) As Image
        Return Load(name)
    End Function

    ''' <summary>The picture embedded in the assembly under that name; else the blank placeholder.</summary>
    Public Function a(ByVal assembly As Reflection.Assembly, ByVal name As String) As Image
        Dim stream As Stream = assembly.GetManifestResourceStream(name)
        If stream IsNot Nothing Then
            Return Image.FromStream(stream)
        End If
        Return Load(Nothing)
    End Function

    ''' <summary>The picture of a list's rows (the services' icon), by name.</summary>
    Public Function b(ByVal name As String) As Image
        Return Load(name)
    End Function

End Module
