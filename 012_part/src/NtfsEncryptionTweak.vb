' Turns the NtfsDisableEncryption DWORD under HKEY_LOCAL_MACHINE's FileSystem key into a Boolean
' with direct sense: on is 1 and off is 0. Unlike the RegistryBase tweaks, it calls RegistryHelper
' directly.
Imports Microsoft.Win32

Imports Interfaces
Imports Localizator

Public Class NtfsEncryptionTweak
    Implements IBooleanTweaker

    Private ReadOnly Property Name() As String Implements IBooleanTweaker.Name
        Get
            Return SG.[Get](2297, "Disable NTFS file system encryption")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements IBooleanTweaker.Description
        Get
            Return SG.[Get](2298, "Disables NTFS file system encryption.")
        End Get
    End Property

    Private Property Value() As Boolean Implements IBooleanTweaker.Value
        Get
            ' With revRes True, ReadFlag returns True for anything but "0". A missing value falls
            ' back to 0 and reads as off, while a stored 1 reads as on.
            Return RegistryHelper.ReadFlag(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Control\FileSystem", "NtfsDisableEncryption", 0, True)
        End Get

        Set(ByVal value As Boolean)
            If value Then
                RegistryHelper.WriteValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Control\FileSystem", "NtfsDisableEncryption", 1, RegistryValueKind.[DWord])
            Else
                RegistryHelper.WriteValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Control\FileSystem", "NtfsDisableEncryption", 0, RegistryValueKind.[DWord])
            End If

        End Set
    End Property

End Class
