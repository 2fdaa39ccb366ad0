' Offers the MenuShowDelay string under HKEY_CURRENT_USER\Control Panel\Desktop as an integer
' slider from 0 to 1000 in steps of 100, which gives eleven positions. The value stays registry
' text and is converted in both directions.
Imports Microsoft.Win32

Imports Interfaces
Imports Localizator

Public Class MenuSpeedSelector
    Implements IIntervalSelecter

    Private ReadOnly Property Name() As String Implements IIntervalSelecter.Name
        Get
            Return SG.[Get](2326, "Menu Speed")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements IIntervalSelecter.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Integer Implements IIntervalSelecter.Value
        Get
            ' A missing key or value yields the default 400, and a stored "250" converts to 250.
            ' Text that is not an integer makes Convert.ToInt32 throw.
            Return Convert.ToInt32(RegistryHelper.ReadValue(Registry.CurrentUser, "Control Panel\Desktop", "MenuShowDelay", 400))
        End Get
        Set(ByVal value As Integer)
            ' The value is written as the String kind, not DWord, so it keeps the text form that
            ' the getter converts from.
            RegistryHelper.WriteValue(Registry.CurrentUser, "Control Panel\Desktop", "MenuShowDelay", value.ToString(), RegistryValueKind.[String])
        End Set
    End Property

    Private ReadOnly Property MaxVal() As Integer Implements IIntervalSelecter.MaxVal
        Get
            Return 1000
        End Get
    End Property

    Private ReadOnly Property MinVal() As Integer Implements IIntervalSelecter.MinVal
        Get
            Return 0
        End Get
    End Property

    Private ReadOnly Property [Step]() As Integer Implements IIntervalSelecter.[Step]
        Get
            Return 100
        End Get
    End Property
End Class
