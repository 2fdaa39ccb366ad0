Imports Microsoft.Win32

'Class for parsing software key from the registry
Public Class RegistrySoftwareScanner : Inherits RegistryTweakBase

#Region "Functions"

	#Region "Private functions"

		''' <summary>
		''' Function for parsing a software key
		''' </summary>
		''' <param name="Key">Registry key for parsing</param>
		''' <param name="KeyPath">Registry key path</param>
		Private Sub ParseKey(ByVal Key As RegistryKey, ByVal KeyPath As String)
			Try
				CheckStop()
				ReportWork("Software: " & KeyPath)
				' The flag is ANDed across the branch, so once any key in it fails HasNoValues it
				' stays False until ScanAllHives resets it.
				_doSoftware = _doSoftware And HasNoValues(Key, KeyPath)
			Catch ex As AbortException
				' A stop request must escape the general catch below, which would otherwise log it
				' and keep scanning.
				Throw
			Catch ex As Exception
				ErrorLogger.AppendError(ex)
			End Try
		End Sub

		''' <summary>
		''' Function for recursive parsing subkeys for the registry key
		''' </summary>
		''' <param name="Key">Registry key for parsing</param>
		''' <param name="KeyPath">Registry key path</param>
		Private Sub ParseSubKeys(ByVal Key As RegistryKey, ByVal KeyPath As String)
			Try
				' Exact, case-sensitive match, so only the top-level Wow6432Node branch is left
				' unwalked.
				If KeyPath <> "SOFTWARE\Wow6432Node" Then
					Using SoftSubKey As RegistryKey = Key.OpenSubKey(KeyPath)
						If Not SoftSubKey Is Nothing Then
							Dim SoftSubKeys As String() = SoftSubKey.GetSubKeyNames
							For Index As Integer = 0 To SoftSubKeys.Length - 1
								Dim SoftSubKeyName As String = SoftSubKeys(Index)
								' Per-subkey handler, so one failing subkey is logged and its siblings
								' are still scanned.
								Try
									CheckStop()
									ReportWork("Software: " & KeyPath & "\" & SoftSubKeyName)
									' Each child is checked before its own subkeys, giving a
									' depth-first walk.
									ParseKey(Key, (KeyPath & "\" & SoftSubKeyName))
									ParseSubKeys(Key, (KeyPath & "\" & SoftSubKeyName))
								Catch ex As AbortException
									Throw
								Catch ex As Exception
									ErrorLogger.AppendError(ex)
								End Try
							Next
						End If
					End Using
				End If
			Catch ex As AbortException
				Throw
			Catch ex As Exception
				ErrorLogger.AppendError(ex)
			End Try
		End Sub

	#End Region

	#Region "Public functions"

		''' <summary>
		''' Runs the software keys scan
		''' </summary>
		Protected Overrides Sub Execute()
			ScanAllHives()
		End Sub

		''' <summary>
		''' Function for parsing software keys
		''' </summary>
		Public Sub ScanAllHives()
			ReportWork("Software: SOFTWARE")
			CheckStop()
			Try
				Me._SoftwareKey = Registry.LocalMachine.OpenSubKey("SOFTWARE")
				If Not (Me._SoftwareKey Is Nothing) Then
					Dim Subkeys As String() = Me._SoftwareKey.GetSubKeyNames
					For Index As Integer = 0 To Subkeys.Length - 1
						_SoftKeyName = Subkeys(Index)
						ReportWork("Software: SOFTWARE\" & _SoftKeyName)
						CheckStop()
						' Lowercased so the skipped names match in any case; these branches are
						' never marked.
						Select Case _SoftKeyName.ToLower
							Case "microsoft", "policies", "windows 3.1 migration status", "classes", "wow6432node"
								Continue For
							Case Else
								ParseKey(Registry.LocalMachine, "SOFTWARE\" & _SoftKeyName)
								ParseSubKeys(Registry.LocalMachine, "SOFTWARE\" & _SoftKeyName)
								If _doSoftware Then
									ApplyTweak("HKEY_LOCAL_MACHINE", "SOFTWARE\" & _SoftKeyName, "", "", "Invalid Software")
								End If
								' Reset after each top-level key so every branch starts its check
								' from True.
								_doSoftware = True
						End Select
					Next
				End If
			Catch ex As AbortException
				Throw
			Catch ex As Exception
				ErrorLogger.AppendError(ex)
			Finally
				If Not (Me._SoftwareKey Is Nothing) Then Me._SoftwareKey.Close()
			End Try
			' Separate handler, so a failure in the machine hive still lets the user hive be
			' scanned.
			Try
				Me._SoftwareKey = Registry.CurrentUser.OpenSubKey("SOFTWARE")
				If Not (Me._SoftwareKey Is Nothing) Then
					Dim Subkeys As String() = Me._SoftwareKey.GetSubKeyNames
					For Index As Integer = 0 To Subkeys.Length - 1
						_SoftKeyName = Subkeys(Index)
						ReportWork("Software: SOFTWARE\" & _SoftKeyName)
						CheckStop()
						Select Case _SoftKeyName.ToLower
							Case "microsoft", "policies", "windows 3.1 migration status", "classes"
								Continue For
							Case Else
								ParseKey(Registry.CurrentUser, "SOFTWARE\" & _SoftKeyName)
								ParseSubKeys(Registry.CurrentUser, "SOFTWARE\" & _SoftKeyName)
								If _doSoftware Then
									ApplyTweak("HKEY_CURRENT_USER", "SOFTWARE\" & _SoftKeyName, "", "", "Invalid Software")
								End If
								_doSoftware = True
						End Select
					Next
				End If
			Catch ex As AbortException
				Throw
			Catch ex As Exception
				ErrorLogger.AppendError(ex)
			Finally
				If Not (Me._SoftwareKey Is Nothing) Then Me._SoftwareKey.Close()
			End Try
		End Sub

	#End Region

#End Region

End Class
