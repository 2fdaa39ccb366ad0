' Maps a checkbox onto the per-user GlobalUserOffline DWORD in the Internet Settings key. It goes
' straight through RegistryHelper rather than RegistryBase. Reading passes 0 as the fallback
' value, and writing stores 1 when checked and 0 when unchecked.
Imports Microsoft.Win32
Imports Localizator

''' <summary>
''' Tweak that switches all applications to offline mode.
''' </summary>
Public Class DisableNetworkTweak : Implements Interfaces.IBooleanTweaker

#Region "Properties"

    Private ReadOnly Property iname() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return SG.Get(2278, "Disable network and internet.")
        End Get
    End Property

    Private ReadOnly Property idescription() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return SG.Get(2279, "Disable network and internet for all applications.")
        End Get
    End Property

    Private Property ivalue() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return RegistryHelper.ReadFlag(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Internet Settings", "GlobalUserOffline", 0, True)
        End Get
        Set(ByVal value As Boolean)
            ' Both branches write a DWORD under HKEY_CURRENT_USER, so turning the switch off
            ' leaves the value in place as 0 instead of deleting it. The early Return stops the 1
            ' from being overwritten by the 0 below.
            If value Then
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Internet Settings", "GlobalUserOffline", 1, RegistryValueKind.DWord)
                Return
            End If
            RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Internet Settings", "GlobalUserOffline", 0, RegistryValueKind.DWord)
        End Set
    End Property

#End Region 'Properties

End Class
