' Treats two values under SYSTEM\CurrentControlSet\Control in HKEY_LOCAL_MACHINE, AutoEndTasks and
' WaitToKillTime, as one boolean switch. Reads go through RegistryHelper.ReadFlag and writes
' through RegistryHelper.WriteValue, always on both values together.
Imports Microsoft.Win32
Imports Localizator

Public Class MachineFlagPairTweak : Implements Interfaces.IBooleanTweaker
    Private ReadOnly Property Name_ As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return SG.Get(2272, "Авто-выключение")
        End Get
    End Property

    Private ReadOnly Property Description_ As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return SG.Get(2273, "Зависание приложений")
        End Get
    End Property

    Private Property Value_() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Dim HungFlag As Boolean = RegistryHelper.ReadFlag(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Control", "AutoEndTasks", 0, True)
            ' Both flags are read before they are combined, so the second read happens even when
            ' the first flag is False.
            Dim MenuFlag As Boolean = RegistryHelper.ReadFlag(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Control", "WaitToKillTime", 0, True)
            ' On only when both flags are set; for example, AutoEndTasks True with WaitToKillTime
            ' False reads as off.
            Return HungFlag AndAlso MenuFlag
        End Get
        Set(ByVal value As Boolean)
            ' Writes the same DWord, 1 or 0, to both values so that a later read sees them agree.
            If value Then
                RegistryHelper.WriteValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Control", "AutoEndTasks", 1, RegistryValueKind.DWord)
                RegistryHelper.WriteValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Control", "WaitToKillTime", 1, RegistryValueKind.DWord)
                Return
            End If
            RegistryHelper.WriteValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Control", "AutoEndTasks", 0, RegistryValueKind.DWord)
            RegistryHelper.WriteValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Control", "WaitToKillTime", 0, RegistryValueKind.DWord)
        End Set
    End Property
End Class
