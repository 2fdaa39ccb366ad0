' Walks HKEY_CLASSES_ROOT and the current user's Explorer FileExts key. It checks file-extension
' and file-type entries for empty keys, empty default values, and references to CLSIDs, ProgIDs or
' Applications keys that do not exist, and passes each hit to ApplyTweak with hive, key path,
' value name, data and a label. Execute runs ScanFileExtensions and then ValidateOpenWithLists;
' ScanFileExtensions descends into each class key through pairs of methods, one inspecting a
' single key and one recursing through its subkeys. The shared flags az, ba and bb are reset
' before a walk and read after it to decide whether a whole entry is reported, so those walks must
' run one at a time. Handlers that name AbortException rethrow it, and other exceptions are logged
' so the scan continues.
Imports Microsoft.Win32

Public Class FileAssociationValidator
	Inherits RegistryTweakBase

	''' <summary>
	''' Looks up HKCR\CLSID\ plus classId exactly as given, so callers pass the braced form. A
	''' failure other than AbortException is logged and returns False, which makes callers report
	''' the reference as missing.
	''' </summary>
	Private Shared Function IsClassExist(ByVal classId As String) As Boolean
		Try
			If Not SubKeyExists(Registry.ClassesRoot, "CLSID\" & classId) Then
				Return False
			Else
				Return True
			End If
		Catch ex As AbortException
			Throw
		Catch ex As Exception
			ErrorLogger.c(ex)
			Return False
		End Try
	End Function

	''' <summary>
	''' Scans the named values of one HKCR key in an extension's tree. Each String-kind value with
	''' non-empty data sets az, and data for which CommandPathResolver.IsLaunchableTarget returns
	''' True goes to ApplyTweak under the Invalid File Type label.
	''' </summary>
	Private Sub ProcessRegKeys3(ByVal keyPath As String)
		Dim value As String
		Dim names As String()
		Dim i As Integer

		k(String.Concat("File Type: ", keyPath))
		g()

		Try
			ae = Registry.ClassesRoot.OpenSubKey(keyPath)

			If Not ae Is Nothing Then
				names = ae.GetValueNames()
				i = 0

				While i < names.Length
					value = names(i)
					' Reset for every value, so a failed read or a non-string kind leaves ad empty
					' and the value is skipped instead of reusing the previous value's data.
					ad = ""

					Try
						If ae.GetValueKind(value) = RegistryValueKind.String Then
							ad = CStr(ae.GetValue(value, ""))
						End If
					Catch ex As AbortException
						Throw
					Catch ex As Exception
						ErrorLogger.c(ex)
					End Try

					If ad <> "" Then
						az = True
						If CommandPathResolver.IsLaunchableTarget(ad) Then
							ApplyTweak("HKEY_CLASSES_ROOT", keyPath, value, ad, Localizator.SG.Get(2229, "Invalid File Type"))
						End If
					End If
					i += 1
				End While
			End If
		Catch ex As AbortException
			Throw
		Catch ex As Exception
			ErrorLogger.c(ex)
		End Try
	End Sub

	''' <summary>
	''' Depth-first walk below keyPath. Each child is scanned by ProcessRegKeys3 before its own
	''' children, so with the direct call from ScanFileExtensions every key in the tree is scanned
	''' once. For example, .txt\ShellNew is scanned and then walked. The parent is closed before
	''' recursing, and a missing key ends that branch.
	''' </summary>
	Private Sub ProcessRegKeys2(ByVal keyPath As String)
		Dim fileTypes As String()
		Dim i As Integer

		Try
			Dim fileTypesKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath)
			Dim tmpRegkey As String

			If Not fileTypesKey Is Nothing Then
				fileTypes = fileTypesKey.GetSubKeyNames()
				fileTypesKey.Close()
				i = 0

				While i < fileTypes.Length
					tmpRegkey = fileTypes(i)

					ProcessRegKeys3(String.Concat(keyPath, "\", tmpRegkey))
					ProcessRegKeys2(String.Concat(keyPath, "\", tmpRegkey))
					g()

					i += 1
				End While
			End If
		Catch ex As AbortException
			Throw
		Catch ex As Exception
			ErrorLogger.c(ex)
		End Try
	End Sub

	''' <summary>
	''' Stores the HasNoValues result for one subkey in bb. ProcessCurrentUserRegKeys2 reads it to
	''' decide whether to continue.
	''' </summary>
	Private Sub curuser_filetypes(ByVal keyPath As String)
		bb = HasNoValues(Registry.CurrentUser, keyPath)
	End Sub

	''' <summary>
	''' Walks the subkeys of a FileExts entry depth-first while bb stays True. curuser_filetypes
	''' sets bb for each child, and the shared flag carries into the recursion, so once HasNoValues
	''' returns False for any visited key, every enclosing level also stops. bb therefore ends True
	''' only when HasNoValues was True for every descendant.
	''' </summary>
	Private Sub ProcessCurrentUserRegKeys2(ByVal keyPath As String)
		Dim tmpRegkey As String
		Dim fileTypes As String()
		Dim i As Integer

		Try
			Dim fileTypesKey As RegistryKey = Registry.CurrentUser.OpenSubKey(keyPath)

			If Not fileTypesKey Is Nothing Then
				fileTypes = fileTypesKey.GetSubKeyNames()
				i = 0

				While i < fileTypes.Length
					tmpRegkey = fileTypes(i)

					' Checked before the child is processed, so a False set by the previous child
					' or its subtree ends the loop.
					If Not bb Then
						Exit While
					End If

					curuser_filetypes(String.Concat(keyPath, "\", tmpRegkey))
					ProcessCurrentUserRegKeys2(String.Concat(keyPath, "\", tmpRegkey))
					g()
					i += 1
				End While
			End If
		Catch ex As AbortException
			Throw
		Catch ex As Exception
			ErrorLogger.c(ex)
		End Try
	End Sub

	''' <summary>
	''' Checks one HKCR key below a non-extension type by the last segment of its path. DefaultIcon,
	''' command, CLSID and CurVer keys need a non-empty default, and CLSID and CurVer also need an
	''' existing target key. ShellNew, open, print and printto must not be empty, and children of
	''' contextmenuhandlers must be or name an existing CLSID. Then its string values are scanned
	''' like ProcessRegKeys3 does, setting ba instead of az.
	''' </summary>
	Private Sub ProcessCurrentUserRegKeys3(ByVal keyPath As String)
		Dim subKeys As RegistryKey
		Dim subKeyName As String
		Dim subKey As RegistryKey
		Dim value As String
		Dim subKeyNames As String()
		Dim i As Integer
		Dim names As String()
		Dim i2 As Integer

		k(String.Concat("File Type: ", keyPath))
		g()

		Try
			Dim defaultValue As String
			Dim key As RegistryKey
			' Guards the default-value checks: if the read failed, defaultValue stays empty and
			' would otherwise be reported as a null entry.
			Dim defaultRead As Boolean = True

			defaultValue = ""

			Try
				key = Registry.ClassesRoot.OpenSubKey(keyPath)
				If Not key Is Nothing Then
					defaultValue = CStr(key.GetValue("", ""))
					key.Close()
				End If
			Catch ex As Exception
				ErrorLogger.c(ex)
				defaultRead = False
			End Try

			Try
				' Suffixes are compared lower-cased and include the backslash, so \Command matches
				' while a key named mycommand does not.
				If defaultRead AndAlso keyPath.ToLower().EndsWith("\defaulticon") Then
					If defaultValue = "" Then
						ApplyTweak("HKEY_CLASSES_ROOT", keyPath, "", "", Localizator.SG.Get(2210, "Null DefaultIcon"))
					End If
				End If

				If defaultRead AndAlso keyPath.ToLower().EndsWith("\command") Then
					If defaultValue = "" Then
						ApplyTweak("HKEY_CLASSES_ROOT", keyPath, "", "", Localizator.SG.Get(2230, "Null Command"))
					End If
				End If

				If defaultRead AndAlso keyPath.ToLower().EndsWith("\clsid") Then
					If defaultValue = "" Then
						ApplyTweak("HKEY_CLASSES_ROOT", keyPath, "", "", Localizator.SG.Get(2231, "Null FileType CLSID"))
					ElseIf defaultValue.StartsWith("{") AndAlso defaultValue.EndsWith("}") Then
						If IsClassExist(defaultValue) = False Then
							ApplyTweak("HKEY_CLASSES_ROOT", keyPath, "", "", Localizator.SG.Get(2232, "Null CLSID"))
						End If
					End If
				End If

				If defaultRead AndAlso keyPath.ToLower().EndsWith("\curver") Then
					If defaultValue = "" Then
						ApplyTweak("HKEY_CLASSES_ROOT", keyPath, "", "", Localizator.SG.Get(2233, "Null CurVer"))
					ElseIf Not SubKeyExists(Registry.ClassesRoot, defaultValue) Then
						ApplyTweak("HKEY_CLASSES_ROOT", keyPath, "", defaultValue, Localizator.SG.Get(2234, "Invalid CurVer"))
					End If
				End If

				If keyPath.ToLower().EndsWith("\shellnew") AndAlso IsRegistryKeyEmpty(Registry.ClassesRoot, keyPath) Then
					ApplyTweak("HKEY_CLASSES_ROOT", keyPath, "", "", Localizator.SG.Get(2235, "Null ShellNew"))
				End If

				If keyPath.ToLower().EndsWith("\open") AndAlso IsRegistryKeyEmpty(Registry.ClassesRoot, keyPath) Then
					ApplyTweak("HKEY_CLASSES_ROOT", keyPath, "", "", Localizator.SG.Get(2236, "Null Open"))
				End If

				If keyPath.ToLower().EndsWith("\print") AndAlso IsRegistryKeyEmpty(Registry.ClassesRoot, keyPath) Then
					ApplyTweak("HKEY_CLASSES_ROOT", keyPath, "", "", Localizator.SG.Get(2237, "Null Print"))
				End If

				If keyPath.ToLower().EndsWith("\printto") AndAlso IsRegistryKeyEmpty(Registry.ClassesRoot, keyPath) Then
					ApplyTweak("HKEY_CLASSES_ROOT", keyPath, "", "", Localizator.SG.Get(2238, "Null PrintTo"))
				End If

				If keyPath.ToLower().EndsWith("\contextmenuhandlers") Then
					subKeys = Registry.ClassesRoot.OpenSubKey(keyPath)

					If Not subKeys Is Nothing Then
						subKeyNames = subKeys.GetSubKeyNames()
						subKeys.Close()
						i = 0

						While i < subKeyNames.Length
							subKeyName = subKeyNames(i)

							' A braced subkey name is itself the CLSID. Otherwise the subkey's
							' default must carry it: an empty default is reported, and a
							' non-braced default is not checked.
							If subKeyName.StartsWith("{") AndAlso subKeyName.EndsWith("}") Then
								If Not SubKeyExists(Registry.ClassesRoot, String.Concat("CLSID\", subKeyName)) Then
									ApplyTweak("HKEY_CLASSES_ROOT", String.Concat(keyPath, "\", subKeyName), "", "", "Null ContextMenuHandlers")
								End If
							Else
								subKey = Registry.ClassesRoot.OpenSubKey(String.Concat(keyPath, "\", subKeyName))

								If Not subKey Is Nothing Then
									' defaultValue is reused here; the checks that needed this
									' key's own default have already run.
									defaultValue = CStr(subKey.GetValue("", ""))
									subKey.Close()

									If defaultValue = "" Then
										ApplyTweak("HKEY_CLASSES_ROOT", String.Concat(keyPath, "\", subKeyName), "", "", "Null ContextMenuHandlers")
									ElseIf defaultValue.StartsWith("{") AndAlso defaultValue.EndsWith("}") Then
										If Not SubKeyExists(Registry.ClassesRoot, String.Concat("CLSID\", defaultValue)) Then
											ApplyTweak("HKEY_CLASSES_ROOT", String.Concat(keyPath, "\", subKeyName), "", defaultValue, "Invalid ContextMenuHandlers")
										End If
									End If
								End If
							End If

							i += 1
						End While
					End If
				End If
			Catch ex As AbortException
				Throw
			Catch ex As Exception
				ErrorLogger.c(ex)
			End Try

			' The value scan reopens the key on its own, so it still runs after the checks above
			' threw and were logged.
			ae = Registry.ClassesRoot.OpenSubKey(keyPath)

			If Not ae Is Nothing Then
				names = ae.GetValueNames()
				i2 = 0

				While i2 < names.Length
					value = names(i2)
					ad = ""

					Try
						If ae.GetValueKind(value) = RegistryValueKind.String Then
							ad = CStr(ae.GetValue(value, ""))
						End If
					Catch ex As AbortException
						Throw
					Catch ex As Exception
						ErrorLogger.c(ex)
					End Try

					If ad <> "" Then
						' Tells ScanFileExtensions that this type's tree holds at least one
						' non-empty string value.
						ba = True
						If CommandPathResolver.IsLaunchableTarget(ad) Then
							ApplyTweak("HKEY_CLASSES_ROOT", keyPath, value, ad, Localizator.SG.Get(2239, "Invalid FileType"))
						End If
					End If

					i2 += 1
				End While
			End If
		Catch ex As AbortException
			Throw
		Catch ex As Exception
			ErrorLogger.c(ex)
		End Try
	End Sub

	''' <summary>
	''' Same depth-first walk as ProcessRegKeys2, but for non-extension types, so each descendant is
	''' checked by ProcessCurrentUserRegKeys3 and feeds ba.
	''' </summary>
	Private Sub ProcessClassesRootRegKeys(ByVal keyPath As String)
		Dim fileTypes As String()
		Dim i As Integer

		Try
			Dim fileTypesKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath)
			Dim tmpRegkey As String

			If Not fileTypesKey Is Nothing Then
				fileTypes = fileTypesKey.GetSubKeyNames()
				i = 0

				While i < fileTypes.Length
					tmpRegkey = fileTypes(i)

					ProcessCurrentUserRegKeys3(String.Concat(keyPath, "\", tmpRegkey))
					ProcessClassesRootRegKeys(String.Concat(keyPath, "\", tmpRegkey))
					g()

					i += 1
				End While
			End If
		Catch ex As AbortException
			Throw
		Catch ex As Exception
			ErrorLogger.c(ex)
		End Try
	End Sub

	Protected Overrides Sub Execute()
		ScanFileExtensions()
		ValidateOpenWithLists()
	End Sub

	''' <summary>
	''' Runs two passes. First, each top-level HKCR key outside the skip list is checked. An empty
	''' key is reported outright, and a dotted extension with a default must point at an existing
	''' HKCR key. An extension without a default, or any other name, is reported only when no key in
	''' its tree has a non-empty string value. Second, each HKCU FileExts entry is reported if
	''' empty, or if neither it nor any descendant has values.
	''' </summary>
	Public Sub ScanFileExtensions()
		Dim extensions As String()
		Dim i2 As Integer

		k("File Type: ClassesRoot")
		g()

		Try
			Dim fileTypes As String() = Registry.ClassesRoot.GetSubKeyNames()
			Dim i As Integer = 0

			While i < fileTypes.Length
				ac = fileTypes(i)

				Try
					' Names are compared lower-cased, so CLSID, Interface or WOW6432Node are
					' skipped in any casing, along with the * key.
					If Not (ac.ToLower() = "clsid" OrElse ac.ToLower() = "interface" OrElse ac.ToLower() = "typelib" OrElse ac.ToLower() = "local settings" OrElse ac.ToLower() = "wow6432node" OrElse ac.ToLower() = "record" OrElse ac.ToLower() = "*" OrElse ac.ToLower() = "licenses") Then
						k(String.Concat("File Type: ClassesRoot\", ac))
						g()

						If IsRegistryKeyEmpty(Registry.ClassesRoot, ac) Then
							ApplyTweak("HKEY_CLASSES_ROOT", ac, "", "", "Null FileType")
						ElseIf ac.StartsWith(".") Then
							ae = Registry.ClassesRoot.OpenSubKey(ac)

							If Not ae Is Nothing Then
								If ae.GetValue("", "") <> "" Then
									' Example: .txt with default txtfile passes only if
									' HKCR\txtfile exists; otherwise the extension is reported
									' with txtfile as data.
									If Not SubKeyExists(Registry.ClassesRoot, CStr(ae.GetValue("", ""))) Then
										ApplyTweak("HKEY_CLASSES_ROOT", ac, "", CStr(ae.GetValue("", "")), "Invalid File Extension")
									End If
								Else
									' Cleared before both walks. ProcessRegKeys3 scans the
									' extension key itself and ProcessRegKeys2 every key below it,
									' and any non-empty string value sets az back to True.
									az = False
									ProcessRegKeys3(ac)
									ProcessRegKeys2(ac)

									If Not az Then
										ApplyTweak("HKEY_CLASSES_ROOT", ac, "", "", Localizator.SG.Get(2240, "Null File Extension"))
									End If
								End If
							End If
						Else
							' Same pattern for other types: ba is cleared, the key and its whole
							' tree are checked, and the type is reported only if no string value
							' set ba.
							ba = False
							ProcessCurrentUserRegKeys3(ac)
							ProcessClassesRootRegKeys(ac)

							If Not ba Then
								ApplyTweak("HKEY_CLASSES_ROOT", ac, "", "", Localizator.SG.Get(2241, "Null File Type"))
							End If
						End If
					End If
				Catch ex As AbortException
					Throw
				Catch ex As Exception
					ErrorLogger.c(ex)
				End Try

				i += 1
			End While
		Catch ex As AbortException
			Throw
		Catch ex As Exception
			ErrorLogger.c(ex)
		End Try

		k("File Type: HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts")
		g()

		Try
			Dim fileExtsKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts")

			If Not fileExtsKey Is Nothing Then
				extensions = fileExtsKey.GetSubKeyNames()
				i2 = 0

				While i2 < extensions.Length
					ac = extensions(i2)

					Try
						k(String.Concat("File Type: HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\", ac))
						g()

						If IsRegistryKeyEmpty(Registry.CurrentUser, String.Concat("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\", ac)) Then
							ApplyTweak("HKEY_CURRENT_USER", String.Concat("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\", ac), "", "", "Invalid FileExt")
						ElseIf HasNoValues(Registry.CurrentUser, String.Concat("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\", ac)) Then
							ProcessCurrentUserRegKeys2(String.Concat("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\", ac))

							If bb Then
								ApplyTweak("HKEY_CURRENT_USER", String.Concat("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\", ac), "", "", "Invalid FileExt")
							End If

							' Reset so the next entry starts with bb True; a False left over would
							' make ProcessCurrentUserRegKeys2 stop at once and suppress the
							' report.
							bb = True
						End If
					Catch ex As AbortException
						Throw
					Catch ex As Exception
						ErrorLogger.c(ex)
					End Try

					i2 += 1
				End While
			End If
		Catch ex As AbortException
			Throw
		Catch ex As Exception
			ErrorLogger.c(ex)
		End Try
	End Sub

	''' <summary>
	''' For each HKCU FileExts entry, checks OpenWithList and OpenWithProgids. OpenWithList data
	''' must name a key under HKCR\Applications, and each OpenWithProgids value name must exist as
	''' an HKCR key. An entry where neither subkey exists with values is reported as a whole.
	''' </summary>
	Public Sub ValidateOpenWithLists()
		Dim extensions As String() = Nothing
		Dim i As Integer = 0
		Dim openWithList_found As Boolean = False
		Dim openWithProgids_found As Boolean = False
		Dim value As String = Nothing
		Dim defaultvalue As String = Nothing
		Dim value_progId As String = Nothing
		Dim values As String() = Nothing
		Dim i2 As Integer = 0
		Dim openWithProgids_values As String() = Nothing
		Dim i3 As Integer = 0

		k("File Extension: Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts")
		g()

		Try
			Dim openWithList As RegistryKey
			Dim openWithProgids As RegistryKey

			ae = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts")

			' --- Begin Check fileExts ---
			If Not ae Is Nothing Then
				extensions = ae.GetSubKeyNames()
				i = 0

				While i < extensions.Length
					' Reset per entry. Each flag becomes True when its subkey exists and
					' HasNoValues returns False, whether or not its values then pass.
					openWithList_found = False
					openWithProgids_found = False
					ac = extensions(i)

					k(String.Concat("File Extension: Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\", ac))
					g()

					' --- Begin Check fileExts/fileType/OpenWithList ---
					Try
						openWithList = Registry.CurrentUser.OpenSubKey(String.Concat("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\", ac, "\OpenWithList"))

						If Not openWithList Is Nothing Then
							If Not HasNoValues(Registry.CurrentUser, String.Concat("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\", ac, "\OpenWithList")) Then
								openWithList_found = True
								values = openWithList.GetValueNames()
								i2 = 0

								While i2 < values.Length
									value = values(i2)

									Try
										' MRUList is skipped in any casing; every other value's
										' data is treated as an application name, and empty data
										' is reported.
										If value.ToLower() <> "mrulist" Then
											defaultvalue = CStr(openWithList.GetValue(value, ""))

											If defaultvalue = "" Then
												ApplyTweak("HKEY_CURRENT_USER", String.Concat("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\", ac, "\OpenWithList"), value, "", "Invalid File Extension")
											ElseIf Not SubKeyExists(Registry.ClassesRoot, "Applications\" & defaultvalue) Then
												ApplyTweak("HKEY_CURRENT_USER", String.Concat("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\", ac, "\OpenWithList"), value, defaultvalue, "Invalid File Extension")
											End If
										End If
									Catch ex As AbortException
										Throw
									Catch ex As Exception
										ErrorLogger.c(ex)
									End Try

									i2 += 1
								End While
							End If
							openWithList.Close()
						End If
					Catch ex As AbortException
						Throw
					Catch ex As Exception
						ErrorLogger.c(ex)
					End Try
					' --- End Check fileExts/fileType/OpenWithList ---

					' --- Begin Check fileExts/fileType/OpenWithProgids ---
					Try
						openWithProgids = Registry.CurrentUser.OpenSubKey(String.Concat("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\", ac, "\OpenWithProgids"))

						If Not openWithProgids Is Nothing Then
							If Not HasNoValues(Registry.CurrentUser, String.Concat("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\", ac, "\OpenWithProgids")) Then
								openWithProgids_found = True
								openWithProgids_values = openWithProgids.GetValueNames()
								i3 = 0

								While i3 < openWithProgids_values.Length
									value_progId = openWithProgids_values(i3)

									Try
										' Only the value name is used, and its data is ignored.
										' For example, a value named txtfile requires
										' HKCR\txtfile.
										If Not SubKeyExists(Registry.ClassesRoot, value_progId) Then
											ApplyTweak("HKEY_CURRENT_USER", String.Concat("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\", ac, "\OpenWithProgids"), value_progId, "", "Invalid File Extension")
										End If
									Catch ex As AbortException
										Throw
									Catch ex As Exception
										ErrorLogger.c(ex)
									End Try

									i3 += 1
								End While
							End If
							openWithProgids.Close()
						End If
					Catch ex As AbortException
						Throw
					Catch ex As Exception
						ErrorLogger.c(ex)
					End Try
					' --- End Check fileExts/fileType/OpenWithProgids ---

					If Not openWithList_found AndAlso Not openWithProgids_found Then
						ApplyTweak("HKEY_CURRENT_USER", String.Concat("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\", ac), "", "", "Invalid File Extension")
					End If

					i += 1
				End While
			End If
			' --- End Check fileExts ---
		Catch ex As AbortException
			Throw
		Catch ex As Exception
			ErrorLogger.c(ex)
		End Try
	End Sub
End Class
