' Scans registry keys for values whose name or text resolves to something launchable, and reports
' each hit through Notify. ScanAllHives runs ScanLocalMachine first, then calls ScanKey on the
' current-user and local-machine roots with the same sub path. ScanKey checks a key's own values
' with CheckValues, then ScanSubKeys walks its descendants: it prunes excluded paths and sends
' keys whose path ends in a given string to ScanKeyValues, which ROT13-decodes value names before
' testing them. Every path fragment and pattern comes from Module1.a. Each test goes through
' CommandPathResolver.IsLaunchableTarget. The methods share the inherited fields ah, ag, af and
' aw, so each call overwrites what the previous one left there.
Imports Microsoft.Win32
Imports System.Text.RegularExpressions

Public Class RegistryAutorunScanner
    Inherits RegistryProbeBase

#Region "Функции"

    ''' <summary>
    ''' Builds the result one character at a time. Characters matching the separator or letter
    ''' pattern are copied unchanged, and every other character goes through Rot13. Empty input
    ''' returns an empty string because the loop never runs. Any failure also returns an empty
    ''' string, for example when text is Nothing.
    ''' </summary>
    Private Shared Function DecodeRot13Name(ByVal text As String) As String
        Dim result As String = ""
        ' As in every method here, a RetryableException is rethrown to the caller. Any other
        ' exception goes to ErrorLogger.c, and the method falls back to its default result.
        Try
            Dim source As String = text
            Dim index As Integer = 0
            Dim length As Integer = source.Length
            While index < length
                Dim ch As Char = source(index)
                If IsSkippableChar(ch) Then
                    result &= ch
                Else
                    ' Rot13 takes a String, so the Char is widened to a one-character string and
                    ' the returned string is appended whole.
                    result &= Rot13(ch)
                End If
                index += 1
            End While
            Return result
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' True when the character matches either pattern. If a check throws, for instance on a bad
    ''' pattern, the error is logged and the character counts as not skippable, so DecodeRot13Name
    ''' rotates it.
    ''' </summary>
    Public Shared Function IsSkippableChar(ByVal ch As Char) As Boolean
        Try
            If IsSeparatorChar(ch) OrElse IsLetterChar(ch) Then
                Return True
            End If
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Tests the character, as a one-character string, against the regex pattern at Module1.a index
    ''' 0. Regex.IsMatch throws on an invalid pattern, and IsSkippableChar catches that.
    ''' </summary>
    Public Shared Function IsSeparatorChar(ByVal ch As Char) As Boolean
        If Regex.IsMatch(ch.ToString(), Module1.a("", 0)) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Same test as IsSeparatorChar, but with the pattern at Module1.a index 12.
    ''' </summary>
    Public Shared Function IsLetterChar(ByVal ch As Char) As Boolean
        If Regex.IsMatch(ch.ToString(), Module1.a("", 12)) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' True when the lowercased path contains the string at Module1.a index 8 or equals one of the
    ''' case strings. A True result makes ScanSubKeys skip that key together with its whole subtree.
    ''' </summary>
    Private Shared Function IsExcludedKey(ByVal keyPath As String) As Boolean
        ' Only the local parameter is reassigned, so the caller's path keeps its original casing.
        keyPath = keyPath.ToLower()
        If keyPath.Contains(Module1.a("", 8)) Then
            Return True
        End If
        ' Every case returns True, so the order of the cases does not change the result.
        Select Case keyPath
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
            Case Module1.a("", 8)
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Rotates ASCII letters by 13 within their own case and leaves every other character alone, so
    ''' applying it twice restores the text. Examples: 'a' is 97, which is in a–m, so 97+13=110
    ''' gives 'n'. 'Z' is 90, which is in N–Z, so 90−13=77 gives 'M'. '5' falls in no range and is
    ''' kept as it is.
    ''' </summary>
    Private Shared Function Rot13(ByVal text As String) As String
        Dim result As String = ""
        Dim lastIndex As Integer
        Dim index As Integer
        Dim code As Integer
        Try
            result = ""
            ' For an empty string lastIndex is -1, so the loop never runs and the result is empty.
            lastIndex = text.Length - 1
            index = 0
            Do While index <= lastIndex
                Dim ch As Char = Convert.ToChar(text.Substring(index, 1))
                code = Asc(ch)
                ' VB's And evaluates both sides. The four ranges do not overlap, so at most one
                ' branch changes the code.
                If code >= Asc("a"c) And code <= Asc("m"c) Then
                    code = code + 13
                ElseIf code >= Asc("n"c) And code <= Asc("z"c) Then
                    code = code - 13
                ElseIf code >= Asc("A"c) And code <= Asc("M"c) Then
                    code = code + 13
                ElseIf code >= Asc("N"c) And code <= Asc("Z"c) Then
                    code = code - 13
                End If
                result = result & ChrW(code)
                index += 1
            Loop
            Return result
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
        Return ""
    End Function

