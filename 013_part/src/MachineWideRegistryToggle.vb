''' <summary>
''' Enables advanced SSL settings
''' </summary>
Public Class MachineWideRegistryToggle
Inherits RegistryHelper
Implements Interfaces.IBooleanTweaker

#Region "IBooleanTweaker Members"

    ''' <summary>
    ''' Name of the tweak
    ''' </summary>
    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2576, "Enable Advanced SSL Settings [Optimizer]")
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
            BaseKey = Microsoft.Win32.Registry.CurrentUser
            Return RegistryFlags.ScanForFlag(True, "Software\Microsoft\Windows\CurrentVersion\Internet Settings\", "SecureProtocols")
        End Get
        Set(ByVal v As Boolean)
            BaseKey = Microsoft.Win32.Registry.CurrentUser
            RegistryFlags.SyncFlag(True, "Software\Microsoft\Windows\CurrentVersion\Internet Settings\", "SecureProtocols", v)
        End Set
    End Property

#End Region

End Class
