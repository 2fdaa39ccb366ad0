' Exposes one on/off setting kept as a DWORD in the current-user hive, with a localized name and
' no description, reading through RegistryHelper2.getValue and writing through
' RegistryHelper2.edit at the same path and value name.
Imports Microsoft.Win32

Public Class CurrentUserDwordTweaker3
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2355, "", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' The result is converted to Boolean on return, so zero reads as off and any nonzero
            ' number as on.
            Return RegistryHelper2.getValue(Registry.CurrentUser, "", "", 0, True)
        End Get
        Set(enabled As Boolean)
            If enabled Then
                RegistryHelper2.edit(Registry.CurrentUser, "", "", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper2.edit(Registry.CurrentUser, "", "", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
