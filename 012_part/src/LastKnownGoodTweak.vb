' Maps the Winlogon ReportBootOk string under HKEY_LOCAL_MACHINE onto a Boolean. The getter asks
' StringValues whether it matches "0", and the setter hands StringValues the same "0" together
' with the requested state.
Imports Microsoft.Win32

Imports Interfaces
Imports Localizator

Public Class LastKnownGoodTweak : Inherits RegistryBase : Implements IBooleanTweaker

    Private ReadOnly Property Name() As String Implements IBooleanTweaker.Name
        Get
            Return SG.[Get](2405, "Disable 'Last Known Good Configuration' creation")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements IBooleanTweaker.Description
        Get
            Return SG.[Get](2406, "If selected, the startup will be faster")
        End Get
    End Property

    Private Property Value() As Boolean Implements IBooleanTweaker.Value
        Get
            RootKey = Registry.LocalMachine

            Return StringValues.ReadStringMatches("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", "ReportBootOk", "0")
        End Get

        Set(ByVal Value As Boolean)
            RootKey = Registry.LocalMachine

            ' Inside Set, Value names the Boolean parameter rather than the property, because VB
            ' names are case-insensitive and the parameter shadows the property.
            StringValues.WriteStringValue("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", "ReportBootOk", "0", Value)
        End Set
    End Property

End Class
