' Implements a boolean tweak, marked with the VistaOnly attribute, over the DisableSR value under
' the SystemRestore key in HKEY_LOCAL_MACHINE. It opens the key directly as a RegistryKey and
' disposes it through Using.
Imports Microsoft.Win32
Imports Localizator

<Interfaces.VistaOnly()> _
Public Class MachineStringFlagTweak : Implements Interfaces.IBooleanTweaker
    Private ReadOnly Property Name_ As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return SG.Get(2420, "Резервные копии")
        End Get
    End Property

    Private ReadOnly Property Description_ As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value_() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' CreateSubKey opens the key, or creates it if it is absent, even when only reading.
            Using rk As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\Microsoft\Windows NT\CurrentVersion\SystemRestore")
                Dim v As Object = rk.GetValue("DisableSR")
                ' A missing value gives Nothing, which Convert.ToInt32 turns into 0 and so False;
                ' any nonzero number such as 2 reads as True, and non-numeric text throws.
                Return Convert.ToBoolean(Convert.ToInt32(v))
            End Using
        End Get
        Set(ByVal value As Boolean)
            Using rk As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\Microsoft\Windows NT\CurrentVersion\SystemRestore")
                ' Stored as a string rather than a DWord: True becomes "1" and False becomes "0",
                ' which the getter parses back.
                rk.SetValue("DisableSR", Convert.ToInt32(value).ToString)
            End Using
        End Set
    End Property
End Class
