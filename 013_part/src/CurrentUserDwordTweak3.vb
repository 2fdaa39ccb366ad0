' A boolean tweak stored as a number under HKEY_CURRENT_USER at the FileBrowserDef path. The
' getter reads through RegistryHelper2.a with default 0, and the setter writes the same name.
Imports Interfaces, Microsoft.Win32

Public Class CurrentUserDwordTweak3
    Implements IBooleanTweaker

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2357, "KillLinks")
        End Get
    End Property
    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property
    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            Return RegistryHelper2.a(Registry.CurrentUser, FileBrowserDef, "KillLinks", 0, True)
        End Get
        Set(ByVal value As Boolean)
            ' On is stored as DWord 1 and off as DWord 0; no other number is written.
            If value Then
                RegistryHelper2.a(Registry.CurrentUser, FileBrowserDef, "KillLinks", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper2.a(Registry.CurrentUser, FileBrowserDef, "KillLinks", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
