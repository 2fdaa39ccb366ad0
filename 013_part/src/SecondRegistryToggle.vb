''' <summary>
''' Disables messenger ringtone
''' </summary>
Public Class SecondRegistryToggle
Inherits RegistryBase
Implements Interfaces.IBooleanTweaker

#Region "IBooleanTweaker Members"

    ''' <summary>
    ''' Name of the tweak
    ''' </summary>
    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2266, "Disable Ringtone on New Chat Message [Optimizer]")
        End Get
    End Property

    ''' <summary>
    ''' Description of the tweak
    ''' </summary>
    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Gets or sets whether or not the tweak is enabled
    ''' </summary>
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            RootKey = Microsoft.Win32.Registry.CurrentUser
            Return DwordValues.ReadDwordFlag("Control Panel\Sound", "Beep")
        End Get
        Set(ByVal v As Boolean)
            RootKey = Microsoft.Win32.Registry.CurrentUser
            DwordValues.WriteDwordFlag("Control Panel\Sound", "Beep", v)
        End Set
    End Property

#End Region

End Class
