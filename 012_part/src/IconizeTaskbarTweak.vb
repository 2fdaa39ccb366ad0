' Treats the WindowMetrics MinWidth string under HKEY_CURRENT_USER as a Boolean tied to one exact
' text, "-285". The getter asks StringValues whether the stored string matches it, and the setter
' passes the same text to StringValues along with the requested state.
Imports Microsoft.Win32

Imports Interfaces
Imports Localizator

Public Class IconizeTaskbarTweak : Inherits RegistryBase : Implements IBooleanTweaker

    Private ReadOnly Property Name() As String Implements IBooleanTweaker.Name
        Get
            Return SG.[Get](2256, "Iconize your Taskbar")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements IBooleanTweaker.Value
        Get
            RootKey = Registry.CurrentUser
            ' The getter and setter must use the same literal, or a freshly applied state would
            ' read back differently.
            Return StringValues.ReadStringMatches("Control Panel\Desktop\WindowMetrics", "MinWidth", "-285")
        End Get
        Set(ByVal value As Boolean)
            RootKey = Registry.CurrentUser
            StringValues.WriteStringValue("Control Panel\Desktop\WindowMetrics", "MinWidth", "-285", value)
        End Set
    End Property

End Class
