' Walks registry keys and passes the entries it selects to the base class member a.
' ScanLocalMachine first checks each child of one fixed LocalMachine key. ScanHive then walks a
' second fixed path under CurrentUser and under LocalMachine, testing value names and string data
' with SystemPathChecker.IsProtectedPath. Under keys whose path ends in a fixed suffix, the value
' names are run through DecodeName before that test. The inherited fields am, ak and al are
' reassigned by each method that reads a key, and allInvalid carries an AND-combined result across
' one subtree walk.
Imports INT

Public Class RegistryScanner3
    Inherits ScanBase

    ''' <summary>
    ''' Combines i's results across one subtree in ScanLocalMachine. It must start True and is reset
    ''' to True after each subtree, so one False does not carry over into the next top-level child.
    ''' </summary>
    Private allInvalid As Boolean = True
    ''' <summary>
    ''' Builds the result one character at a time: characters IsLetterChar accepts are copied
    ''' unchanged, and every other character goes through Rot13 on its own. Any failure other than
    ''' AbortException is logged and yields an empty string, so callers cannot tell a failure from
    ''' an empty name.
    ''' </summary>
    Private Shared Function DecodeName(ByVal name As String) As String
        Try
            Dim result As String = ""

            For Each ch As Char In name
                If IsLetterChar(ch) Then
                    result += ch
                Else
                    result += Rot13(CStr(ch))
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
    ''' True when either regex helper matches the single character; if a helper throws, the error is
    ''' logged and the answer is False.
    ''' </summary>
    Public Shared Function IsLetterChar(ByVal value As Char) As Boolean
        Try
            If IsUpperLetter(value) = True Then
                Return True
            ElseIf IsLowerLetter(value) = True Then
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
    ''' No Try block here, so a Regex error reaches IsLetterChar, which logs it and returns False.
    ''' </summary>
    Public Shared Function IsUpperLetter(ByVal value As Char) As Boolean
        If System.Text.RegularExpressions.Regex.IsMatch(value.ToString, u("0a39f48f1e5c30fd", 4845)) = True Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Same shape as IsUpperLetter with a different fixed pattern; errors also surface in
    ''' IsLetterChar.
    ''' </summary>
    Public Shared Function IsLowerLetter(ByVal value As Char) As Boolean
        If System.Text.RegularExpressions.Regex.IsMatch(value.ToString, u("cf4eeef4cd0b2256", 7896)) = True Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Lowercases the path once, then excludes it if it contains a fixed fragment anywhere or
    ''' exactly equals one of 42 fixed paths. Select Case compares case-sensitively against the
    ''' lowercased path, so only lowercase literals can match.
    ''' </summary>
    Private Shared Function IsExcludedKey(ByVal keyPath As String) As Boolean
        keyPath = keyPath.ToLower

        If keyPath.Contains(u("a5deac700ddb1a82", 7164)) Then
            Return True
        End If

        Select Case keyPath.ToLower
            Case u("f4b9d1c842215ad6", 9133)
                Return True
            Case u("57e3cae6b58818f1", 3592)
                Return True
            Case u("5f4413bb076d927d", 34)
                Return True
            Case u("75c2123935145661", 2481)
                Return True
            Case u("ff6021e128542a44", 2000)
                Return True
            Case u("ddef401f4c832119", 48)
                Return True
            Case u("f060f8b0831ac8bd", 7934)
                Return True
            Case u("f5d1bafe852022ba", 8830)
                Return True
            Case u("236e70907c5ad3dd", 7778)
                Return True
            Case u("e1742301bdc56954", 2041)
                Return True
            Case u("41b641e8108204f6", 9363)
                Return True
            Case u("c8619f820fb5ac53", 1300)
                Return True
            Case u("fc2e0f780b7fc040", 6694)
                Return True
            Case u("fefdbe0da97d4732", 1067)
                Return True
            Case u("e4f84881fd03ebd0", 3296)
                Return True
            Case u("364f892732fccaa7", 8358)
                Return True
            Case u("f30133c7d6a63d23", 4795)
                Return True
            Case u("05cdae7aa2c6f670", 7876)
                Return True
            Case u("148ae97b39cd8222", 6429)
                Return True
            Case u("465d442bcdb1166e", 2219)
                Return True
            Case u("ccb4ad476c067a98", 4786)
                Return True
            Case u("fb339acaedff747c", 5553)
                Return True
            Case u("1ab5dabb984212d1", 3299)
                Return True
            Case u("6670327825a9bc3f", 4845)
                Return True
            Case u("a49e19c133017024", 4430)
                Return True
            Case u("1754ef8ee0d36b1e", 1998)
                Return True
            Case u("cfcfa2a413f4e341", 7233)
                Return True
            Case u("df6c9129eb364a5b", 8384)
                Return True
            Case u("d072ba1a6dc0229f", 7659)
                Return True
            Case u("fbee4356125e9faf", 518)
                Return True
            Case u("5da4a655acaaa5bb", 9552)
                Return True
            Case u("ddd7ca7b2dd85e44", 1856)
                Return True
            Case u("951b4c2ed49c5bcd", 229)
                Return True
            Case u("1cdf2d3e0f795d54", 6096)
                Return True
            Case u("1169b2d541094f25", 5303)
                Return True
            Case u("c4ee9126da8c8506", 4779)
                Return True
            Case u("51e9919d5ed61823", 8634)
                Return True
            Case u("8289e42d86964cf3", 7170)
                Return True
            Case u("4b1914ab28af7702", 8028)
                Return True
            Case u("c78eb8b7a192072f", 2168)
                Return True
            Case u("62df0d6c393c5d74", 6900)
                Return True
            Case u("cd91e8ae7b8ed518", 9939)
                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Shifts ASCII letters 13 places within their own case and leaves every other character code
    ''' unchanged. For example, 'c' (99) becomes 112 'p', and 'P' (80) becomes 67 'C'. Each output
    ''' character is rebuilt with ChrW from the Asc code.
    ''' </summary>
    Private Shared Function Rot13(ByVal text As String) As String
        Try
            Dim result As String = ""
            Dim lastIndex As Integer = text.Length - 1
            Dim index As Integer

            For index = 0 To lastIndex
                Dim ch As Char = Convert.ToChar(text.Substring(index, 1))
                Dim code As Integer = Asc(ch)

                If code >= Asc("a"c) And code <= Asc("m"c) Then
                    code += 13
                ElseIf code >= Asc("n"c) And code <= Asc("z"c) Then
                    code -= 13
                ElseIf code >= Asc("A"c) And code <= Asc("M"c) Then
                    code += 13
                ElseIf code >= Asc("N"c) And code <= Asc("Z"c) Then
                    code -= 13
                End If

                result += ChrW(code)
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
    ''' Passes the path to a only when j returns True. The first and last arguments are the same
    ''' fixed string, and the message is localized string 2226 with a built-in fallback.
    ''' </summary>
    Private Sub CheckKey(ByVal rootKey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            If j(rootKey, path) = True Then
                a(v("2d6fac00c73d174d", 2274), path, "", "", Localizator.SG.Get(2226, u("cb30e01fd733dac0", 6663)), v("2d6fac00c73d174d", 2274))
            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Depth-first, pre-order walk below path: each descendant goes to CheckKey before its own
    ''' children are visited, while the key at path itself is never checked. A failure on one child
    ''' is logged and the loop moves on to the next sibling, so one unreadable branch does not stop
    ''' the walk.
    ''' </summary>
    Private Sub CheckSubKeysRecursive(ByVal rootKey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            If rootKey Is Nothing = False Then
                ' Opened read-only; a missing key yields Nothing and the walk ends without error.
                Dim rk As Microsoft.Win32.RegistryKey = rootKey.OpenSubKey(path, False)

                If rk Is Nothing = False Then
                    Dim subKeyNames() As String = rk.GetSubKeyNames

                    For n As Integer = 0 To subKeyNames.Length - 1
                        Dim str As String = subKeyNames(n)
                        Try

                            CheckKey(rootKey, path + v("fa939805d14f046c", 8989) + str)
                            CheckSubKeysRecursive(rootKey, path + v("fa939805d14f046c", 8989) + str)

                        Catch ex As AbortException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.c(ex)

                            Continue For
                        End Try
                    Next
                End If
            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub
    ''' <summary>
    ''' ANDs i's result into allInvalid, so once any key in the current subtree gives False, the
    ''' flag stays False until ScanLocalMachine resets it. If i throws, the flag keeps its previous
    ''' value.
    ''' </summary>
    Private Sub UpdateInvalidState(ByVal rootKey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            allInvalid = allInvalid And i(rootKey, path)
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same pre-order walk as CheckSubKeysRecursive, but each descendant goes to UpdateInvalidState
    ''' instead of CheckKey; the caller handles the key at path itself.
    ''' </summary>
    Private Sub CheckTreeInvalid(ByVal rootKey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            If rootKey Is Nothing = False Then
                Dim rk As Microsoft.Win32.RegistryKey = rootKey.OpenSubKey(path, False)

                If rk Is Nothing = False Then
                    Dim ds() As String = rk.GetSubKeyNames

                    For n As Integer = 0 To ds.Length - 1
                        Dim str As String = ds(n)
                        Try
                            UpdateInvalidState(rootKey, path + v("7198e55e3f24bb1d", 2770) + str)
                            CheckTreeInvalid(rootKey, path + v("7198e55e3f24bb1d", 2770) + str)

                        Catch ex As AbortException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.c(ex)

                            Continue For
                        End Try
                    Next
                End If
            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Reads every value of one key read-only and passes a value to a when IsProtectedPath accepts
    ''' its name or, failing that, its string data. Only String and ExpandString values supply data.
    ''' Other kinds, and values whose read fails, get an empty string and can match only by name.
    ''' </summary>
    Private Sub CheckValues(ByVal rootKey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            k(v("51317d9f1a30021a", 7339) + path)
            ' Stores the opened key in the shared am field, overwriting whatever an earlier call
            ' left there.
            am = rootKey.OpenSubKey(path, False)

            If am Is Nothing = False Then
                Dim vn As String = Nothing
                Dim ds() As String = am.GetValueNames
                Dim index As Integer = 0

                While index < ds.Length
                    vn = ds(index)

                    Try
                        Dim data As String = Nothing

                        If am.GetValueKind(vn) = Microsoft.Win32.RegistryValueKind.ExpandString Then
                            data = CStr(am.GetValue(vn))
                        ElseIf am.GetValueKind(vn) = Microsoft.Win32.RegistryValueKind.String Then
                            data = CStr(am.GetValue(vn))
                        Else
                            data = ""
                        End If

                        ' The shared al field holds the current value's data for the checks below
                        ' and for the call to a.
                        al = data

                    Catch ex As AbortException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)

                        al = ""
                    End Try

                    Try
                        ' The name test comes first. A value whose name matches is passed on even
                        ' when its data is empty, and its data is not tested again.
                        If SystemPathChecker.IsProtectedPath(vn) = True Then
                            a(rootKey.Name, path, vn, al, Localizator.SG.Get(2227, Localizator.SG.Get(2227, Localizator.SG.Get(2227, u("92c4ad903acd272f", 2743)))), v("51317d9f1a30021a", 7339))

                            g()
                        Else
                            ' Continue While still runs the Finally below, so index advances and
                            ' the loop cannot stall on a value with empty data.
                            If al = "" Then
                                Continue While
                            End If

                            If SystemPathChecker.IsProtectedPath(al) = True Then
                                a(rootKey.Name, path, vn, al, Localizator.SG.Get(2227, Localizator.SG.Get(2227, Localizator.SG.Get(2227, u("92c4ad903acd272f", 2743)))), v("51317d9f1a30021a", 7339))

                                g()
                            End If
                        End If

                    Catch ex As AbortException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    Finally
                        ' Incrementing in Finally keeps the loop moving after exceptions and after
                        ' Continue While.
                        index += 1
                    End Try
                End While
            End If

        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Recursive walk of every subkey below path that IsExcludedKey does not reject; an excluded
    ''' key is skipped together with its entire subtree. Each kept key has its values examined
    ''' before its children are walked. At the hive root, where path is empty, the child name is
    ''' used alone, so no leading separator enters the path given to CheckValues and the recursion.
    ''' The exclusion test and k still receive the separator-prefixed form.
    ''' </summary>
    Private Sub ScanSubKeys(ByVal rootKey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            ' Opened with write access, unlike the read-only opens in CheckValues; a missing or
            ' inaccessible key ends this level.
            Dim rk As Microsoft.Win32.RegistryKey = rootKey.OpenSubKey(path, True)

            If rk Is Nothing = False Then
                Dim ss() As String = rk.GetSubKeyNames

                For n As Integer = 0 To ss.Length - 1
                    Dim str As String = ss(n)
                    Try
                        ' The exclusion test uses the full child path, so an excluded key is
                        ' skipped before k, g or any recursion.
                        If IsExcludedKey(path + v("31521273ddc0297e", 7813) + str) = True Then
                            Continue For
                        End If

                        k(v("31521273ddc0297e", 7813) + path + v("31521273ddc0297e", 7813) + str)
                        g()

                        If path = "" Then
                            CheckValues(rootKey, str)
                            ScanSubKeys(rootKey, str)

                        Else
                            ' Keys whose lowercased full path ends with a fixed suffix have their
                            ' value names decoded and checked by ScanKeyValues, instead of the
                            ' data check in CheckValues.
                            If (path + v("31521273ddc0297e", 7813) + str).ToLower.EndsWith(v("3d1e11dc13271d75", 4547)) = True Then
                                ScanKeyValues(rootKey, path + v("31521273ddc0297e", 7813) + str)
                            Else
                                CheckValues(rootKey, path + v("31521273ddc0297e", 7813) + str)
                            End If

                            ScanSubKeys(rootKey, path + v("31521273ddc0297e", 7813) + str)
                        End If

                    Catch ex As AbortException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                        Continue For
                    End Try
                Next
            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The fixed LocalMachine key is checked first, then the same fixed path is walked under
    ''' CurrentUser and after that under LocalMachine.
    ''' </summary>
    Protected Overrides Sub RunScan()
        ScanLocalMachine()
        ScanHive(Microsoft.Win32.Registry.CurrentUser, v("20620789489bc13d", 1957))

        ScanHive(Microsoft.Win32.Registry.LocalMachine, v("20620789489bc13d", 1957))
    End Sub
    ''' <summary>
    ''' The starting key's own values are checked before its subtree, because ScanSubKeys examines
    ''' only the children.
    ''' </summary>
    Public Sub ScanHive(ByVal rootKey As Microsoft.Win32.RegistryKey, ByVal path As String)
        CheckValues(rootKey, path)
        ScanSubKeys(rootKey, path)
    End Sub

    ''' <summary>
    ''' Makes two passes over the children of one fixed LocalMachine key. The first pass passes a
    ''' child to a only when i returned True for that child and for every key below it. For example,
    ''' results True, True, False leave allInvalid False, and nothing is passed. The second pass
    ''' runs CheckKey on every descendant of every child.
    ''' </summary>
    Public Sub ScanLocalMachine()
        k(v("84e6a6abf0ecf26a", 5748))
        g()

        Try
            am = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(v("84e6a6abf0ecf26a", 5748), True)

            If am Is Nothing = False Then
                Dim ds() As String = am.GetSubKeyNames
                Dim index As Integer = 0

                While index < ds.Length
                    ak = ds(index)

                    k(v("84e6a6abf0ecf26a", 5748) + ak)
                    g()

                    ' The child itself is tested here; CheckTreeInvalid covers only the keys
                    ' beneath it.
                    UpdateInvalidState(Microsoft.Win32.Registry.LocalMachine, v("84e6a6abf0ecf26a", 5748) + ak)

                    CheckTreeInvalid(Microsoft.Win32.Registry.LocalMachine, v("84e6a6abf0ecf26a", 5748) + ak)

                    If allInvalid Then
                        a(v("84e6a6abf0ecf26a", 5748), v("84e6a6abf0ecf26a", 5748) + ak, "", "", Localizator.SG.Get(2226, u("0ed6f3a5ed3dcb14", 3176)), v("84e6a6abf0ecf26a", 5748))
                    End If

                    ' Reset so the next child starts from True whatever this child's result was.
                    allInvalid = True

                    index += 1
                End While
            End If

        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
            ' Skips the second pass entirely when the first pass fails.
            Exit Sub
        End Try


        k(v("84e6a6abf0ecf26a", 5748))
        g()

        Try
            ' Reopened and relisted rather than reusing the first pass's list, so the second pass
            ' reads the key's current children.
            am = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(v("84e6a6abf0ecf26a", 5748), True)

            If am Is Nothing = False Then
                Dim ds() As String = am.GetSubKeyNames
                Dim index As Integer = 0

                While index < ds.Length
                    ak = ds(index)
                    k(v("84e6a6abf0ecf26a", 5748) + ak)
                    g()

                    CheckSubKeysRecursive(Microsoft.Win32.Registry.LocalMachine, v("84e6a6abf0ecf26a", 5748) + ak)

                    index += 1
                End While
            End If

        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub
    ''' <summary>
    ''' For each value name of the key, decodes the name into al with DecodeName and passes the
    ''' value to a when IsProtectedPath accepts the decoded text; value data is not read. A name
    ''' that fails is logged and skipped, and the Finally advances index on both paths.
    ''' </summary>
    Public Sub ScanKeyValues(ByVal rootKey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Dim vnms As String() = Nothing

        Try
            ' Opened with write access and stored in the shared am field.
            am = rootKey.OpenSubKey(path, True)

            If am Is Nothing = False Then
                vnms = am.GetValueNames
                Dim index As Integer = 0

                While index < vnms.Length
                    ak = vnms(index)

                    k(v("e5f4d3d651f18b7c", 5868) + path + v("e5f4d3d651f18b7c", 5868) + ak)

                    g()

                    Try

                        ' DecodeName returns an empty string when it fails itself, and that empty
                        ' string is then given to IsProtectedPath.
                        al = DecodeName(ak)


                        If SystemPathChecker.IsProtectedPath(al) = True Then
                            a(rootKey.Name, path, ak, al, Localizator.SG.Get(2227, Localizator.SG.Get(2227, Localizator.SG.Get(2227, u("cb30e01fd733dac0", 6663)))), v("e5f4d3d651f18b7c", 5868))
                        End If

                    Catch ex As Exception
                        ErrorLogger.c(ex)

                        Continue While
                    Finally
                        index += 1
                    End Try
                End While
            End If

        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub
End Class
