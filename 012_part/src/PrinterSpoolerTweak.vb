' Exposes an on/off setting that disables the print spooler service by editing its Start value
' under HKEY_LOCAL_MACHINE. In that value, 4 means disabled and 2 means automatic start; writing
' it needs access to the machine hive.
Imports Microsoft.Win32

#Region "Printer Spooler"
Public Class PrinterSpoolerTweak
    Implements Interfaces.IBooleanTweaker

#Region "Implementation of Interfaces.IBooleanTweaker"
    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2331, "Disable Printer Spooler service")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2332, "Disable Printer Spooler service to lower power consumption")
        End Get
    End Property
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' A missing value falls back to the default 0 and lands in Case Else. Any value other
            ' than 4, such as 3 for manual start, reports False, so only a disabled service counts
            ' as on.
            Select Case Convert.ToInt32(RegistryHelper.ReadValue(Registry.LocalMachine, _Registry_LocalMachine, "Start", 0))
                Case 4
                    Return True
                Case 2
                    Return False
                Case Else
                    Return False
            End Select
        End Get
        Set(ByVal value As Boolean)
            ' Turning the setting off always writes 2, so a service that was on manual start
            ' becomes automatic after an on-then-off cycle.
            If value Then
                RegistryHelper.WriteValue(Registry.LocalMachine, _Registry_LocalMachine, "Start", 4, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.LocalMachine, _Registry_LocalMachine, "Start", 2, RegistryValueKind.DWord)
            End If
        End Set
    End Property
#End Region

    Private Const _Registry_LocalMachine As String = "SYSTEM\CurrentControlSet\Services\Spooler"
End Class
#End Region
