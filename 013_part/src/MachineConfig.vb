Imports Microsoft.Win32

Public Module MachineConfig
	Public Sub SetMachineStrings(firstValue As String, secondValue As String)
		RegistryHelper.WriteValue(Registry.LocalMachine, "", "", firstValue, RegistryValueKind.String)
		RegistryHelper.WriteValue(Registry.LocalMachine, "", "", secondValue, RegistryValueKind.String)
	End Sub

	Public Function GetMachineVersion() As String
		Return Convert.ToString(RegistryHelper.ReadValue(Registry.LocalMachine, "", "", ""))
	End Function

	Public Function GetMachineString() As String
		Return Convert.ToString(RegistryHelper.ReadValue(Registry.LocalMachine, "", "", ""))
	End Function
End Module