#End Region 'Функции

#Region "Поиск"

    ''' <summary>
    ''' Notify receives the Module1.a string at index 16 as the key name, not key.Name. The subPath
    ''' is passed along as the path.
    ''' </summary>
    Private Sub CheckNamedValue(ByVal key As RegistryKey, ByVal subPath As String)
        Try
            If HasNamedValue(key, subPath) Then
                Notify(Module1.a("", 16), subPath, "", "", Translator.Tr(Module1.a("", 16), 2226), Module1.a("", 16))
            End If
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first walk below subPath: each child path is checked with CheckNamedValue before its
    ''' own children are walked. The key at subPath itself is not checked here.
    ''' </summary>
    Private Sub CheckNamedValuesRecursive(ByVal key As RegistryKey, ByVal subPath As String)
        Dim subKey As RegistryKey = Nothing
        Dim subKeyName As String
        Dim subKeyNames As String()
        Dim index As Integer

        Try
            If key IsNot Nothing Then
                ' Opened read-only only to list child names. The checks below reopen each child
                ' from the root key by its full path.
                subKey = key.OpenSubKey(subPath, False)
                If Not subKey Is Nothing Then
                    subKeyNames = subKey.GetSubKeyNames()
                    index = 0
                    While index < subKeyNames.Length
                        subKeyName = subKeyNames(index)
                        ' This per-child handler lets one unreadable child be logged without
                        ' stopping its siblings.
                        Try
                            CheckNamedValue(key, subPath & Module1.a("", 13) & subKeyName)
                            CheckNamedValuesRecursive(key, subPath & Module1.a("", 13) & subKeyName)
                        Catch ex As RetryableException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.c(ex)
                        End Try
                        index += 1
                    End While
                End If
            End If
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Uses And rather than AndAlso, so HasDefaultValue is still called for every key. Once a check
    ''' returns False, aw stays False until ScanLocalMachine sets it back to True.
    ''' </summary>
    Private Sub CheckDefaultValue(ByVal key As RegistryKey, ByVal subPath As String)
        Try
            aw = aw And HasDefaultValue(key, subPath)
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same walk as CheckNamedValuesRecursive, but it joins paths with the string at index 15. It
    ''' sends each descendant to CheckDefaultValue, so aw ends up as the And of all their results.
    ''' </summary>
    Private Sub CheckDefaultValuesRecursive(ByVal key As RegistryKey, ByVal subPath As String)
        Dim subKey As RegistryKey = Nothing
        Dim subKeyName As String
        Dim subKeyNames As String()
        Dim index As Integer

        Try
            If key IsNot Nothing Then
                subKey = key.OpenSubKey(subPath, False)
                If Not subKey Is Nothing Then
                    subKeyNames = subKey.GetSubKeyNames()
                    index = 0
                    While index < subKeyNames.Length
                        subKeyName = subKeyNames(index)
                        Try
                            CheckDefaultValue(key, subPath & Module1.a("", 15) & subKeyName)
                            CheckDefaultValuesRecursive(key, subPath & Module1.a("", 15) & subKeyName)
                        Catch ex As RetryableException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.c(ex)
                        End Try
                        index += 1
                    End While
                End If
            End If
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reports each value directly under subPath whose name passes the launchable test. Failing
    ''' that, it reports the value when its string data passes.
    ''' </summary>
    Private Sub CheckValues(ByVal key As RegistryKey, ByVal subPath As String)
        Dim valueName As String
        Dim valueNames As String()
        Dim index As Integer

        Try
            q(Module1.a("", 2) & subPath)
            ' ah is shared, so this overwrites whatever key an earlier call left there. A missing
            ' key leaves it Nothing, and nothing is reported.
            ah = key.OpenSubKey(subPath, False)
            If Not ah Is Nothing Then
                valueNames = ah.GetValueNames()
                index = 0
                While index < valueNames.Length
                    valueName = valueNames(index)
                    Try
                        ' Only String and ExpandString data is kept, and GetValue expands
                        ' environment variables in ExpandString data by default. Other kinds
                        ' become an empty string, so those values can match only by name.
                        If ah.GetValueKind(valueName) = RegistryValueKind.String Then
                            ag = CStr(ah.GetValue(valueName))
                        ElseIf ah.GetValueKind(valueName) = RegistryValueKind.ExpandString Then
                            ag = CStr(ah.GetValue(valueName))
                        Else
                            ag = ""
                        End If
                    Catch ex As RetryableException
                        Throw
                    Catch ex As Exception
                        ' A value that cannot be read, for example one deleted between listing and
                        ' reading, is logged and treated as having no data.
                        ErrorLogger.c(ex)
                        ag = ""
                    End Try
                    Try
                        ' The name is tested first. Because of ElseIf, a value whose name and data
                        ' both resolve is reported once, and empty data is never tested.
                        If CommandPathResolver.IsLaunchableTarget(valueName) Then
                            Notify(key.Name, subPath, valueName, ag, Translator.Tr(Translator.Tr(Translator.Tr(Module1.a("", 2), 2227), 2227), 2227), Module1.a("", 2))
                            k()
                        ElseIf ag <> "" AndAlso CommandPathResolver.IsLaunchableTarget(ag) Then
                            Notify(key.Name, subPath, valueName, ag, Translator.Tr(Translator.Tr(Translator.Tr(Module1.a("", 2), 2227), 2227), 2227), Module1.a("", 2))
                            k()
                        End If
                    Catch ex As RetryableException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                    index += 1
                End While
            End If
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Visits each non-excluded descendant of subPath once, handling a key's values before
    ''' descending into its children.
    ''' </summary>
    Private Sub ScanSubKeys(ByVal key As RegistryKey, ByVal subPath As String)
        Dim subKeyName As String
        Dim subKeyNames As String()
        Dim index As Integer
        Dim subKey As RegistryKey

        Try
            subKey = key.OpenSubKey(subPath, False)
            If Not subKey Is Nothing Then
                subKeyNames = subKey.GetSubKeyNames()
                index = 0
                While index < subKeyNames.Length
                    subKeyName = subKeyNames(index)
                    Try
                        ' Exclusion is tested on the joined path, so excluding a key also skips
                        ' everything beneath it.
                        If Not IsExcludedKey(subPath & Module1.a("", 3) & subKeyName) Then
                            q(Module1.a("", 3) & subPath & Module1.a("", 3) & subKeyName)
                            k()
                            ' At the root, with an empty subPath, the child name alone is the
                            ' path, which avoids a leading separator. This branch never goes to
                            ' ScanKeyValues.
                            If subPath = "" Then
                                CheckValues(key, subKeyName)
                                ScanSubKeys(key, subKeyName)
                            Else
                                ' A key whose lowercased full path ends with the same string used
                                ' as the separator has its value names decoded by ScanKeyValues
                                ' instead of going through CheckValues.
                                If (subPath & Module1.a("", 3) & subKeyName).ToLower().EndsWith(Module1.a("", 3)) Then
                                    ScanKeyValues(key, subPath & Module1.a("", 3) & subKeyName)
                                Else
                                    CheckValues(key, subPath & Module1.a("", 3) & subKeyName)
                                End If
                                ' Recursion has no depth limit. It stops only at keys with no
                                ' children or keys that cannot be opened.
                                ScanSubKeys(key, subPath & Module1.a("", 3) & subKeyName)
                            End If
                        End If
                    Catch ex As RetryableException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                    index += 1
                End While
            End If
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reports arrive in this order: the local-machine pass, then the same sub path under
    ''' HKEY_CURRENT_USER, then under HKEY_LOCAL_MACHINE.
    ''' </summary>
    Protected Overrides Sub ScanAllHives()
        ScanLocalMachine()
        ScanKey(Microsoft.Win32.Registry.CurrentUser, Module1.a("", 18))
        ScanKey(Microsoft.Win32.Registry.LocalMachine, Module1.a("", 18))
    End Sub

    ''' <summary>
    ''' CheckValues covers the key itself, because ScanSubKeys looks only at its descendants.
    ''' </summary>
    Public Sub ScanKey(ByVal key As RegistryKey, ByVal subPath As String)
        CheckValues(key, subPath)
        ScanSubKeys(key, subPath)
    End Sub

    ''' <summary>
    ''' Makes two passes over the children of one local-machine key. The first reports a child when
    ''' every default-value check on it and on its descendants returns True. The second runs the
    ''' named-value check over each child's descendants.
    ''' </summary>
    Public Sub ScanLocalMachine()
        Dim defaultNames As String()
        Dim defaultIndex As Integer
        Dim namedNames As String()
        Dim namedIndex As Integer

        q(Module1.a("", 10))
        k()
        Try
            ah = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Module1.a("", 10), False)
            If Not ah Is Nothing Then
                defaultNames = ah.GetSubKeyNames()
                defaultIndex = 0
                While defaultIndex < defaultNames.Length
                    ' af is a shared field holding the current child name. Later calls such as
                    ' ScanKeyValues overwrite it.
                    af = defaultNames(defaultIndex)
                    q(Module1.a("", 10) & af)
                    k()
                    ' The child itself is checked here because the recursive helper checks only
                    ' its descendants.
                    CheckDefaultValue(Microsoft.Win32.Registry.LocalMachine, Module1.a("", 10) & af)
                    CheckDefaultValuesRecursive(Microsoft.Win32.Registry.LocalMachine, Module1.a("", 10) & af)
                    ' aw is True only if every And above kept it True. Example: if the child and
                    ' two descendants give True, False, True, aw ends False and the child is not
                    ' reported.
                    If aw Then
                        Notify(Module1.a("", 10), Module1.a("", 10) & af, "", "", Translator.Tr(Module1.a("", 10), 2226), Module1.a("", 10))
                    End If
                    ' Reset so the next child starts from True and is judged on its own keys only.
                    aw = True
                    defaultIndex += 1
                End While
            End If
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
            ' Returning here skips the second pass whenever the first pass fails outside the
            ' per-child handlers.
            Exit Sub
        End Try
        q(Module1.a("", 10))
        k()
        Try
            ah = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Module1.a("", 10), False)
            If Not ah Is Nothing Then
                namedNames = ah.GetSubKeyNames()
                namedIndex = 0
                While namedIndex < namedNames.Length
                    af = namedNames(namedIndex)
                    q(Module1.a("", 10) & af)
                    k()
                    ' Unlike the first pass, the child itself gets no CheckNamedValue call; only
                    ' its descendants are checked.
                    CheckNamedValuesRecursive(Microsoft.Win32.Registry.LocalMachine, Module1.a("", 10) & af)
                    namedIndex += 1
                End While
            End If
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Tests value names, not their data. Each name is decoded with DecodeRot13Name, and a name
    ''' whose decoded text is launchable is reported with both the raw name and the decoded text.
    ''' </summary>
    Public Sub ScanKeyValues(ByVal key As RegistryKey, ByVal subPath As String)
        Dim valueNames As String()
        Dim index As Integer
        Try
            ah = key.OpenSubKey(subPath, False)
            If Not ah Is Nothing Then
                valueNames = ah.GetValueNames()
                index = 0
                While index < valueNames.Length
                    af = valueNames(index)
                    q(Module1.a("", 19) & subPath & Module1.a("", 19) & af)
                    k()
                    Try
                        ' If decoding fails, DecodeRot13Name returns an empty string, and that
                        ' empty string is what gets tested.
                        ag = DecodeRot13Name(af)
                        If CommandPathResolver.IsLaunchableTarget(ag) Then
                            Notify(key.Name, subPath, af, ag, Translator.Tr(Translator.Tr(Translator.Tr(Module1.a("", 19), 2227), 2227), 2227), Module1.a("", 19))
                        End If
                    Catch ex As Exception
                        ' This handler has no RetryableException rethrow, so a RetryableException
                        ' from one value is logged here and the loop moves on to the next name.
                        ErrorLogger.c(ex)
                    End Try
                    index += 1
                End While
            End If
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

#End Region 'Поиск

End Class
