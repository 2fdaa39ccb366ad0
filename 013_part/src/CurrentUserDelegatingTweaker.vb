''' <summary>
''' Exposes one on/off flag under CurrentUser, handing storage to RegistryHelper.RegistryFlags after
''' pointing the helper's base key at that hive.
''' </summary>
Public Class CurrentUserDelegatingTweaker
    Inherits RegistryHelper
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2265, "")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' BaseKey is reached through the type name, so it is shared; setting it right before
            ' every flag call keeps an earlier assignment from sending this read or write
            ' elsewhere.
            RegistryHelper.BaseKey = Microsoft.Win32.Registry.CurrentUser
            Return RegistryHelper.RegistryFlags.ReadFlag("", "")
        End Get
        Set(ByVal value As Boolean)
            RegistryHelper.BaseKey = Microsoft.Win32.Registry.CurrentUser
            RegistryHelper.RegistryFlags.WriteFlag("", "", value)
        End Set
    End Property
End Class
