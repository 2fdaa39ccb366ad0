' A boolean tweak stored as a number under HKEY_LOCAL_MACHINE at PoliciesPath. It is read through
' RegistryHelper2.a with default 0 and written as DWord 1 for on or 0 for off.
Imports Interfaces
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic

Public Class LocalMachineDwordTweak : Implements IBooleanTweaker

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            ' The inner lookup of ID 2296 is the fallback text for the outer lookup of the same
            ' ID.
            Return Localizator.SG.Get(2296, Localizator.SG.Get(2296, "InternetExplorer"))
        End Get
    End Property
    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            ' The description uses exactly the same nested lookup as Name, so both show the same
            ' text.
            Return Localizator.SG.Get(2296, Localizator.SG.Get(2296, "InternetExplorer"))
        End Get
    End Property
    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            Return RegistryHelper2.a(Registry.LocalMachine, PoliciesPath, "InternetExplorer", 0, True)
        End Get
        Set(ByVal value As Boolean)
            If value Then
                RegistryHelper2.a(Registry.LocalMachine, PoliciesPath, "InternetExplorer", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper2.a(Registry.LocalMachine, PoliciesPath, "InternetExplorer", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property

End Class
