' Maps the Start DWORD of the SysMain service in HKLM to an on/off tweak. Turning it on writes 4,
' and turning it off writes 2.
Imports Microsoft.Win32

<Interfaces.VistaOnly>
Public Class SuperFetchTweaker
    Implements Interfaces.IBooleanTweaker

    Private Const strKeySuperfetch As String = "SYSTEM\CurrentControlSet\Services\SysMain"
    Private Const strValueSuperfetch As String = "Start"

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2338, "Disable SuperFetch", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2339, "Disable SuperFetch to lower system memory consumption.", New Object() {})
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' Only a stored 4 reads as on. A 2, the fallback 0 passed to ReadValue, or any other
            ' number reads as off; for example, a stored 3 gives False.
            Select Case Convert.ToInt32(RegistryHelper.ReadValue(Registry.LocalMachine, strKeySuperfetch, strValueSuperfetch, 0))
                Case 4
                    Return True
                Case 2
                    Return False
            End Select
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Turning off always writes 2. A service whose Start held some other number before the
            ' tweak was turned on is not restored to that number.
            If value = True Then
                RegistryHelper.WriteValue(Registry.LocalMachine, strKeySuperfetch, strValueSuperfetch, 4, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.LocalMachine, strKeySuperfetch, strValueSuperfetch, 2, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
