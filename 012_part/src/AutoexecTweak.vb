' Exposes the Winlogon ParseAutoexec DWORD under HKEY_LOCAL_MACHINE as an on/off tweak with
' inverted sense. On means the stored number is 0, and off means it is 1. Both directions go
' through RegistryHelper, whose ReadFlag turns the stored number into the Boolean.
Imports Microsoft.Win32

Imports Interfaces
Imports Localizator

Public Class AutoexecTweak
    Implements IBooleanTweaker

    Private ReadOnly Property Name() As String Implements IBooleanTweaker.Name
        Get
            Return SG.[Get](2364, "Disable Parsing Autoexec.bat")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements IBooleanTweaker.Value
        Get
            ' With revRes False, ReadFlag returns True for "0" and for a missing value, which
            ' falls back to the default 0. A stored 1 reads as False.
            Return RegistryHelper.ReadFlag(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", "ParseAutoexec", 0, False)
        End Get

        Set(ByVal value As Boolean)
            If value Then
                RegistryHelper.WriteValue(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", "ParseAutoexec", 0, RegistryValueKind.[DWord])
            Else
                RegistryHelper.WriteValue(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", "ParseAutoexec", 1, RegistryValueKind.[DWord])
            End If
        End Set
    End Property

End Class
