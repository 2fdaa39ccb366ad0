' Audits the Windows registry and sends a report through SendReport for suspicious value names or
' data, for keys whose whole subtree holds no values, and for empty keys. Execute runs
' AuditLocalMachine first, which makes a value-less pass and then an empty-key pass, and then
' calls AuditRegistryRoot on the current-user and local-machine hives. AuditRegistryRoot checks
' the start key's values and then recurses through ScanKeyTree. ScanKeyTree skips ignored names
' and sends each remaining child key to AuditValues, or to CheckEncodedValues when its path has
' the tested suffix. The methods pass the open key and the current value through the shared fields
' ah, af and ag. They build the value-less verdict in aw, which is reset after each key. Every
' method rethrows StopScanException so a stop request leaves the whole walk, and it logs any other
' exception through ErrorLog.c and goes on with the next item.
Imports Microsoft.Win32

Public Class RegistryAuditor
    Inherits ErrorReporterBase

    ''' <summary>
    ''' Builds a copy of text in which characters accepted by IsAsciiLetter are kept as they are and
    ''' every other character goes through Rot13. A failure is logged and gives an empty string, so
    ''' the caller then checks "" rather than a partial result.
    ''' </summary>
    Private Shared Function EncodeText(ByVal text As String) As String
        Try
            Dim result As String = ""
            Dim source As String = text
            For index As Integer = 0 To source.Length - 1
                Dim character As Char = source.Chars(index)
                If IsAsciiLetter(character) Then
                    result += character.ToString() '// it is a text, don't transform it
                Else
                    result += Rot13(character) '// it has to be transformed
                End If
            Next

            Return result
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Accepts a character if either of the two regex tests matches it, and returns False when an
    ''' exception is logged.
    ''' </summary>
    Public Shared Function IsAsciiLetter(ByVal character As Char) As Boolean
        Try
            If IsFirstHalfLetter(character) Then Return True
            If IsSecondHalfLetter(character) Then Return True
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try

        Return False
    End Function

    Public Shared Function IsFirstHalfLetter(ByVal character As Char) As Boolean
        If System.Text.RegularExpressions.Regex.IsMatch(character.ToString, "ërp‰9¿†(‚¤¯¤") Then Return True

        Return False
    End Function

    Public Shared Function IsSecondHalfLetter(ByVal character As Char) As Boolean
        If System.Text.RegularExpressions.Regex.IsMatch(character.ToString, "́ήΰΤ7½›93Ά»‘Ν") Then Return True

        Return False
    End Function

    ''' <summary>
    ''' The path is lowercased once, and all later tests compare against the lowered text. A path is
    ''' ignored if it contains the fragment or equals any listed name exactly.
    ''' </summary>
    Private Shared Function IsIgnoredPath(ByVal path As String) As Boolean
        path = path.ToLower()
        If path.Contains("çϊΡΒΥ") Then Return True

        If path.ToLower() = "ςΥΑΒ" OrElse path = "ίΕαα" OrElse path = "Ξϋ" OrElse path = "«Ϋ" OrElse path = "ι" OrElse
            path = "ΐ·Νϊσΰ" OrElse
            path = "μΉηΜνήςΚΎ" OrElse path = "ηΉηΒξ" OrElse path = "ήςΑΦ·Νϊσ" OrElse path = "φΡαΦ·Νϊσ" OrElse path = "πΝφΒβΥςΚΎ" OrElse
            path = "χΣΤνΉΔΑΨ" OrElse path = "πςΏΔνΉΔΑΨ" OrElse path = "φΩαΑΦΚΓΛ" OrElse path = "ςΤϊΡΑΦΚΎ" OrElse path = "υΌαα" OrElse path = "„ϊΤαα" OrElse
            path = "ξΤγΗσϊΡ" OrElse path = "χςΌΓΤα" OrElse path = "ξΤγΗΤϊ" OrElse path = "πςΕαα" OrElse path = "παΩ" OrElse path = "ηΉηΒξόΤΑ" OrElse path = "πςΕαςΡΑΦΚΎ" OrElse
            path = "Ύ" OrElse path = "›" OrElse
            path = "Ύαα" OrElse path = "›αα" OrElse
            path = "ξΤγΗ" OrElse path = "πΝφΒβΥ" OrElse
            path = "Ήως" OrElse
            path = "ΔΤΝαά" OrElse path = "ΔΤΝαΩΤΘΚΎ" OrElse path = "ΈΩϊΤΑΨΘΚΎ" OrElse
            path = "μΤΜΗΫϊΡΦΚΎ" OrElse
            path = "ριφΓΤαςΚΎ" OrElse
            path = "" OrElse path = "" OrElse path = "" OrElse
            path = "" OrElse path = "" OrElse path = "" Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Each character in a..m or A..M moves up 13 and each one in n..z or N..Z moves down 13, so
    ''' applying it twice gives back the input. For example, 'a' (97) becomes 110 'n', and 'N' (78)
    ''' becomes 65 'A'. All other codes pass through unchanged.
    ''' </summary>
    Private Shared Function Rot13(ByVal text As String) As String
        Try
            Dim result As String = ""
            Dim lastIndex As Integer = text.Length - 1
            For index As Integer = 0 To lastIndex
                Dim character As Char = Convert.ToChar(text.Substring(index, 1))
                ' Asc gives the character code; a character outside the four ranges keeps this
                ' code and is only rebuilt with ChrW.
                Dim code As Integer = Asc(character)

                If code >= 97 And code <= 109 Then
                    code += 13
                Else
                    If code >= 110 And code <= 122 Then
                        code -= 13
                    Else
                        If code >= 65 And code <= 77 Then
                            code += 13
                        Else
                            If code >= 78 And code <= 90 Then
                                code -= 13
                            End If
                        End If
                    End If
                End If

                result += ChrW(code)
            Next

            Return result

        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Sends one report, with message 2226, when IsRegistryKeyEmpty is true for root plus path.
    ''' </summary>
    Private Sub ReportEmptyKey(ByVal root As RegistryKey, ByVal path As String)
        Try
            If IsRegistryKeyEmpty(root, path) Then
                SendReport("", path, "", "", Localizator.SG.Tr("", 2226, New Object() {}), "")
            End If
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first walk opened read-only: each descendant of path is reported if empty and then
    ''' walked in turn. The start key itself is never passed to ReportEmptyKey.
    ''' </summary>
    Private Sub ScanEmptyKeys(ByVal root As RegistryKey, ByVal path As String)
        Dim key As RegistryKey = Nothing
        Dim subKeyName As String = Nothing
        Dim subKeyNames() As String = Nothing

        Try
            If root Is Nothing Then Exit Sub

            key = root.OpenSubKey(path, False)
            If key Is Nothing Then Exit Sub

            subKeyNames = key.GetSubKeyNames
            For index As Integer = 0 To subKeyNames.Length - 1
                subKeyName = subKeyNames(index)

                ' The per-child Try means one unreadable branch is logged and its siblings are
                ' still scanned.
                Try
                    ReportEmptyKey(root, path + "" + subKeyName)
                    ScanEmptyKeys(root, path + "" + subKeyName)
                Catch ex As StopScanException
                    Throw
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try
            Next
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' ANDs HasNoValues into aw, so once any key in the walk has values, aw stays False until the
    ''' caller resets it. For example, results True, False, True leave aw False.
    ''' </summary>
    Private Sub CheckKeyValues(ByVal root As RegistryKey, ByVal path As String)
        Try
            aw = aw And HasNoValues(root, path)
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same depth-first shape as ScanEmptyKeys, but it feeds every descendant into CheckKeyValues
    ''' instead of reporting. The caller checks the start key separately.
    ''' </summary>
    Private Sub ScanKeysWithoutValues(ByVal root As RegistryKey, ByVal path As String)
        Dim key As RegistryKey = Nothing
        Dim subKeyName As String = Nothing
        Dim subKeyNames() As String = Nothing

        Try
            If root Is Nothing Then Exit Sub

            key = root.OpenSubKey(path, False)
            If key Is Nothing Then Exit Sub

            subKeyNames = key.GetSubKeyNames
            For index As Integer = 0 To subKeyNames.Length - 1
                subKeyName = subKeyNames(index)

                Try
                    CheckKeyValues(root, path + "" + subKeyName)
                    ScanKeysWithoutValues(root, path + "" + subKeyName)
                Catch ex As StopScanException
                    Throw
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try
            Next
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens path read-only into the shared field ah, so a later OpenSubKey by another method
    ''' replaces it. If the key is missing, the method does nothing.
    ''' </summary>
    Private Sub AuditValues(ByVal root As RegistryKey, ByVal path As String)
        Dim valueName As String = Nothing
        Dim valueNames() As String = Nothing
        Dim index As Integer = 0

        Try
            q("" + path)
            ah = root.OpenSubKey(path, False)
            If ah Is Nothing Then Exit Sub

            valueNames = ah.GetValueNames
            index = 0
            While index < valueNames.Length
                valueName = valueNames(index)

                Try
                    ' Only String and ExpandString values give text; other kinds, or a read that
                    ' throws, leave ag empty so the data test below is skipped.
                    If ah.GetValueKind(valueName) = RegistryValueKind.String OrElse ah.GetValueKind(valueName) = RegistryValueKind.ExpandString Then
                        ag = CStr(ah.GetValue(valueName))
                    Else
                        ag = ""
                    End If
                Catch ex As StopScanException
                    Throw
                Catch ex As Exception
                    ErrorLog.c(ex)
                    ag = ""
                End Try

                Try
                    ' The value name is tested first. The data is tested only when the name does
                    ' not match and the data is non-empty, so each value gives at most one report.
                    If KeyNameValidator.c(valueName) Then
                        SendReport(root.Name, path, valueName, ag, Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr("", 2227, New Object() {}), 2227, New Object() {}), 2227, New Object() {}), "")
                        k()
                    ElseIf ag <> "" Then
                        If KeyNameValidator.c(ag) Then
                            SendReport(root.Name, path, valueName, ag, Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr("", 2227, New Object() {}), 2227, New Object() {}), 2227, New Object() {}), "")
                            k()
                        End If
                    End If
                Catch ex As StopScanException
                    Throw
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try

                index += 1
            End While
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens path asking for write access. A denied open raises an exception, which is logged and
    ''' ends this branch only. Ignored children are skipped along with their whole subtree.
    ''' </summary>
    Private Sub ScanKeyTree(ByVal root As RegistryKey, ByVal path As String)
        Dim key As RegistryKey = Nothing
        Dim subKeyName As String = Nothing
        Dim subKeyNames() As String = Nothing
        Dim index As Integer = 0

        Try
            key = root.OpenSubKey(path, True)
            If key Is Nothing Then Exit Sub

            subKeyNames = key.GetSubKeyNames
            index = 0
            While index < subKeyNames.Length
                subKeyName = subKeyNames(index)

                Try
                    If Not IsIgnoredPath(path + "" + subKeyName) Then
                        q("" + path + "" + subKeyName)
                        k()

                        ' With an empty starting path the subkey name alone is the child path.
                        If path = "" Then
                            AuditValues(root, subKeyName)
                            ScanKeyTree(root, subKeyName)
                        Else
                            ' Keys whose path ends with this suffix have their value names checked
                            ' after encoding instead of the plain name-and-data audit. Both kinds
                            ' are still recursed into.
                            If (path + "" + subKeyName).ToLower().EndsWith("") Then
                                CheckEncodedValues(root, path + "" + subKeyName)
                            Else
                                AuditValues(root, path + "" + subKeyName)
                            End If

                            ScanKeyTree(root, path + "" + subKeyName)
                        End If
                    End If
                Catch ex As StopScanException
                    Throw
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try

                index += 1
            End While
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The order matters: the value-less and empty-key passes over local machine run before the
    ''' value audits of both hives.
    ''' </summary>
    Protected Overrides Sub Execute()
        AuditLocalMachine()

        AuditRegistryRoot(Registry.CurrentUser, "ϋΚΆαΜςΤΫΰΚΣϊΡΤΰΚΒΔ·ΞΤΐώΣώνςΐκήδεΛσΤϋμΛχΌΓΤΰΌσΓςΚΒΔΰΚϋΦΜΤΐψΜϊΜϊΜΓΡΚςΦπς")

        AuditRegistryRoot(Registry.LocalMachine, "ϋΚΆαΜςΤΫΰΚΣϊΡΤΰΚΒΔ·ΞΤΐώΣώνςΐκήδεΛσΤϋμΛχΌΓΤΰΌσΓςΚΒΔΰΚϋΦΜΤΐψΜϊΜϊΜΓΡΚςΦπς")
    End Sub

    ''' <summary>
    ''' Audits the start key's own values and then all non-ignored descendants.
    ''' </summary>
    Public Sub AuditRegistryRoot(ByVal root As RegistryKey, ByVal path As String)
        AuditValues(root, path)
        ScanKeyTree(root, path)
    End Sub

    ''' <summary>
    ''' The first pass judges each direct child of the key: the child and all its descendants feed
    ''' aw. If none of them had values, one report with message 2226 names the child.
    ''' </summary>
    Public Sub AuditLocalMachine()
        Dim keyNames() As String = Nothing
        Dim keyIndex As Integer = 0
        Dim subKeyNames() As String = Nothing
        Dim subKeyIndex As Integer = 0

        q("ϋΚΆαΜςΤΫΰΚΣϊΡΤΰΚΒΔ·ΞΤΐώΣώνςΐκήδεΛσΤϋμΛχΌΓΤΰΌσΓςΚΒΔΰΚϋΦΜΤΐψΜϊΜϊΜΓΡΚςΦπς")
        k()

        Try
            ah = Registry.LocalMachine.OpenSubKey("ϋΚΆαΜςΤΫΰΚΣϊΡΤΰΚΒΔ·ΞΤΐώΣώνςΐκήδεΛσΤϋμΛχΌΓΤΰΌσΓςΚΒΔΰΚϋΦΜΤΐψΜϊΜϊΜΓΡΚςΦπς", True)
            If ah IsNot Nothing Then
                keyNames = ah.GetSubKeyNames
                keyIndex = 0

                While keyIndex < keyNames.Length
                    af = keyNames(keyIndex)

                    q("ϋΚΆαΜςΤΫΰΚΣϊΡΤΰΚΒΔ·ΞΤΐώΣώνςΐκήδεΛσΤϋμΛχΌΓΤΰΌσΓςΚΒΔΰΚϋΦΜΤΐψΜϊΜϊΜΓΡΚςΦπς" + af)
                    k()

                    CheckKeyValues(Registry.LocalMachine, "ϋΚΆαΜςΤΫΰΚΣϊΡΤΰΚΒΔ·ΞΤΐώΣώνςΐκήδεΛσΤϋμΛχΌΓΤΰΌσΓςΚΒΔΰΚϋΦΜΤΐψΜϊΜϊΜΓΡΚςΦπς" + af)
                    ScanKeysWithoutValues(Registry.LocalMachine, "ϋΚΆαΜςΤΫΰΚΣϊΡΤΰΚΒΔ·ΞΤΐώΣώνςΐκήδεΛσΤϋμΛχΌΓΤΰΌσΓςΚΒΔΰΚϋΦΜΤΐψΜϊΜϊΜΓΡΚςΦπς" + af)

                    ' aw is true here only if HasNoValues was true for every key checked since the
                    ' last reset.
                    If aw Then
                        SendReport("", "ϋΚΆαΜςΤΫΰΚΣϊΡΤΰΚΒΔ·ΞΤΐώΣώνςΐκήδεΛσΤϋμΛχΌΓΤΰΌσΓςΚΒΔΰΚϋΦΜΤΐψΜϊΜϊΜΓΡΚςΦπς" + af, "", "", Localizator.SG.Tr("", 2226, New Object() {}), "")
                    End If

                    ' Reset so the next child starts with no earlier key counted against it.
                    aw = True

                    keyIndex += 1
                End While
            End If
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
            ' A logged failure in the first pass ends the method, so the empty-key pass below does
            ' not run.
            Exit Sub
        End Try

        q("ϋΚΆαΜςΤΫΰΚΣϊΡΤΰΚΒΔ·ΞΤΐώΣώνςΐκήδεΛσΤϋμΛχΌΓΤΰΌσΓςΚΒΔΰΚϋΦΜΤΐψΜϊΜϊΜΓΡΚςΦπς")
        k()

        ' The second pass looks for empty keys under each direct child; each child itself is not
        ' passed to ReportEmptyKey.
        Try
            ah = Registry.LocalMachine.OpenSubKey("ϋΚΆαΜςΤΫΰΚΣϊΡΤΰΚΒΔ·ΞΤΐώΣώνςΐκήδεΛσΤϋμΛχΌΓΤΰΌσΓςΚΒΔΰΚϋΦΜΤΐψΜϊΜϊΜΓΡΚςΦπς", True)
            If ah Is Nothing Then Exit Sub

            subKeyNames = ah.GetSubKeyNames
            subKeyIndex = 0

            While subKeyIndex < subKeyNames.Length
                af = subKeyNames(subKeyIndex)
                q("ϋΚΆαΜςΤΫΰΚΣϊΡΤΰΚΒΔ·ΞΤΐώΣώνςΐκήδεΛσΤϋμΛχΌΓΤΰΌσΓςΚΒΔΰΚϋΦΜΤΐψΜϊΜϊΜΓΡΚςΦπς" + af)
                k()
                ScanEmptyKeys(Registry.LocalMachine, "ϋΚΆαΜςΤΫΰΚΣϊΡΤΰΚΒΔ·ΞΤΐώΣώνςΐκήδεΛσΤϋμΛχΌΓΤΰΌσΓςΚΒΔΰΚϋΦΜΤΐψΜϊΜϊΜΓΡΚςΦπς" + af)

                subKeyIndex += 1
            End While
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' For each value name in the key, af holds the name and ag its encoded form from EncodeText. A
    ''' report is sent when the encoded form passes KeyNameValidator.c. The report carries both the
    ''' original name and the encoded text. Value data is not read here.
    ''' </summary>
    Public Sub CheckEncodedValues(ByVal root As RegistryKey, ByVal path As String)
        Dim valueNames() As String = Nothing
        Dim index As Integer = 0

        Try
            ah = root.OpenSubKey(path, True)
            If ah Is Nothing Then Exit Sub

            valueNames = ah.GetValueNames
            index = 0
            While index < valueNames.Length
                af = valueNames(index)
                q("ϋΚΆαΜςΤΫΰΚΣϊΡΤΰΚΒΔ·ΞΤΐώΣώνςΐκήδεΛσΤϋμΛχΌΓΤΰΌσΓςΚΒΔΰΚϋΦΜΤΐψΜϊΜϊΜΓΡΚςΦπς" + path + "ϋΚΆαΜςΤΫΰΚΣϊΡΤΰΚΒΔ·ΞΤΐώΣώνςΐκήδεΛσΤϋμΛχΌΓΤΰΌσΓςΚΒΔΰΚϋΦΜΤΐψΜϊΜϊΜΓΡΚςΦπς" + af)
                k()

                Try
                    ag = EncodeText(af)

                    If KeyNameValidator.c(ag) Then
                        SendReport(root.Name, path, af, ag, Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr("", 2227, New Object() {}), 2227, New Object() {}), 2227, New Object() {}), "")
                    End If
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try

                index += 1
            End While
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

End Class
