' Exposes one on/off setting stored as a DWORD under the current user's registry hive. The getter
' reads it through RegistryHelper2.GetBoolean, and the setter writes it through
' RegistryHelper2.SetValue. It has no description text.
Imports Microsoft.Win32
Imports Localizator

Public Class CurrentUserFlagTweak2
    Implements Interfaces.IBooleanTweaker

#Region "Tweaker Stuff"
    ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return SG.Get(2360, Module1.DeString("UnhideExStyle", 9))
        End Get
    End Property

    ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' The trailing 0 and True arguments are passed to RegistryHelper2.GetBoolean
            ' unchanged.
            Return RegistryHelper2.GetBoolean(Registry.CurrentUser, Module1.DeString("5N", 1), Module1.DeString("5N", 1), 0, True)
        End Get
        Set(ByVal value As Boolean)
            ' Both branches use the same key path and value name and differ only in the stored
            ' data, 1 for on and 0 for off.
            If value Then RegistryHelper2.SetValue(Registry.CurrentUser, Module1.DeString("(z)zxvopBNXW)sg|z{GVAW", 8), Module1.DeString("(z)zxvopBNXW)sg|z{GVAW", 8), 1, RegistryValueKind.DWord) _
            Else RegistryHelper2.SetValue(Registry.CurrentUser, Module1.DeString("(z)zxvopBNXW)sg|z{GVAW", 8), Module1.DeString("(z)zxvopBNXW)sg|z{GVAW", 8), 0, RegistryValueKind.DWord)
        End Set
    End Property
#End Region

End Class
