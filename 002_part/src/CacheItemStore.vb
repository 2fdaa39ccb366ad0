Imports System.IO

''' <summary>
''' One drive of this machine that the defragmenter can run on, with the figures its drive list shows.
''' </summary>
Public Class CacheItemStore

    Private ReadOnly m_drive As DriveInfo

    Private Sub New(ByVal drive As DriveInfo)
        m_drive = drive
    End Sub

    ''' <summary>The ready fixed and removable drives of this machine.</summary>
    Public Shared Function a() As CacheItemStore()
        Dim drives As New List(Of CacheItemStore)
        For Each drive As DriveInfo In DriveInfo.GetDrives()
            If drive.IsReady AndAlso (drive.DriveType = DriveType.Fixed OrElse drive.DriveType = DriveType.Removable) Then
                drives.Add(New CacheItemStore(drive))
            End If
        Next
        Return drives.ToArray()
    End Function

    ''' <summary>Free bytes.</summary>
    Public Function c() As Long
        Return m_drive.TotalFreeSpace
    End Function

    ''' <summary>The drive's root path, the path its defrag job runs on.</summary>
    Public Function d() As String
        Return m_drive.Name
    End Function

    ''' <summary>The file system.</summary>
    Public Function e() As String
        Return m_drive.DriveFormat
    End Function

    ''' <summary>The size, in gigabytes.</summary>
    Public Function f() As String
        Return String.Format("{0:N1} GB", m_drive.TotalSize / 1024.0 / 1024.0 / 1024.0)
    End Function

    ''' <summary>Size in bytes.</summary>
    Public Function g() As Long
        Return m_drive.TotalSize
    End Function

End Class
