' Exposes one on/off setting backed by two groups of registry values under HKEY_LOCAL_MACHINE,
' each read by its own helper. GetTweakedMode and GetStdMode each clear and possibly set a flag
' field as a side effect while also returning a separate result, so the Value getter calls them
' before testing _mode1 and _mode2. Turning the setting on writes 3 into values that are currently
' 0, and turning it off deletes the values; registry errors are swallowed in both directions.
Imports Microsoft.Win32
Imports Localizator

Public Class WindowsRegistryTweak
	Inherits RegistryHelper
	Implements Interfaces.IBooleanTweaker


	#Region "Interfaces.IBooleanTweaker Members"

	Private _mode1, _mode2 As Boolean

	Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
		Get
			Return SG.Get(2403, Module1.a("", 11))
		End Get
	End Property

	Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
		Get
			Return SG.Get(2404, Module1.a("", 11))
		End Get
	End Property

	Private Property Value As Boolean Implements Interfaces.IBooleanTweaker.Value
		Get
			' Each helper yields one of three states: flag set (both checked values nonzero), True
			' (a 0 paired with a 3), or neither. The result is True only for flag/True, True/flag
			' or True/True; for example, group one flagged and group two True passes the second
			' test, while both flagged returns False.
			GetTweakedMode()
			GetStdMode()

			If _mode1 AndAlso _mode2 Then
				Return False
			End If
			If _mode1 AndAlso GetStdMode() Then
				Return True
			End If
			If GetTweakedMode() AndAlso _mode2 Then
				Return True
			End If
			If GetTweakedMode() Then
				Return GetStdMode()
			End If
			Return False
		End Get
		Set
			Try
				If value Then
					CurrentKey = Registry.LocalMachine.OpenSubKey(Module1.a("", 18), True)
					' Only a value that is currently 0 is changed to 3, stored as a DWORD; nonzero
					' values are kept.
					If CurrentKey.GetValue(Module1.a("", 18)) = 0 Then
						CurrentKey.SetValue(Module1.a("", 18), 3)
					ElseIf CurrentKey.GetValue(Module1.a("", 18)) = 0 Then
						CurrentKey.SetValue(Module1.a("", 18), 3)
					End If
					CurrentKey = Registry.LocalMachine.OpenSubKey(Module1.a("", 18), True)
					If CurrentKey.GetValue(Module1.a("", 18)) = 0 Then
						CurrentKey.SetValue(Module1.a("", 18), 3)
					ElseIf CurrentKey.GetValue(Module1.a("", 18)) = 0 Then
						CurrentKey.SetValue(Module1.a("", 18), 3)
					End If
				Else
					CurrentKey = Registry.LocalMachine.OpenSubKey(Module1.a("", 18), True)
					' Passing False to DeleteValue skips values that are already absent instead of
					' throwing.
					CurrentKey.DeleteValue(Module1.a("", 18), False)
					CurrentKey.DeleteValue(Module1.a("", 18), False)
					CurrentKey = Registry.LocalMachine.OpenSubKey(Module1.a("", 18), True)
					CurrentKey.DeleteValue(Module1.a("", 18), False)
					CurrentKey.DeleteValue(Module1.a("", 18), False)
				End If
			Catch
			End Try
		End Set
	End Property

	#End Region

	Private Function GetTweakedMode() As Boolean
		Dim ReadConfiguration As Boolean
		' The flag is cleared first so a stale True from an earlier call cannot survive a failed
		' read, and the Catch then returns False with the flag clear.
		_mode1 = False
		Try
			' Opened read-only, since this helper only reads.
			CurrentKey = Registry.LocalMachine.OpenSubKey(Module1.a("", 7))
			' And, not AndAlso, evaluates both reads. When both are nonzero the flag is set and
			' False is returned, so callers must check _mode1 to tell this state apart from not
			' enabled.
			If CurrentKey.GetValue(Module1.a("", 7)) <> 0 And CurrentKey.GetValue(Module1.a("", 7)) <> 0 Then
				_mode1 = True
				Return False
			End If
			' True when either read is 0 while its paired read, which defaults to 0 when absent,
			' equals 3.
			If (CurrentKey.GetValue(Module1.a("", 7)) = 0 And CurrentKey.GetValue(Module1.a("", 7), 0) = 3) Or (CurrentKey.GetValue(Module1.a("", 7)) = 0 And CurrentKey.GetValue(Module1.a("", 7), 0) = 3) Then
				ReadConfiguration = True
			Else
				ReadConfiguration = False
			End If
		Catch
			Return False
		End Try
		Return ReadConfiguration
	End Function

	Private Function GetStdMode() As Boolean
		Dim ReadConfiguration As Boolean
		' Mirrors GetTweakedMode for the second group, recording its flag in _mode2.
		_mode2 = False
		Try
			CurrentKey = Registry.LocalMachine.OpenSubKey(Module1.a("", 5))
			If CurrentKey.GetValue(Module1.a("", 5)) <> 0 And CurrentKey.GetValue(Module1.a("", 5)) <> 0 Then
				_mode2 = True
				Return False
			End If
			If (CurrentKey.GetValue(Module1.a("", 5)) = 0 And CurrentKey.GetValue(Module1.a("", 5), 0) = 3) Or (CurrentKey.GetValue(Module1.a("", 5)) = 0 And CurrentKey.GetValue(Module1.a("", 5), 0) = 3) Then
				ReadConfiguration = True
			Else
				ReadConfiguration = False
			End If
		Catch
			Return False
		End Try
		Return ReadConfiguration
	End Function
End Class
