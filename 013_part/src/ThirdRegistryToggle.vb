''' <summary>
''' Disables the setup wizard
''' </summary>
Public Class ThirdRegistryToggle
Inherits RegistryBase
Implements Interfaces.IBooleanTweaker

#Region "IBooleanTweaker Members"

    ''' <summary>
    ''' Name of the tweak
    ''' </summary>
    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return "Disable Setup Wizard [Optimizer]"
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
            Return DwordValues.ReadDwordFlag("Software\Microsoft\Windows\CurrentVersion\Applets\SetupWizard", "CommandLine")
        End Get
        Set(ByVal v As Boolean)
            RootKey = Microsoft.Win32.Registry.CurrentUser
            DwordValues.WriteDwordFlag("Software\Microsoft\Windows\CurrentVersion\Applets\SetupWizard", "CommandLine", v)
        End Set
    End Property

#End Region

End Class
