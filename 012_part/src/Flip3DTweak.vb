' Presents the DisallowFlip3D value under HKEY_CURRENT_USER's DWM policy key as a Boolean tweak.
' Reads and writes go through DwordValues, and this class inverts nothing.
Imports Microsoft.Win32

Imports Interfaces
Imports Localizator

<VistaOnly()> _
Public Class Flip3DTweak : Inherits RegistryBase : Implements IBooleanTweaker

    Private ReadOnly Property Name() As String Implements IBooleanTweaker.Name
        Get
            Return SG.[Get](2383, "Disable Flip3D windows switcher")
        End Get
    End Property


    Private ReadOnly Property Description() As String Implements IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements IBooleanTweaker.Value
        Get
            ' RootKey is reassigned on every get and set, so this class never relies on a value
            ' left in it by earlier code.
            RootKey = Registry.CurrentUser
            Return DwordValues.ReadDwordFlag("SOFTWARE\Policies\Microsoft\Windows\DWM", "DisallowFlip3D")
        End Get
        Set(ByVal value As Boolean)
            RootKey = Registry.CurrentUser
            DwordValues.WriteDwordFlag("SOFTWARE\Policies\Microsoft\Windows\DWM", "DisallowFlip3D", value)
        End Set
    End Property

End Class
