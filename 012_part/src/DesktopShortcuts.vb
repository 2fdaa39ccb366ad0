' Puts shortcut files on the user's desktop by copying a resource stream from the assembly that
' holds DesktopShortcuts. Each public Sub only chooses the resource suffix and the file name from
' SG.Get, and CreateShortcut does the copy.
Imports System.IO
Imports System.Reflection
Imports Microsoft.VisualBasic.FileIO
Imports Localizator

#Region "Desktop shortcuts"

Public Module DesktopShortcuts

    Public Sub CreateRunShortcut()
        CreateShortcut("Run", SG.[Get](1247, "Run"))
    End Sub

    Public Sub CreateSearchShortcut()
        CreateShortcut("Search", SG.[Get](1589, "Search"))
    End Sub

    Public Sub CreateHelpShortcut()
        CreateShortcut("Help and Support", SG.[Get](1590, "Help and Support"))
    End Sub

    Private Sub CreateShortcut(ByVal folder As String, ByVal name As String)
        ' CreateHelpShortcut gives "Tweaks.Files.Help and Support", while the desktop file name
        ' comes from the SG.Get text and may differ from it.
        Dim filename As String = String.Format("Tweaks.Files.{0}", folder)

        Dim dir As String = SpecialDirectories.Desktop
        Dim asm As Assembly = Assembly.GetAssembly(GetType(DesktopShortcuts))

        Using stream As Stream = EmbeddedResources.GetStream(asm, filename), fileStream As New FileStream(String.Format("{0}\{1}.lnk", dir, name), FileMode.Create)
            Dim file_size As Long = stream.Length
            ' VB array bounds are inclusive, so Length - 1 sizes the array to exactly Length
            ' bytes, and an empty stream gives an empty file. FileMode.Create above replaces any
            ' existing shortcut of that name.
            Dim bytes As Byte() = New Byte(file_size - 1) {}
            stream.Read(bytes, 0, CType(file_size, Integer))
            fileStream.Write(bytes, 0, CType(file_size, Integer))
        End Using

    End Sub

End Module

#End Region
