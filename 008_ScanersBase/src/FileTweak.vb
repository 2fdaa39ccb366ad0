' Deletes the item's file or folder contents from disk, serving as the IScanTarget.Refresh action.
' The folder walk deletes files one by one, then recurses into subfolders. Every single failure is
' swallowed, so one locked file does not stop the rest.
Imports System.Threading

Partial Public Class FileTweak

    Public Sub Delete() Implements IScanTarget.Refresh
        If _isDirectory Then
            FileDel(_path)
        Else
            DirSearch(New IO.DirectoryInfo(_path))
        End If
    End Sub

    Private Shared Sub DirSearch(ByVal sDir As IO.DirectoryInfo)

        For Each f As IO.FileInfo In sDir.GetFiles
            Try
                FileDel(f.FullName)
                ' Yields the rest of the time slice between deletions.
                Thread.Sleep(0)
            Catch
            End Try

        Next

        For Each d As IO.DirectoryInfo In sDir.GetDirectories()
            Try
                DirSearch(d)
            Catch
            End Try
        Next

    End Sub

    Private Shared Sub FileDel(ByVal filepath As String)
        Try
            IO.File.Delete(filepath)

        Catch
        End Try
    End Sub

End Class
