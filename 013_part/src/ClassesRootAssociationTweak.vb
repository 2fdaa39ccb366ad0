' A boolean tweak that works under HKEY_CLASSES_ROOT, named by localized string 2301. The getter
' takes its answer from RegistryHelper2 checks, and the setter calls different RegistryHelper2
' members for on and off.
Imports Interfaces

Public Class ClassesRootAssociationTweak : Implements IBooleanTweaker

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2301, "InfInstall")
        End Get
    End Property

    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            ' Both checks pass the same root, path, name, default 0 and True.
            If RegistryHelper2.a(Microsoft.Win32.Registry.ClassesRoot, "InfInstall", "InfInstall", 0, True) Then
                Return Not RegistryHelper2.a(Microsoft.Win32.Registry.ClassesRoot, "InfInstall", "InfInstall", 0, True)
            End If
            ' When the first check fails, the tweak reads as on.
            Return True
        End Get
        Set(ByVal value As Boolean)
            If value Then
                RegistryHelper2.b(Microsoft.Win32.Registry.ClassesRoot, "InfInstall", "InfInstall")
                RegistryHelper2.b(Microsoft.Win32.Registry.ClassesRoot, "InfInstall", "InfInstall")
            Else
                ' Turning off passes an empty string with RegistryValueKind.String.
                RegistryHelper2.a(Microsoft.Win32.Registry.ClassesRoot, "InfInstall", "InfInstall", "", Microsoft.Win32.RegistryValueKind.String)
                RegistryHelper2.a(Microsoft.Win32.Registry.ClassesRoot, "InfInstall", "InfInstall", "", Microsoft.Win32.RegistryValueKind.String)
            End If
        End Set
    End Property

End Class
