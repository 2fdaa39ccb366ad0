' Exposes the DisableWindowsUpdateAccess DWORD under HKEY_CURRENT_USER's WindowsUpdate policies
' key as a Boolean with direct sense: on is 1 and off is 0. It uses RegistryHelper without
' RegistryBase.
Imports Microsoft.Win32

Imports Interfaces
Imports Localizator

Public Class WindowsUpdateTweak : Implements IBooleanTweaker

    Private ReadOnly Property Name() As String Implements IBooleanTweaker.Name
        Get
            Return SG.[Get](2370, "Remove access to all Windows Update features")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements IBooleanTweaker.Value
        Get
            ' With revRes True, a stored 1 reads as on, while 0 or a missing value (through the
            ' default 0) reads as off.
            Return RegistryHelper.ReadFlag(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\WindowsUpdate", "DisableWindowsUpdateAccess", 0, True)
        End Get

        Set(ByVal value As Boolean)
            If value Then
                ' WriteValue creates the policies key when it is absent, so switching on also
                ' works where the key never existed.
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\WindowsUpdate", "DisableWindowsUpdateAccess", 1, RegistryValueKind.[DWord])
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\WindowsUpdate", "DisableWindowsUpdateAccess", 0, RegistryValueKind.[DWord])
            End If

        End Set
    End Property

End Class
