' Exposes the machine-wide NtfsDisableCompression DWORD under the FileSystem control key as an
' on/off tweak. It reads the value with RegistryHelper.ReadFlag and writes it with
' RegistryHelper.WriteValue. Both accessors work on HKLM, so a change applies to every user of the
' machine.
Imports Microsoft.Win32

Public Class NtfsCompressionTweaker
    Implements Interfaces.IBooleanTweaker

    Private Const strKeyfs As String = "SYSTEM\CurrentControlSet\Control\FileSystem"
    Private Const strValuefs As String = "NtfsDisableCompression"

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            ' The inner lookup of string 2296 becomes the fallback text for an identical outer
            ' lookup. Description returns this same text.
            Return Localizator.SG.Get(2296, Localizator.SG.Get(2296, "Disable NTFS file system compression", New Object() {}), New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2296, Localizator.SG.Get(2296, "Disable NTFS file system compression", New Object() {}), New Object() {})
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return RegistryHelper.ReadFlag(Registry.LocalMachine, strKeyfs, strValuefs, 0, True)
        End Get
        Set(ByVal value As Boolean)
            ' On writes 1 and off writes 0. The value is always written and never deleted.
            If value = True Then
                RegistryHelper.WriteValue(Registry.LocalMachine, strKeyfs, strValuefs, 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.LocalMachine, strKeyfs, strValuefs, 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
