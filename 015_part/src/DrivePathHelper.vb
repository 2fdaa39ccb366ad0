' Finds the device target behind each drive root and rewrites paths to use it. GetAvailableDrives
' passes every logical drive string through ResolvePath and keeps the drives whose string changes.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Public Module DrivePathHelper

    <DllImport("kernel32.dll", EntryPoint:="QueryDosDevice")>
    Private Function QueryDosDevice(ByVal deviceName As String, ByVal targetPath As StringBuilder, ByVal maxLength As Integer) As UInteger
    End Function

    Public Function GetAvailableDrives() As CharacterTweak()
        Dim drives As New List(Of CharacterTweak)
        Dim logicalDrives As String() = DosDevices.Kernel32.GetLogicalDriveStrings()
        For Each drive As String In logicalDrives
            Dim target As String = ResolvePath(drive)
            ' A drive is kept only when resolving alters its string.
            If target <> drive Then
                drives.Add(New CharacterTweak(drive(0), target))
            End If
        Next
        Return drives.ToArray()
    End Function

    Public Function ResolvePath(ByVal location As String) As String
        If location Is Nothing Then
            Throw New ArgumentNullException("")
        End If

        ' Existing directories and files are expanded to full paths first; any other path is used
        ' exactly as given.
        If Directory.Exists(location) Then
            location = New DirectoryInfo(location).FullName
        ElseIf File.Exists(location) Then
            location = New FileInfo(location).FullName
        End If

        Dim result As String = location
        Dim target As New StringBuilder(1024)
        Dim root As String = result.Substring(0, 2)
        DosDevices.Kernel32.QueryDosDevice(root, target, 1024)
        If target.ToString().Contains("") Then
            ' Four leading characters of the target are dropped and the rest replaces the root, so
            ' a target "abcdD:\data" turns "X:\a.txt" into "D:\data\a.txt".
            Dim device As String = target.ToString(4, target.Length - 4)
            result = device + result.Substring(2)
        End If
        Return result
    End Function

End Module
