' Presents a local-machine setting as on/off. The getter compares a stored value read through
' RegistryHelper2.getValue with a fixed string, and the setter writes a DWORD through
' RegistryHelper2.edit, 1 for on and 3 for off, at the path and value name given in that call.
Imports Microsoft.Win32

Public Class LocalMachineStringTweaker
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2281, "[$2002120, 1956, 19560, 19654, 19656...]", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2282, "[$19569, 19634, 19578, 19648, 19710...]", New Object() {})
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' Convert.ToString turns whatever getValue returns into text, so a number is compared
            ' by its digits, and only an exact match with the fixed string reads as on.
            Return Convert.ToString(RegistryHelper2.getValue(Registry.LocalMachine, "59745F7C4A505C535E264D6D525C7560785E", "0F21ACC93E40820EFEBBEF0532EFB4C613070661B9A6", Nothing)) = "191F264570"
        End Get
        Set(enabled As Boolean)
            If enabled Then
                RegistryHelper2.edit(Registry.LocalMachine, "1F1062614A44775E5A760C510C0D0A1D1B", "0F72CA43C49261D919B52ACB6BD2", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper2.edit(Registry.LocalMachine, "1F1062614A44775E5A760C510C0D0A1D1B", "0F72CA43C49261D919B52ACB6BD2", 3, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
