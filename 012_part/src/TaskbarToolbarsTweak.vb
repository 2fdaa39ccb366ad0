' Exposes the NoToolbarsOnTaskbar value under HKEY_CURRENT_USER's Explorer policies key as a
' Boolean tweak. The class supplies only texts and key names, and what True becomes in the
' registry is left to DwordValues.
Imports Microsoft.Win32

Imports Interfaces
Imports Localizator

Public Class TaskbarToolbarsTweak : Inherits RegistryBase : Implements IBooleanTweaker

    Private ReadOnly Property Name() As String Implements IBooleanTweaker.Name
        Get
            Return SG.[Get](2259, "Remove all toolbars from Taskbar")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements IBooleanTweaker.Description
        Get
            Return SG.[Get](2260, "Removes all toolbars, including Quick Launch and Language Bar, and restricts to re-enable them.")
        End Get
    End Property

    Private Property Value() As Boolean Implements IBooleanTweaker.Value
        Get
            RootKey = Registry.CurrentUser
            ' This path is shared with the network-icon and thumbnail tweaks, and only the value
            ' name tells them apart, so a mistyped name here would touch a different policy.
            Return DwordValues.ReadDwordFlag("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoToolbarsOnTaskbar")
        End Get
        Set(ByVal value As Boolean)
            RootKey = Registry.CurrentUser
            DwordValues.WriteDwordFlag("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoToolbarsOnTaskbar", value)
        End Set
    End Property

End Class
