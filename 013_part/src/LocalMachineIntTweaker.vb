' Presents a local-machine integer as an on/off setting using the inherited
' RegistryHelper.RegistryIntegers methods, which act on the shared BaseKey, storing 3 for on and 0
' for off.
Imports Microsoft.Win32

Public Class LocalMachineIntTweaker
    Inherits RegistryHelper
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2409, "[$1978, 20194, 0, 20202, 1966...]", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2410, "[$20180, 21549, 19616, 20631, 0]", New Object() {})
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Dim number As Integer
            ' BaseKey is shared by every RegistryHelper user, so it is set to the local-machine
            ' hive before each call.
            BaseKey = Registry.LocalMachine
            ' ReadInteger gives -1 when the key opens but the value is absent, and 0 when the key
            ' cannot be opened; Convert.ToBoolean then maps -1 or 3 to True and only 0 to False.
            number = RegistryIntegers.ReadInteger("45615940735F515A", "1F4A243AD4D70F421027")
            Return Convert.ToBoolean(number)
        End Get
        Set(enabled As Boolean)
            Dim number As Integer
            If enabled Then
                number = 3
            Else
                number = 0
            End If
            BaseKey = Registry.LocalMachine
            RegistryIntegers.WriteInteger("1F4A243AD4D70F421027", "1F4A243AD4D70F421027", number)
        End Set
    End Property
End Class
