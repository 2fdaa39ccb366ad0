Imports Microsoft.Win32

''' <summary>
''' Internet Explorer's phishing filter, kept in the Enabled value of its PhishingFilter key:
''' 0 the filter is off, 1 sites are checked only when asked, 2 every site is checked automatically.
''' </summary>
Namespace InternetExplorerTweaks

    Public Class PhishingFilterSettings
        Implements Interfaces.IBooleanTweaker

        Friend Const KeyPath As String = "Software\Microsoft\Internet Explorer\PhishingFilter"

        Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
            Get
                Return "Disable phishing filter"
            End Get
        End Property

        Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
            Get
                Return Nothing
            End Get
        End Property

        Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
            Get
                Return Convert.ToInt32(RegistryHelper.ReadValue(Registry.CurrentUser, KeyPath, "Enabled", 1)) = 0
            End Get
            Set(ByVal value As Boolean)
                RegistryHelper.WriteValue(Registry.CurrentUser, KeyPath, "Enabled", If(value, 0, 1), RegistryValueKind.DWord)
            End Set
        End Property
    End Class

    Public Class AutomateSiteCheck
        Implements Interfaces.IBooleanTweaker

        Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
            Get
                Return "Auto check sites"
            End Get
        End Property

        Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
            Get
                Return Nothing
            End Get
        End Property

        Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
            Get
                Return Convert.ToInt32(RegistryHelper.ReadValue(Registry.CurrentUser, PhishingFilterSettings.KeyPath, "Enabled", 1)) = 2
            End Get
            Set(ByVal value As Boolean)
                RegistryHelper.WriteValue(Registry.CurrentUser, PhishingFilterSettings.KeyPath, "Enabled", If(value, 2, 1), RegistryValueKind.DWord)
            End Set
        End Property
    End Class

End Namespace
