' Walks parts of the registry looking for entries tied to paths and hands each one that qualifies
' to QueueTweak with a reason and a kind of "key" or "value". Scan runs three passes in a fixed
' order: the App Paths and Classes\Applications trees under HKEY_LOCAL_MACHINE, then a recursive
' walk of HKEY_CURRENT_USER\Software and HKEY_LOCAL_MACHINE\SOFTWARE that prunes a fixed list of
' subtrees. During the walk, each value's name and its string data are passed to FileChecker.c.
' Under one fixed key suffix, value names are first decoded with ROT13, leaving CJK characters as
' they are. The methods share the inherited fields ae, ad, ac and bv, so the order of calls
' matters.
Imports Microsoft.Win32

Public Class AppPathScanner : Inherits TweakBase

    ''' <summary>
    ''' Builds the result one character at a time. CJK ideographs and punctuation are copied
    ''' unchanged, and every other character goes through Rot13. For example, "Nop" becomes "Abc".
    ''' Any failure other than AbortSignal is logged, and the function returns an empty string.
    ''' </summary>
    Private Shared Function DecodeValueName(ByVal A_0 As String) As String
        Try
            Dim l As String = ""

            Dim m As String = A_0

            For o As Integer = 0 To m.Length - 1

                Dim p As Char = m(o)

                If IsCjkCharacter(p) Then
                    l += p
                Else
                    l += Rot13(p)
                End If
            Next

            Dim by As String = l

            Return by
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception : ErrorLogger.c(ex) : End Try
        Return ""

    End Function

    ''' <summary>
    ''' Returns True when the character falls in any of the CJK blocks tested by the two helpers
    ''' below, and False when it falls in none of them or the test fails.
    ''' </summary>
    Public Shared Function IsCjkCharacter(ByVal A_0 As Char) As Boolean
        Try
            If Not IsCjkIdeograph(A_0) Then

                If Not IsCjkPunctuation(A_0) Then

                    Return False
                End If
            End If

            Return True
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception : ErrorLogger.c(ex) : End Try
        Return False

    End Function

    ''' <summary>
    ''' Each Char is matched on its own against anchored named Unicode blocks. A character outside
    ''' the Basic Multilingual Plane reaches this test as a lone surrogate and never matches.
    ''' </summary>
    Public Shared Function IsCjkIdeograph(ByVal A_0 As Char) As Boolean

        Dim m As String = A_0.ToString

        If System.Text.RegularExpressions.Regex.IsMatch(m,
            "^[\p{IsCJKUnifiedIdeographs}\p{IsCJKUnifiedIdeographsExtensionA}" &
            "\p{IsEnclosedCJKLettersandMonths}]$") Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Tests the single character against the CJK Symbols and Punctuation block only. Ideographs
    ''' are handled by IsCjkIdeograph.
    ''' </summary>
    Public Shared Function IsCjkPunctuation(ByVal A_0 As Char) As Boolean

        Dim m As String = A_0.ToString

        If System.Text.RegularExpressions.Regex.IsMatch(m, "^\p{IsCJKSymbolsandPunctuation}$") Then
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Lower-casing first makes every comparison case-insensitive, so "SOFTWARE\Classes" matches
    ''' the "software\classes" case. Any path that contains "wow6432" anywhere is excluded. Every
    ''' other path must equal one of the listed paths exactly, so a deeper key is not caught here
    ''' directly. ScanSubKeys never recurses into an excluded key, which is what excludes its
    ''' descendants.
    ''' </summary>
    Private Shared Function IsExcludedKey(ByVal A_0 As String) As Boolean

        A_0 = A_0.ToLower

        If A_0.Contains("wow6432") Then
            Return True
        End If

        Select Case A_0

            Case "software\microsoft\windows\currentversion\sidebyside"
                Return True
            Case "software\microsoft\internet explorer"
                Return True
            Case "software\microsoft\windows\currentversion\shareddlls"
                Return True
            Case "software\microsoft\windows\currentversion\explorer\foldertypes"
                Return True
            Case "software\microsoft\windows nt\currentversion\drivers32"
                Return True
            Case "software\microsoft\windows search"
                Return True
            Case "software\microsoft\windows\currentversion\winevt\channels"
                Return True
            Case "software\microsoft\multimedia\wmplayer"
                Return True
            Case "software\microsoft\windows\currentversion\telephony\country list"
                Return True
            Case "software\microsoft\windows\currentversion\ext"
                Return True
            Case "software\microsoft\.netframework"
                Return True
            Case "software\microsoft\windows\html help"
                Return True
            Case "software\microsoft\windows nt\currentversion\fonts"
                Return True
            Case "software\microsoft\windows\currentversion\control panel\cursors\schemes"
                Return True
            Case "software\microsoft\windows\currentversion\explorer"
                Return True
            Case "software\microsoft\windows\currentversion\xwizards"
                Return True
            Case "software\microsoft\mmc"
                Return True
            Case "software\clients"
                Return True
            Case "software\microsoft\speech"
                Return True
            Case "software\microsoft\windows\shellnoroam\bags"
                Return True
            Case "software\microsoft\windows\help"
                Return True
            Case "software\microsoft\windows\currentversion\internet settings"
                Return True
            Case "software\microsoft\windows\shellnoroam\bagmru"
                Return True
            Case "software\microsoft\windows nt\currentversion\time zones"
                Return True
            Case "software\microsoft\windows\shellnoroam\duibags"
                Return True
            Case "software\microsoft\fusion"
                Return True
            Case "software\classes"
                Return True
            Case "software\microsoft\ctf"
                Return True
            Case "software\microsoft\assistance"
                Return True
            Case "software\microsoft\windows\currentversion\media center\ime"
                Return True
            Case "software\microsoft\cryptography"
                Return True
            Case "software\microsoft\windows nt\currentversion\schedule"
                Return True
            Case "software\microsoft\windows\currentversion\uninstall"
                Return True
            Case "software\microsoft\windows\currentversion\explorer\fileexts"
                Return True
            Case "software\wow6432node\classes"
                Return True
            Case "software\microsoft\tracing"
                Return True
            Case "software\microsoft\windows\currentversion\explorer\menuorder\start menu2\programs"
                Return True
            Case "software\microsoft\windows\currentversion\installer"
                Return True
            Case "software\microsoft\sideshow"
                Return True
            Case "software\microsoft\mediaplayer"
                Return True
            Case "software\microsoft\windows\currentversion\component based servicing"
                Return True
            Case "software\microsoft\windows\currentversion\internet settings\zones"
                Return True

            Case Else
                Return False

        End Select

    End Function

    ''' <summary>
    ''' Shifts ASCII letters by 13 within their own case and leaves every other character as it is.
    ''' For example, 'A' (65) becomes 78, which is 'N', and 'z' (122) becomes 109, which is 'm'.
    ''' Applying it twice gives back the input.
    ''' </summary>
    Private Shared Function Rot13(ByVal A_0 As String) As String

        Dim TheEncryptedString As String

        Try
            TheEncryptedString = ""
            Dim TransChar As Integer
            Dim Counter As Integer
            Dim StringLen As Integer = A_0.Length - 1
            Dim CurrentChar As Char
            For Counter = 0 To StringLen
                CurrentChar = Convert.ToChar(A_0.Substring(Counter, 1))
                TransChar = Asc(CurrentChar)
                If TransChar >= Asc("A") And TransChar <= Asc("M") Then
                    TransChar = TransChar + 13
                ElseIf TransChar >= Asc("N") And TransChar <= Asc("Z") Then
                    TransChar = TransChar - 13
                ElseIf TransChar >= Asc("a") And TransChar <= Asc("m") Then
                    TransChar = TransChar + 13
                ElseIf TransChar >= Asc("n") And TransChar <= Asc("z") Then
                    TransChar = TransChar - 13
                End If
                TheEncryptedString = TheEncryptedString & ChrW(TransChar)
            Next

            Dim by As String = TheEncryptedString

            Return by
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception : ErrorLogger.c(ex) : End Try
        Return ""
    End Function

    ''' <summary>
    ''' The hive is passed to QueueTweak as the literal "HKEY_LOCAL_MACHINE" rather than taken from
    ''' A_0.Name, so this only fits keys under that hive.
    ''' </summary>
    Private Sub CheckAppPathKey(ByVal A_0 As RegistryKey, ByVal A_1 As String)

        Try
            If CanDeleteKey(A_0, A_1) Then
                QueueTweak("HKEY_LOCAL_MACHINE", A_1, "", "", "Invalid AppPath", "key")
            End If
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception : ErrorLogger.c(ex) : End Try
    End Sub

    ''' <summary>
    ''' Visits every descendant of A_1, depth first, and offers each one to CheckAppPathKey before
    ''' going down into it. The starting key A_1 is not checked itself.
    ''' </summary>
    Private Sub ScanApplicationKeys(ByVal A_0 As RegistryKey, ByVal A_1 As String)

        Dim subKey As RegistryKey
        Dim subKeyName As String
        Dim subKeyNames As String()
        Dim index As Integer

        Try

            If A_0 Is Nothing Then Return

            subKey = A_0.OpenSubKey(A_1, False)

            If subKey Is Nothing Then Exit Sub

            ' Child names are read and the handle is closed before recursing, so no handle stays
            ' open across the descent.
            Try
                subKeyNames = subKey.GetSubKeyNames
            Finally
                subKey.Close()
            End Try

            For index = 0 To subKeyNames.Length - 1
                Try
                    subKeyName = subKeyNames(index)

                    ' Catching failures per child lets a bad subkey be logged without stopping its
                    ' siblings from being scanned.
                    CheckAppPathKey(A_0, A_1 & "\" & subKeyName)

                    ScanApplicationKeys(A_0, A_1 & "\" & subKeyName)
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception : ErrorLogger.c(ex) : End Try
            Next
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception : ErrorLogger.c(ex) : End Try
    End Sub

    ''' <summary>
    ''' Because VB And does not short-circuit, HasNoValues runs for every key. bv stays True only
    ''' while every key checked since the last reset returned True.
    ''' </summary>
    Private Sub CheckAppPathEntry(ByVal A_0 As RegistryKey, ByVal A_1 As String)

        Try

            bv = bv And HasNoValues(A_0, A_1)

        Catch ex As AbortSignal
            Throw
        Catch ex As Exception : ErrorLogger.c(ex) : End Try

    End Sub

    ''' <summary>
    ''' Goes depth first through every descendant of an App Paths entry, folding each one into bv
    ''' through CheckAppPathEntry. ScanAppPaths checks the entry itself beforehand.
    ''' </summary>
    Private Sub ScanAppPathKeys(ByVal A_0 As RegistryKey, ByVal A_1 As String)
        Dim subKey As RegistryKey
        Dim subKeyName As String
        Dim subKeyNames As String()
        Dim index As Integer

        Try

            If A_0 Is Nothing Then Return

            subKey = A_0.OpenSubKey(A_1, False)

            If subKey Is Nothing Then Exit Sub

            Try
                subKeyNames = subKey.GetSubKeyNames
            Finally
                subKey.Close()
            End Try

            For index = 0 To subKeyNames.Length - 1
                Try
                    subKeyName = subKeyNames(index)

                    CheckAppPathEntry(A_0, A_1 & "\" & subKeyName)

                    ScanAppPathKeys(A_0, A_1 & "\" & subKeyName)
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception : ErrorLogger.c(ex) : End Try
            Next
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception : ErrorLogger.c(ex) : End Try
    End Sub

    ''' <summary>
    ''' Opens A_1 read-only into the shared field ae. Any handle left from an earlier call is closed
    ''' first. Each value is then checked by name and by data.
    ''' </summary>
    Private Sub CheckValues(ByVal A_0 As RegistryKey, ByVal A_1 As String)
        Dim valueName As String
        Dim valueNames As String()
        Dim index As Integer

        Try

            k("Path: " & A_1)

            If ae IsNot Nothing Then ae.Close()
            ae = A_0.OpenSubKey(A_1, False)
            If ae Is Nothing Then Exit Sub

            valueNames = ae.GetValueNames

            For index = 0 To valueNames.Length - 1
                valueName = valueNames(index)

                Try
                    ' Only String and ExpandString data are kept. RegistryKey.GetValue expands
                    ' environment variables in ExpandString data by default. All other kinds are
                    ' treated as empty, so only their names get checked.
                    If ae.GetValueKind(valueName) = RegistryValueKind.ExpandString Then
                        ad = CStr(ae.GetValue(valueName))
                    ElseIf ae.GetValueKind(valueName) = RegistryValueKind.String Then
                        ad = CStr(ae.GetValue(valueName))
                    Else
                        ad = ""
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception : ErrorLogger.c(ex)
                    ad = ""
                End Try

                Try
                    ' The name is tested before the data. The Continue For statements make sure a
                    ' value is queued at most once, even if both its name and its data pass the
                    ' test.
                    If FileChecker.c(valueName) Then

                        QueueTweak(A_0.Name, A_1, valueName, ad, "Invalid Path", "value")

                        g()

                        Continue For
                    End If

                    ' Empty data, including every value that is not a string, has nothing more to
                    ' test.
                    If ad = "" Then
                        Continue For
                    End If

                    If FileChecker.c(ad) Then

                        QueueTweak(A_0.Name, A_1, valueName, ad, "Invalid Path", "value")

                        g()

                        Continue For
                    End If

                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception : ErrorLogger.c(ex) : End Try
            Next

        Catch ex As AbortSignal
            Throw
        Catch ex As Exception : ErrorLogger.c(ex) : End Try
    End Sub

    ''' <summary>
    ''' Recursive walk of A_1's children. An excluded child is skipped together with its whole
    ''' subtree, and every other child has its values checked before recursion.
    ''' </summary>
    Private Sub ScanSubKeys(ByVal A_0 As RegistryKey, ByVal A_1 As String)

        Dim subKeyName As String
        Dim key As RegistryKey
        Dim subKeyNames As String()
        Dim index As Integer

        Try

            key = A_0.OpenSubKey(A_1, False)
            If key Is Nothing Then Exit Sub

            Try
                subKeyNames = key.GetSubKeyNames
            Finally
                key.Close()
            End Try

            For index = 0 To subKeyNames.Length - 1
                Try
                    subKeyName = subKeyNames(index)

                    ' The full path, parent and child, is tested, because IsExcludedKey compares
                    ' whole paths.
                    If IsExcludedKey(String.Concat(A_1, "\", subKeyName)) Then
                        Continue For
                    End If

                    k(String.Concat("Path: ", A_1, "\", subKeyName))
                    g()

                    ' When the parent path is empty, the child name is used alone, so no leading
                    ' backslash ends up in the opened path.
                    If A_1 = "" Then
                        CheckValues(A_0, subKeyName)
                        ScanSubKeys(A_0, subKeyName)
                    Else
                        ' Keys whose path ends with this fixed suffix, compared
                        ' case-insensitively, are handled by CheckPathValues instead. There the
                        ' value names themselves are decoded and tested, and their data is not.
                        If String.Concat(A_1, "\", subKeyName).ToLower.EndsWith("userassist\{75048700-ef1f-11d0-9888-006097deacf9}\count") Then
                            CheckPathValues(A_0, String.Concat(A_1, "\", subKeyName))
                        Else
                            CheckValues(A_0, String.Concat(A_1, "\", subKeyName))
                        End If

                        ScanSubKeys(A_0, String.Concat(A_1, "\", subKeyName))
                    End If

                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception : ErrorLogger.c(ex) : End Try
            Next

        Catch ex As AbortSignal
            Throw
        Catch ex As Exception : ErrorLogger.c(ex) : End Try
    End Sub

    ''' <summary>
    ''' ScanAppPaths runs first, then the current user's Software tree, then the machine's SOFTWARE
    ''' tree.
    ''' </summary>
    Protected Overrides Sub Scan()

        ScanAppPaths()

        ScanRoot(Registry.CurrentUser, "Software")
        ScanRoot(Registry.LocalMachine, "SOFTWARE")
    End Sub

    ''' <summary>
    ''' The root key's own values are checked here, because ScanSubKeys only checks children. The
    ''' root itself is never tested against IsExcludedKey.
    ''' </summary>
    Public Sub ScanRoot(ByVal A_0 As RegistryKey, ByVal A_1 As String)

        CheckValues(A_0, A_1)
        ScanSubKeys(A_0, A_1)

    End Sub

    ''' <summary>
    ''' First pass: each App Paths entry whose whole subtree passes HasNoValues is queued as a key.
    ''' Second pass: every descendant of each Classes\Applications entry goes through
    ''' CheckAppPathKey.
    ''' </summary>
    Public Sub ScanAppPaths()
        Dim appPathNames As String()
        Dim appPathIndex As Integer

        Dim applicationNames As String()
        Dim applicationIndex As Integer

        k("Applicaton Path: SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths")
        g()

        Try

            ' The key is opened with write access. If opening it or reading it fails, the Catch
            ' below logs the error and returns, which also skips the Applications pass.
            ae = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths", True)

            If ae IsNot Nothing Then

                appPathNames = ae.GetSubKeyNames

                For appPathIndex = 0 To appPathNames.Length - 1
                    ac = appPathNames(appPathIndex)
                    k("Applicaton Path: SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\" & ac)
                    g()

                    ' The entry key is folded into bv first, then every descendant, so bv ends up
                    ' reflecting the whole subtree.
                    CheckAppPathEntry(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\" & ac)

                    ScanAppPathKeys(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\" & ac)

                    If bv Then
                        QueueTweak("HKEY_LOCAL_MACHINE", "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\" & ac, "", "", "Invalid AppPath", "key")
                    End If

                    ' Resetting bv after each entry keeps one entry's result from carrying over to
                    ' the next. On the first entry, bv holds whatever value it had before this
                    ' method ran.
                    bv = True

                Next

            End If

        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
            Return
        End Try

        k("Applicaton Path: SOFTWARE\Classes\Applications")
        g()

        Try
            ae = Registry.LocalMachine.OpenSubKey("SOFTWARE\Classes\Applications", True)

            ' If the Applications key is missing, the method simply ends.
            If ae Is Nothing Then Return

            applicationNames = ae.GetSubKeyNames

            For applicationIndex = 0 To applicationNames.Length - 1
                ac = applicationNames(applicationIndex)
                k("Applicaton Path: SOFTWARE\Classes\Applications\" & ac)
                g()
                ScanApplicationKeys(Registry.LocalMachine, "SOFTWARE\Classes\Applications\" & ac)
            Next
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception : ErrorLogger.c(ex) : End Try
    End Sub

    ''' <summary>
    ''' Opens A_1 with write access into ae. Unlike CheckValues, it does not close a previous handle
    ''' first. Each value name is decoded, and the decoded text is tested.
    ''' </summary>
    Public Sub CheckPathValues(ByVal A_0 As RegistryKey, ByVal A_1 As String)

        Dim valueNames As String()
        Dim index As Integer

        Try

            ae = A_0.OpenSubKey(A_1, True)

            If ae Is Nothing Then Exit Sub

            valueNames = ae.GetValueNames

            For index = 0 To valueNames.Length - 1

                ac = valueNames(index)

                ' The progress text shows the raw value name, not the decoded one.
                k("Path: " & A_1 & "\" & ac)
                g()

                Try

                    ' The decoded text goes into ad. QueueTweak then receives the raw name ac
                    ' together with the decoded ad.
                    ad = DecodeValueName(ac)

                    If FileChecker.c(ad) Then

                        QueueTweak(A_0.Name, A_1, ac, ad, "Invalid Path", "value")

                    End If

                Catch ex As Exception : ErrorLogger.c(ex) : End Try

            Next

        Catch ex As AbortSignal
            Throw
        Catch ex As Exception : ErrorLogger.c(ex) : End Try

    End Sub

End Class
