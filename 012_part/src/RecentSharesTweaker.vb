' Sets the NoRecentDocsNetHood policy DWORD in both the current-user and the local-machine hives
' from one on/off switch. Both hives use the same key path and value name; only the root differs.
' The tweak reads as on only when both hives report the flag. The setter always writes both hives,
' 1 for on and 0 for off, rather than deleting the value. Description returns Nothing.
Imports Microsoft.Win32

Public Class RecentSharesTweaker
    Implements Interfaces.IBooleanTweaker

    Private Const strKeyUser As String = "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer"
    Private Const strKeyMachine As String = "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer"
    Private Const strValueUser As String = "NoRecentDocsNetHood"
    Private Const strValueMachine As String = "NoRecentDocsNetHood"

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2283, "Disable recent shares in Network Places", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' The machine hive is read only when the user hive is already on. If the user flag is
            ' off, the result is False without a second read.
            If RegistryHelper.ReadFlag(Registry.CurrentUser, strKeyUser, strValueUser, 0, True) = True Then
                Return RegistryHelper.ReadFlag(Registry.LocalMachine, strKeyMachine, strValueMachine, 0, True)
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RegistryHelper.WriteValue(Registry.CurrentUser, strKeyUser, strValueUser, 1, RegistryValueKind.DWord)
                RegistryHelper.WriteValue(Registry.LocalMachine, strKeyMachine, strValueMachine, 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, strKeyUser, strValueUser, 0, RegistryValueKind.DWord)
                RegistryHelper.WriteValue(Registry.LocalMachine, strKeyMachine, strValueMachine, 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
