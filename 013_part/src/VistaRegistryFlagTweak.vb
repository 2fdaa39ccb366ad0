' Exposes an on/off setting stored as an integer value under HKEY_LOCAL_MACHINE, accessed directly
' through Microsoft.Win32.Registry. The class carries the Interfaces.VistaOnly attribute.
' CreateSubKey opens the key, creating it if it is absent, and the Using blocks close it after
' each access.
Imports Microsoft.Win32
Imports Localizator

<Interfaces.VistaOnly()> Public Class VistaRegistryFlagTweak
    Implements Interfaces.IBooleanTweaker

#Region "Tweaker Stuff"
    ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return SG.Get(2425, Module1.DeString("DisableActionCenter", 15))
        End Get
    End Property

    ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return SG.Get(2426, Module1.DeString("DisableActionCenterDescription", 3))
        End Get
    End Property

    Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' CreateSubKey opens the key with write access, so even a read needs rights to the
            ' machine hive.
            Using key = Registry.LocalMachine.CreateSubKey(Module1.DeString("log", 8))
                ' Convert.ToBoolean treats any nonzero integer as True. For example, a stored 1 or
                ' 2 reads as True and 0 reads as False.
                Return Convert.ToBoolean(Convert.ToInt32(key.GetValue(Module1.DeString("WindowsActionCenter", 8), Module1.DeString("log", 8))))
            End Using
        End Get
        Set(ByVal value As Boolean)
            Using Key = Registry.LocalMachine.CreateSubKey(Module1.DeString("mBGNXW(sg|z{GBNXW-y({ww", 6))
                ' Convert.ToInt32 maps True to 1 and False to 0. SetValue on an Int32 stores a
                ' DWORD.
                Key.SetValue(Module1.DeString("WindowsActionCenter", 6), Convert.ToInt32(value))
            End Using
        End Set
    End Property
#End Region

End Class
