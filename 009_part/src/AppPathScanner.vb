' Scans the registry for entries to report through ApplyTweak, in three passes run by Execute:
' first the App Paths and Classes\Applications keys under HKEY_LOCAL_MACHINE, then the current
' user's whole Software tree, then the local machine's. App Paths entries are judged by folding
' HasNoValues over each entry and all its descendants into bx, while Applications entries are
' judged key by key with IsRegistryKeyEmpty. The Software walks recurse through ScanSubKeys, pass
' over the fixed set of paths chosen by IsSkippedPath, and test each value name and its string
' data with CommandPathResolver.IsLaunchableTarget. Value names under the UserAssist Count key are
' first decoded by DecodeValueName, which applies Rot13 to every character except CJK ones.
' Between levels the recursive walks hold only subkey names, and they reopen each descendant by
' its full path from the hive key.
Imports System.Text.RegularExpressions
Imports Microsoft.Win32

Public Class AppPathScanner
    Inherits RegistryTweakBase

    ''' <summary>
    ''' Builds the decoded name one character at a time. Characters that IsHanCharacter accepts are
    ''' copied unchanged, and every other character goes through Rot13, so "Pbageby" becomes
    ''' "Control" while a Han character stays itself. Any error other than AbortException yields an
    ''' empty string.
    ''' </summary>
    Private Shared Function DecodeValueName(ByVal value As String) As String
        Try
            Dim result As String = ""

            For Each ch As Char In value
                If IsHanCharacter(ch) Then
                    result &= ch
                Else
                    result &= Rot13(CStr(ch))
                End If
            Next

            Return result
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Returns True when the character falls in any block tested by IsCjkIdeograph or IsCjkSymbol.
    ''' An exception other than AbortException is swallowed and gives False.
    ''' </summary>
    Public Shared Function IsHanCharacter(ByVal value As Char) As Boolean
        Try
            If IsCjkIdeograph(value) OrElse IsCjkSymbol(value) Then
                Return True
            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Matches a single UTF-16 unit against three named Unicode blocks: CJK Unified Ideographs, its
    ''' Extension A, and Enclosed CJK Letters and Months. The anchors require the whole
    ''' one-character string to match. Ideographs stored as surrogate pairs are tested one half at a
    ''' time, so they never match.
    ''' </summary>
    Public Shared Function IsCjkIdeograph(ByVal value As Char) As Boolean
        If Regex.IsMatch(value.ToString(), "^[\p{IsCJKUnifiedIdeographs}\p{IsCJKUnifiedIdeographsExtensionA}\p{IsEnclosedCJKLettersandMonths}]$") Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Applies the same single-character test to the CJK Symbols and Punctuation block, which holds
    ''' characters such as the ideographic space and full stop.
    ''' </summary>
    Public Shared Function IsCjkSymbol(ByVal value As Char) As Boolean
        If Regex.IsMatch(value.ToString(), "^\p{IsCJKSymbolsandPunctuation}$") Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Decides whether ScanSubKeys leaves a key and its whole subtree unvisited. The path is
    ''' lowercased first, so the HKCU root "Software" and the HKLM root "SOFTWARE" both give the
    ''' "software\..." form the cases expect. Any path containing "wow6432" is skipped. Otherwise
    ''' the match must be exact: "Software\Microsoft\Windows\Help" is skipped, and its children are
    ''' avoided only because the walk never descends past the skipped parent.
    ''' </summary>
    Private Shared Function IsSkippedPath(ByVal path As String) As Boolean
        path = path.ToLower()

        If path.Contains("wow6432") Then
            Return True
        End If

        If path.ToLower() = "software\classes" Then
            Return True
        End If

        ' Each case is a full path from the hive's Software key, so a key of the same name under
        ' another parent, such as "software\foo\microsoft\speech", does not match.
        Select Case path
            Case "software\microsoft\windows\currentversion\explorer\fileexts"
                Return True
            Case "software\microsoft\windows\currentversion\uninstall"
                Return True
            Case "software\microsoft\windows\currentversion\explorer\menuorder\start menu2\programs"
                Return True
            Case "software\microsoft\windows nt\currentversion\drivers32"
                Return True
            Case "software\microsoft\windows nt\currentversion\fonts"
                Return True
            Case "software\microsoft\windows\help"
                Return True
            Case "software\microsoft\windows\html help"
                Return True
            Case "software\microsoft\windows\currentversion\shareddlls"
                Return True
            Case "software\microsoft\windows\currentversion\telephony\country list"
                Return True
            Case "software\microsoft\windows nt\currentversion\time zones"
                Return True
            Case "software\microsoft\windows\currentversion\control panel\cursors\schemes"
                Return True
            Case "software\microsoft\windows\shellnoroam\bagmru"
                Return True
            Case "software\microsoft\windows\shellnoroam\bags"
                Return True
            Case "software\microsoft\windows\shellnoroam\duibags"
                Return True
            Case "software\clients"
                Return True
            Case "software\microsoft\mmc"
                Return True
            Case "software\microsoft\.netframework"
                Return True
            Case "software\microsoft\tracing"
                Return True
            Case "software\microsoft\assistance"
                Return True
            Case "software\microsoft\cryptography"
                Return True
            Case "software\microsoft\ctf"
                Return True
            Case "software\microsoft\fusion"
                Return True
            Case "software\microsoft\internet explorer"
                Return True
            Case "software\microsoft\multimedia\wmplayer"
                Return True
            Case "software\microsoft\sideshow"
                Return True
            Case "software\microsoft\speech"
                Return True
            Case "software\microsoft\mediaplayer"
                Return True
            Case "software\microsoft\windows search"
                Return True
            Case "software\microsoft\windows\currentversion\sidebyside"
                Return True
            Case "software\microsoft\windows\currentversion\internet settings\zones"
                Return True
            Case "software\microsoft\windows\currentversion\installer"
                Return True
            Case "software\microsoft\windows\currentversion\xwizards"
                Return True
            Case "software\microsoft\windows\currentversion\media center\ime"
                Return True
            Case "software\microsoft\windows\currentversion\internet settings"
                Return True
            Case "software\microsoft\windows\currentversion\explorer\foldertypes"
                Return True
            Case "software\microsoft\windows\currentversion\component based servicing"
                Return True
            Case "software\microsoft\windows\currentversion\ext"
                Return True
            Case "software\microsoft\windows\currentversion\explorer"
                Return True
            Case "software\microsoft\windows\currentversion\winevt\channels"
                Return True
            Case "software\microsoft\windows nt\currentversion\schedule"
                Return True
            Case "software\wow6432node\classes"
                Return True
        End Select

        Return False
    End Function

    ''' <summary>
    ''' Shifts ASCII letters 13 places within their case and leaves every other code unchanged. For
    ''' example, 'a' (97) becomes 'n' (110), 'N' (78) becomes 'A' (65), and '5' stays '5'. Applying
    ''' it twice gives back the input. Errors other than AbortException return an empty string.
    ''' </summary>
    Private Shared Function Rot13(ByVal value As String) As String
        Try
            Dim result As String = ""

            For i As Integer = 0 To value.Length - 1
                Dim ch As Char = Convert.ToChar(value.Substring(i, 1))
                Dim code As Integer = Asc(ch)

                ' The four ranges are 97–109 for a–m, 110–122 for n–z, 65–77 for A–M and 78–90 for
                ' N–Z.
                If code >= 97 And code <= 109 Then
                    code += 13
                ElseIf code >= 110 And code <= 122 Then
                    code -= 13
                ElseIf code >= 65 And code <= 77 Then
                    code += 13
                ElseIf code >= 78 And code <= 90 Then
                    code -= 13
                End If

                result &= ChrW(code)
            Next

            Return result
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Reports the key at path under HKEY_LOCAL_MACHINE as an "Invalid AppPath" key when
    ''' IsRegistryKeyEmpty returns True. The hive name is fixed, which matches the only caller,
    ''' since it passes Registry.LocalMachine. Value name and data are left empty because the report
    ''' concerns the whole key.
    ''' </summary>
    Private Sub CheckAppKey(ByVal key As RegistryKey, ByVal path As String)
        Try
            If IsRegistryKeyEmpty(key, path) Then
                ApplyTweak("HKEY_LOCAL_MACHINE", path, "", "", Localizator.SG.Get(2226, "Invalid AppPath"), "key")
            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Walks depth-first under path, checking each child with CheckAppKey before visiting that
    ''' child's own descendants; the key at path itself is not checked. The opened key is closed as
    ''' soon as its subkey names are read, and each child is reopened from key by its full path, so
    ''' no handle stays open through the recursion.
    ''' </summary>
    Private Sub CheckAppKeysRecursive(ByVal key As RegistryKey, ByVal path As String)
        Dim subKey As RegistryKey = Nothing
        Dim subKeyName As String = Nothing
        Dim subKeyNames As String() = Nothing
        Dim i As Integer = 0

        Try
            If key IsNot Nothing Then
                subKey = key.OpenSubKey(path, False)

                If subKey IsNot Nothing Then
                    subKeyNames = subKey.GetSubKeyNames()
                    subKey.Close()
                    i = 0

                    Do While i < subKeyNames.Length
                        subKeyName = subKeyNames(i)

                        ' A failure on one child is caught here so that its siblings are still
                        ' visited. Only AbortException is passed upward, which stops the whole
                        ' walk.
                        Try
                            CheckAppKey(key, String.Concat(path, "\", subKeyName))
                            CheckAppKeysRecursive(key, String.Concat(path, "\", subKeyName))
                        Catch ex As AbortException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.c(ex)
                        End Try

                        i += 1
                    Loop
                End If
            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' bx is combined with And, so across one App Paths subtree it stays True only if HasNoValues
    ''' is True for every key visited.
    ''' </summary>
    Private Sub UpdateValueSet(ByVal key As RegistryKey, ByVal path As String)
        Try
            bx = bx And HasNoValues(key, path)
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same walk shape as CheckAppKeysRecursive, but each descendant feeds UpdateValueSet.
    ''' After the call, bx therefore reflects every key below path, while the key at path itself is
    ''' handled by the caller.
    ''' </summary>
    Private Sub UpdateValueSetRecursive(ByVal key As RegistryKey, ByVal path As String)
        Dim subKey As RegistryKey = Nothing
        Dim subKeyName As String = Nothing
        Dim subKeyNames As String() = Nothing
        Dim i As Integer = 0

        Try
            If key IsNot Nothing Then
                subKey = key.OpenSubKey(path, False)

                If subKey IsNot Nothing Then
                    subKeyNames = subKey.GetSubKeyNames()
                    subKey.Close()
                    i = 0

                    Do While i < subKeyNames.Length
                        subKeyName = subKeyNames(i)

                        Try
                            UpdateValueSet(key, String.Concat(path, "\", subKeyName))
                            UpdateValueSetRecursive(key, String.Concat(path, "\", subKeyName))
                        Catch ex As AbortException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.c(ex)
                        End Try

                        i += 1
                    Loop
                End If
            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads every value of the key at path and reports it as "Invalid Path" when
    ''' CommandPathResolver.IsLaunchableTarget returns True for its name or, failing that, for its
    ''' string data. At most one report is made per value.
    ''' </summary>
    Private Sub ScanKeyValues(ByVal key As RegistryKey, ByVal path As String)
        Dim valueName As String = Nothing
        Dim valueNames As String() = Nothing
        Dim i As Integer = 0

        Try
            k(String.Concat("Path: ", path))
            ' The key held from the previous call is closed before being replaced, because this
            ' method runs once for each visited key.
            If ae IsNot Nothing Then ae.Close()
            ae = key.OpenSubKey(path, False)

            If ae IsNot Nothing Then
                valueNames = ae.GetValueNames()
                i = 0

                Do While i < valueNames.Length
                    valueName = valueNames(i)

                    Try
                        ' Only String and ExpandString data are kept. GetValue expands environment
                        ' variables in ExpandString data by default, so "%SystemRoot%\x.exe" is
                        ' tested in its expanded form. Other kinds, and any failed read, leave the
                        ' data empty, so only the name is tested.
                        If ae.GetValueKind(valueName) = RegistryValueKind.String OrElse ae.GetValueKind(valueName) = RegistryValueKind.ExpandString Then
                            ad = CStr(ae.GetValue(valueName))
                        Else
                            ad = ""
                        End If
                    Catch ex As AbortException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                        ad = ""
                    End Try

                    Try
                        ' The name is tested first, and the data only when the name does not pass
                        ' and is non-empty. A value whose name and data would both pass is
                        ' therefore reported once.
                        If CommandPathResolver.IsLaunchableTarget(valueName) Then
                            ApplyTweak(key.Name, path, valueName, ad, Localizator.SG.Get(2227, Localizator.SG.Get(2227, Localizator.SG.Get(2227, "Invalid Path"))), "value")
                            g()
                        ElseIf ad <> "" AndAlso CommandPathResolver.IsLaunchableTarget(ad) Then
                            ApplyTweak(key.Name, path, valueName, ad, Localizator.SG.Get(2227, Localizator.SG.Get(2227, Localizator.SG.Get(2227, "Invalid Path"))), "value")
                            g()
                        End If
                    Catch ex As AbortException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try

                    i += 1
                Loop
            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Recursively visits every subkey below path that IsSkippedPath does not exclude, scanning
    ''' each visited key's values before its children. A skipped key's whole subtree is left out.
    ''' </summary>
    Private Sub ScanSubKeys(ByVal key As RegistryKey, ByVal path As String)
        Dim subKeyName As String = Nothing
        Dim subKeyNames As String() = Nothing
        Dim i As Integer = 0

        Try
            ' The key is opened read-only, as only its subkey names are read.
            Dim subKey As RegistryKey = key.OpenSubKey(path, False)

            If subKey IsNot Nothing Then
                subKeyNames = subKey.GetSubKeyNames()
                subKey.Close()
                i = 0

                Do While i < subKeyNames.Length
                    subKeyName = subKeyNames(i)

                    Try
                        If Not IsSkippedPath(String.Concat(path, "\", subKeyName)) Then
                            k(String.Concat("Path: ", path, "\", subKeyName))
                            g()

                            ' With an empty path, the child's full path is just its name, with no
                            ' leading backslash.
                            If path = "" Then
                                ScanKeyValues(key, subKeyName)
                                ScanSubKeys(key, subKeyName)
                            Else
                                ' The UserAssist Count key is matched by suffix, so it is found
                                ' under any parent. Its values go to ScanValues, which decodes the
                                ' names before testing them, instead of ScanKeyValues. Its subkeys
                                ' are walked either way.
                                If String.Concat(path, "\", subKeyName).ToLower().EndsWith("userassist\{75048700-ef1f-11d0-9888-006097deacf9}\count") Then
                                    ScanValues(key, String.Concat(path, "\", subKeyName))
                                Else
                                    ScanKeyValues(key, String.Concat(path, "\", subKeyName))
                                End If

                                ScanSubKeys(key, String.Concat(path, "\", subKeyName))
                            End If
                        End If
                    Catch ex As AbortException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try

                    i += 1
                Loop
            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the App Paths and Applications checks first, then the current user's Software tree,
    ''' then the local machine's.
    ''' </summary>
    Protected Overrides Sub Execute()
        ScanAppPaths()

        ScanHive(Registry.CurrentUser, "Software")
        ScanHive(Registry.LocalMachine, "SOFTWARE")
    End Sub

    ''' <summary>
    ''' Scans the values of the root key itself before walking its subtree, because ScanSubKeys only
    ''' scans the children it visits.
    ''' </summary>
    Public Sub ScanHive(ByVal key As RegistryKey, ByVal path As String)
        ScanKeyValues(key, path)
        ScanSubKeys(key, path)
    End Sub

    ''' <summary>
    ''' Makes two passes over HKEY_LOCAL_MACHINE. An App Paths entry is reported as an invalid key
    ''' when HasNoValues returns True for it and for all of its descendants. Each
    ''' Classes\Applications entry is checked descendant by descendant through
    ''' CheckAppKeysRecursive.
    ''' </summary>
    Public Sub ScanAppPaths()
        Dim appPathNames As String() = Nothing
        Dim appPathIndex As Integer = 0
        Dim applicationNames As String() = Nothing
        Dim applicationIndex As Integer = 0

        k("Applicaton Path: SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths")
        g()

        Try
            ' The key is opened with write access. If that open throws, the catch below logs it
            ' and its Return also skips the Applications pass.
            ae = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths", True)

            If ae IsNot Nothing Then
                appPathNames = ae.GetSubKeyNames()
                appPathIndex = 0

                Do While appPathIndex < appPathNames.Length
                    ac = appPathNames(appPathIndex)
                    k(String.Concat("Applicaton Path: SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\", ac))
                    g()
                    UpdateValueSet(Registry.LocalMachine, String.Concat("SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\", ac))
                    UpdateValueSetRecursive(Registry.LocalMachine, String.Concat("SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\", ac))

                    ' bx is still True only if HasNoValues returned True for every key in this
                    ' entry's subtree. For example, True for the entry but False for one child
                    ' leaves bx False, and nothing is reported.
                    If bx Then
                        ApplyTweak("HKEY_LOCAL_MACHINE", String.Concat("SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\", ac), "", "", Localizator.SG.Get(2226, "Invalid AppPath"), "key")
                    End If

                    ' bx is reset so that the next entry starts from True instead of inheriting
                    ' this entry's result. The first entry relies on bx already being True when
                    ' the loop starts.
                    bx = True
                    appPathIndex += 1
                Loop
            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
            Return
        End Try

        k("Applicaton Path: SOFTWARE\Classes\Applications")
        g()

        Try
            ae = Registry.LocalMachine.OpenSubKey("SOFTWARE\Classes\Applications", True)

            If ae IsNot Nothing Then
                applicationNames = ae.GetSubKeyNames()
                applicationIndex = 0

                Do While applicationIndex < applicationNames.Length
                    ac = applicationNames(applicationIndex)
                    k(String.Concat("Applicaton Path: SOFTWARE\Classes\Applications\", ac))
                    g()
                    ' Only the descendants of each application key are checked, not the
                    ' application key itself.
                    CheckAppKeysRecursive(Registry.LocalMachine, String.Concat("SOFTWARE\Classes\Applications\", ac))
                    applicationIndex += 1
                Loop
            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Scans the values of a key whose names are encoded. Each name is decoded by DecodeValueName,
    ''' and the decoded text is tested with CommandPathResolver.IsLaunchableTarget. A passing value
    ''' is reported with its raw name, which is how the value is stored, and with the decoded text
    ''' as its data. The stored data itself is never read.
    ''' </summary>
    Public Sub ScanValues(ByVal key As RegistryKey, ByVal path As String)
        Dim valueNames As String() = Nothing
        Dim i As Integer = 0

        Try
            ' If this key cannot be opened for writing, the exception is caught below and none of
            ' its values is tested.
            ae = key.OpenSubKey(path, True)

            If ae IsNot Nothing Then
                valueNames = ae.GetValueNames()
                i = 0

                Do While i < valueNames.Length
                    ac = valueNames(i)
                    k(String.Concat("Path: ", path, "\", ac))
                    g()

                    Try
                        ad = DecodeValueName(ac)

                        If CommandPathResolver.IsLaunchableTarget(ad) Then
                            ApplyTweak(key.Name, path, ac, ad, Localizator.SG.Get(2227, Localizator.SG.Get(2227, Localizator.SG.Get(2227, "Invalid Path"))), "value")
                        End If
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try

                    i += 1
                Loop
            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

End Class
