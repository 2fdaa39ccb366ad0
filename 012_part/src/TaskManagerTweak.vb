' Exposes an on/off setting for the per-user DisableTaskMgr policy under HKEY_CURRENT_USER. The
' value is read as a flag and written as a DWORD of 1 or 0.
Imports Microsoft.Win32

Public Class TaskManagerTweak
    Implements Interfaces.IBooleanTweaker

#Region "Implementation of Interfaces.IBooleanTweaker"
    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2369, "Disable Task Manager")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' The default passed here is 0, so a missing value reads as the setting being off.
            Return RegistryHelper.ReadFlag(Registry.CurrentUser, _Registry_CurrentUser_Section, "DisableTaskMgr", 0, True)
        End Get

        Set(ByVal value As Boolean)
            ' Turning the setting off writes 0 instead of deleting the value, so the policy value
            ' stays present afterwards and reads back as off.
            If value Then
                RegistryHelper.WriteValue(Registry.CurrentUser, _Registry_CurrentUser_Section, "DisableTaskMgr", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, _Registry_CurrentUser_Section, "DisableTaskMgr", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
#End Region

    Private Const _Registry_CurrentUser_Section As String = "Software\Microsoft\Windows\CurrentVersion\Policies\System"
End Class
