' Maps an on/off setting to a DWORD flag in the current-user hive through the inherited RootKey
' and the DwordValues read and write helpers, with a localized name and description.
Imports Microsoft.Win32

Public Class CurrentUserTweaker
    Inherits RegistryBase
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2416, "[$198233A1CA420C6FF1]", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2417, "[$198233FC7C92818DF0]", New Object() {})
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' Both the getter and the setter assign RootKey just before calling DwordValues, so
            ' each access starts from the current-user hive rather than a root left by earlier
            ' code.
            RootKey = Registry.CurrentUser

            Return DwordValues.ReadDwordFlag("5B695A1A3544545E", "715644775246647F5068125158537D4743")
        End Get
        Set(enabled As Boolean)
            RootKey = Registry.CurrentUser

            DwordValues.WriteDwordFlag("5B695A1A3544545E", "715644775246647F5068125158537D4743", enabled)
        End Set
    End Property
End Class
