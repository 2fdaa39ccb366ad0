' Exposes one on/off setting backed by the IsConsoleWindow flag in the Console key of
' HKEY_CURRENT_USER, read and written through RegistryFlags. The getter and setter each reassign
' the shared RegistryHelper.BaseKey first, so the flag resolves against the current-user hive.
Imports Microsoft.Win32

''' <summary>
''' Отключение драйвов
''' </summary>
Public Class CurrentUserRegistryTweak
    Inherits RegistryHelper
    Implements Interfaces.IBooleanTweaker

    Public Sub New()
    End Sub

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2258, "HideVolumeName", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            ' No description is given, so callers receive Nothing.
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            RegistryHelper.BaseKey = Registry.CurrentUser
            Return RegistryFlags.ReadFlag("Console", "IsConsoleWindow")
        End Get
        Set(value As Boolean)
            RegistryHelper.BaseKey = Registry.CurrentUser
            RegistryFlags.WriteFlag("Console", "IsConsoleWindow", value)
        End Set
    End Property

End Class
