Imports Microsoft.Win32

''' <summary>
''' Отключение кеширования GDI+
''' </summary>
Public Class UserDwordTweaker : Implements Interfaces.IBooleanTweaker
	Private ReadOnly Property Name As String Implements Interfaces.IBooleanTweaker.Name
		Get
			Return Localizator.SG.Get(2276, "", New Object() {})
		End Get
	End Property
	Private ReadOnly Property Description As String Implements Interfaces.IBooleanTweaker.Description
		Get
			Return Localizator.SG.Get(2277, "", New Object() {})
		End Get
	End Property
	Private Property Value As Boolean Implements Interfaces.IBooleanTweaker.Value
		Get
			Return RegistryHelper.ReadFlag(Registry.CurrentUser, "Software\Microsoft\Avalon.Graphics",
				"DisableHWAcceleration", 0, True)
		End Get
		Set(value As Boolean)
			If (value = True) Then
				RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Avalon.Graphics",
					"DisableHWAcceleration", 1, RegistryValueKind.DWord)
				RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Avalon.Graphics",
					"DisableHWAcceleration", 2, RegistryValueKind.DWord)
			Else
				RegistryHelper.DeleteValue(Registry.CurrentUser, "Software\Microsoft\Avalon.Graphics",
					"DisableHWAcceleration")
				RegistryHelper.DeleteValue(Registry.CurrentUser, "Software\Microsoft\Avalon.Graphics",
					"DisableHWAcceleration")
			End If
		End Set
	End Property
End Class
