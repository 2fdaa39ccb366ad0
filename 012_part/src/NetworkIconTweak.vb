' Exposes the HideSCANetwork value under HKEY_CURRENT_USER's Explorer policies key as a Boolean
' tweak. Reading and writing are left to DwordValues, and RootKey is set to the current-user hive
' first on each access.
Imports Microsoft.Win32

Imports Interfaces
Imports Localizator

Public Class NetworkIconTweak : Inherits RegistryBase : Implements IBooleanTweaker

    Private ReadOnly Property Name() As String Implements IBooleanTweaker.Name
        Get
            Return SG.[Get](2055, "Remove network icon")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements IBooleanTweaker.Description
        Get
            ' Nothing, not an empty string, is returned, so callers of Description must accept a
            ' null.
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements IBooleanTweaker.Value
        Get
            RootKey = Registry.CurrentUser
            Return DwordValues.ReadDwordFlag("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "HideSCANetwork")
        End Get
        Set(ByVal value As Boolean)
            RootKey = Registry.CurrentUser
            DwordValues.WriteDwordFlag("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "HideSCANetwork", value)
        End Set
    End Property

End Class
