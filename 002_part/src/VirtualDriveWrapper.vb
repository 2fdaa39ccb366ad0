Imports Microsoft.Win32

Namespace RecentCleaner

    ''' <summary>
    ''' Virtual disks: a folder shown under a drive letter. A temporary one is a definition in the DOS-device
    ''' table (kernel32 DefineDosDevice; here the stand-in stubs/DosDevices); a permanent one is also kept as
    ''' the value "X:" = "\??\folder" under the Session Manager's DOS Devices key, which Windows defines again
    ''' at each start.
    ''' </summary>
    Public Class VirtualDriveWrapper

        Private Const DosDevicesKey As String = "SYSTEM\CurrentControlSet\Control\Session Manager\DOS Devices"
        Private Const DDD_REMOVE_DEFINITION As Integer = 2

        ''' <summary>The device name of a drive letter ("X" or "X:"): "X:".</summary>
        Private Shared Function DeviceName(ByVal drive As String) As String
            Return drive.Substring(0, 1).ToUpper() & ":"
        End Function

        Public Shared Sub CreateVirtualDisk(ByVal drive As String, ByVal folder As String)
            If Not DosDevices.Kernel32.DefineDosDevice(0, DeviceName(drive), folder) Then
                Throw New IO.IOException(DeviceName(drive))
            End If
        End Sub

        Public Shared Sub RemoveVirtualDisk(ByVal drive As String)
            If Not DosDevices.Kernel32.DefineDosDevice(DDD_REMOVE_DEFINITION, DeviceName(drive), Nothing) Then
                Throw New IO.IOException(DeviceName(drive))
            End If
        End Sub

        Public Shared Sub CreatePermanentVirtualDisk(ByVal drive As String, ByVal folder As String)
            Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(DosDevicesKey)
                key.SetValue(DeviceName(drive), "\??\" & folder)
            End Using
            CreateVirtualDisk(drive, folder)
        End Sub

        Public Shared Sub RemovePermanentVirtualDisk(ByVal drive As String)
            Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(DosDevicesKey)
                key.DeleteValue(DeviceName(drive), False)
            End Using
            RemoveVirtualDisk(drive)
        End Sub

    End Class

End Namespace
