' Exposes an on/off setting stored as a DWORD under HKEY_LOCAL_MACHINE, read and written through
' RegistryHelper. On stores 1 and off stores 0. Writing under this hive normally needs
' administrative rights.
Imports Microsoft.Win32
Imports Localizator

Public Class LocalMachineFlagTweak
    Implements Interfaces.IBooleanTweaker

#Region "Tweaker Stuff"
    ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return SG.Get(2324, Module1.DeString("TabletMode", 7))
        End Get
    End Property

    ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return SG.Get(2325, Module1.DeString("TabletModeDescription", 15))
        End Get
    End Property

    Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' The trailing 0 and True arguments are passed to RegistryHelper.ReadFlag unchanged.
            Return RegistryHelper.ReadFlag(Registry.LocalMachine, Module1.DeString("NX,HbXav~nXw>2;9", 10), Module1.DeString("NX,HbXav~nXw>2;9", 10), 0, True)
        End Get
        Set(ByVal value As Boolean)
            ' Both branches use the same key path and value name and differ only in the data
            ' written.
            If value = True Then RegistryHelper.WriteValue(Registry.LocalMachine, Module1.DeString("NX,HbXav~nXw>2:8", 11), Module1.DeString("NX,HbXav~nXw>2:8", 11), 1, RegistryValueKind.DWord) _
            Else RegistryHelper.WriteValue(Registry.LocalMachine, Module1.DeString("NX,HbXav~nXw>2:8", 11), Module1.DeString("NX,HbXav~nXw>2:8", 11), 0, RegistryValueKind.DWord)
        End Set
    End Property
#End Region

End Class
