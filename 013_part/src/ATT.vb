' Two Vista-only on/off tweaks are exposed through IBooleanTweaker. Each has a localized name (a
' string ID plus fallback text) and no description. The first reads and writes a flag through
' RegistryFlags after pointing the inherited BaseKey at HKEY_CURRENT_USER. The second opens a
' PathEntry inside Using for each access and reports on when that entry gives back the matching
' text.
Imports Interfaces

<VistaOnly>
Public Class CurrentUserFlagTweak : Inherits RegistryHelper : Implements IBooleanTweaker

	Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
		Get
			Return Localizator.SG.Get(2383, "IEMicrosoftAccount")
		End Get
	End Property
	Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
		Get
			Return Nothing
		End Get
	End Property

	Private Property Value As Boolean Implements IBooleanTweaker.Value
		Get
			' BaseKey is reassigned before every flag call, so it is HKEY_CURRENT_USER at that
			' moment whatever it was left as.
			BaseKey = Microsoft.Win32.Registry.CurrentUser
			Return RegistryFlags.ReadFlag("IEMicrosoftAccount", "IEMicrosoftAccount")
		End Get
		Set(value As Boolean)
			BaseKey = Microsoft.Win32.Registry.CurrentUser
			RegistryFlags.WriteFlag("IEMicrosoftAccount", "IEMicrosoftAccount", value)
		End Set
	End Property
End Class

<VistaOnly>
Public Class StringValueTweak : Inherits RegistryHelper : Implements IBooleanTweaker

	Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
		Get
			Return Localizator.SG.Get(2382, "VistaAvrora")
		End Get
	End Property
	Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
		Get
			Return Nothing
		End Get
	End Property

	Private Property Value As Boolean Implements IBooleanTweaker.Value
		Get
			Using reg = New PathEntry("VistaAvrora")
				' The tweak is on only when the result equals this text; any other result reads as
				' off.
				If reg.a() = "VistaAvrora" Then Return True
				Return False
			End Using
		End Get
		Set(value As Boolean)
			Using reg = New PathEntry("VistaAvrora")
				If value Then
					reg.b("VistaAvrora")
				Else
					reg.b("VistaAvrora")
				End If
			End Using
		End Set
	End Property
End Class
