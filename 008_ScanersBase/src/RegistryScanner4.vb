' Reports registry subkeys, one set under a machine root key and one under a user root key, as
' found items when cleaning each subkey and its whole subtree succeeded. Any subkey whose
' lower-cased name matches one of four excluded names is skipped. StartCleaner runs ClearKey on
' one path, and CleanSubKeys walks the tree depth first, calling StartCleaner on every descendant.
' Results are ANDed into the shared canDelete flag, which is reset after each top-level subkey. An
' AbortException is always rethrown; other exceptions are logged and scanning goes on.
Imports Microsoft.Win32

Public Class RegistryScanner4
	Inherits ScanBase

	''' <summary>
	''' Stays True only while every ClearKey call for the current top-level subkey returned True; an
	''' exception thrown by ClearKey leaves it unchanged.
	''' </summary>
	Private canDelete As Boolean = True

	Private Sub StartCleaner(ByVal key As RegistryKey, ByVal newkey As String)
		Try
			AddMessage()
			AddMessage("Start cleaning Registry." & newkey)
			' The non-short-circuit And still calls ClearKey after an earlier failure, so every
			' key is attempted.
			canDelete = canDelete And ClearKey(key, newkey)
		Catch ex As AbortException
			Throw
		Catch ex As Exception
			ErrorLogger.LogError(ex)
		End Try
	End Sub

	Private Sub CleanSubKeys(ByVal key As RegistryKey, ByVal subkey As String)
		Dim paramRegKey As RegistryKey
		Dim strkey As String
		Dim intlist As String()
		Dim i As Integer
		Try
			If subkey = "classes" Then
				Exit Sub
			End If
			' The path is relative to the root key passed in, not to the parent in the recursion,
			' so paths grow as "A\B\C".
			paramRegKey = key.OpenSubKey(subkey)
			If paramRegKey IsNot Nothing Then
				intlist = paramRegKey.GetSubKeyNames()
				For i = 0 To intlist.Length - 1
					strkey = intlist(i)
					Try
						AddMessage()
						AddMessage(Lc.RegistryCleanerScanKey & subkey & "\" & strkey)
						StartCleaner(key, subkey & "\" & strkey)
						' For subkey "A" with child "B", this cleans "A\B" and then recurses into
						' "A\B" before moving to A's next child.
						CleanSubKeys(key, subkey & "\" & strkey)
					Catch ex As AbortException
						Throw
					Catch ex As Exception
						ErrorLogger.LogError(ex)
					End Try
				Next
			End If
		Catch ex As AbortException
			Throw
		Catch ex As Exception
			ErrorLogger.LogError(ex)
		End Try
	End Sub

	Protected Overrides Sub Execute()
		ScanRegistry()
	End Sub

	Public Sub ScanRegistry()
		Dim intlist As String()
		Dim i As Integer
		Dim userlist As String()
		Dim j As Integer

		AddMessage(Lc.RegistryCleanerScan)
		AddMessage()
		Try
			RegKey = Registry.LocalMachine.OpenSubKey(Lc.RegistryMachineRun)
			If RegKey Is Nothing Then
				' If the machine key is missing, Exit Sub also skips the user pass below.
				Exit Sub
			End If
			intlist = RegKey.GetSubKeyNames()
			For i = 0 To intlist.Length - 1
				KeyName = intlist(i)
				AddMessage(Lc.RegistryCleanerScanMachine & KeyName)
				AddMessage()
				If KeyName.ToLower() <> Lc.RegistryExclude1 AndAlso KeyName.ToLower() <> Lc.RegistryExclude2 AndAlso KeyName.ToLower() <> Lc.RegistryExclude3 AndAlso KeyName.ToLower() <> Lc.RegistryExclude4 Then
					StartCleaner(Registry.LocalMachine, Lc.RegistryMachinePrefix & KeyName)
					CleanSubKeys(Registry.LocalMachine, Lc.RegistryMachinePrefix & KeyName)
					If canDelete Then
						AddFoundItem(Lc.RegistryItemType, Lc.RegistryMachineItem & KeyName, "", "", Lc.RegistryItemAction)
					End If
					' Reset here so that a failure under one top-level subkey does not stop the
					' next one from being reported.
					canDelete = True
				End If
			Next
		Catch ex As AbortException
			Throw
		Catch ex As Exception
			ErrorLogger.LogError(ex)
		End Try
		Try
			RegKey = Registry.CurrentUser.OpenSubKey(Lc.RegistryRun)
			If RegKey Is Nothing Then
				Exit Sub
			End If
			userlist = RegKey.GetSubKeyNames()
			For j = 0 To userlist.Length - 1
				KeyName = userlist(j)
				AddMessage(Lc.RegistryCleanerScanUser & KeyName)
				AddMessage()
				If KeyName.ToLower() <> Lc.RegistryExclude1 AndAlso KeyName.ToLower() <> Lc.RegistryExclude2 AndAlso KeyName.ToLower() <> Lc.RegistryExclude3 AndAlso KeyName.ToLower() <> Lc.RegistryExclude4 Then
					StartCleaner(Registry.CurrentUser, Lc.RegistryUserPrefix & KeyName)
					CleanSubKeys(Registry.CurrentUser, Lc.RegistryUserPrefix & KeyName)
					If canDelete Then
						AddFoundItem(Lc.RegistryItemType, Lc.RegistryUserItem & KeyName, "", "", Lc.RegistryItemAction)
					End If
					canDelete = True
				End If
			Next
		Catch ex As AbortException
			Throw
		Catch ex As Exception
			ErrorLogger.LogError(ex)
		End Try
	End Sub

	Public Sub New()
		MyBase.New()
	End Sub

End Class
