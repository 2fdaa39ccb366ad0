' Exposes the TaskbarNoThumbnail value under HKEY_CURRENT_USER's Explorer policies key as a
' Boolean tweak marked VistaOnly. Reads and writes go straight to DwordValues, and this class
' inverts nothing.
Imports Microsoft.Win32

Imports Interfaces
Imports Localizator

<VistaOnly()> _
Public Class TaskbarThumbnailTweak : Inherits RegistryBase : Implements IBooleanTweaker

    Private ReadOnly Property Name() As String Implements IBooleanTweaker.Name
        Get
            Return SG.[Get](2255, "Turn off taskbar thumbnails")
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
            Return DwordValues.ReadDwordFlag("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "TaskbarNoThumbnail")
        End Get
        Set(ByVal value As Boolean)
            ' RootKey is set again in the setter rather than carried over from the getter, because
            ' a set may come without a preceding get.
            RootKey = Registry.CurrentUser
            DwordValues.WriteDwordFlag("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "TaskbarNoThumbnail", value)
        End Set
    End Property

End Class
