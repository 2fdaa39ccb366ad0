' Walks the classes-root registry hive in three passes, each enumerating the subkeys of one root
' key and recursing depth-first through every subtree beneath them. At each visited key, an entry
' method tests the end of the lowercased path and, for matching keys, reads a value and calls
' Notify when it is empty, names a class that cannot be opened, or is judged launchable by
' CommandPathResolver. Execute starts the whole scan through ScanClasses, which calls
' ScanClassTree, ScanCommandTree and ScanHandlerTree in that order. The outer handlers rethrow
' RetryableException and hand other exceptions to ErrorLogger.c, so one unreadable key does not
' end the scan.
Imports System.IO
Imports Microsoft.Win32

Public Class RegistryScanner2
    Inherits RegistryProbeBase

    ''' <summary>
    ''' Override of the base class hook; all of the scanning work is reached through ScanClasses.
    ''' </summary>
    Protected Overrides Sub Execute()
        ScanClasses()
    End Sub

    ''' <summary>
    ''' Checks if the value names a known class
    ''' </summary>
    Private Shared Function IsKnownClass(ByVal AValue As String) As Boolean
        ' Returns True when the value resolves to a key under ClassesRoot, and False when no
        ' lookup finds one or a non-retryable error occurs; callers report only on False.
        Try
            ' An empty value counts as known, so callers never report an empty class reference
            ' through this path.
            If AValue = "" Then
                Return True
            End If
            ' Three lookups, each joining a prefix literal to the value; OrElse stops at the first
            ' one that opens, so a later lookup runs only when the earlier ones return Nothing.
            If Registry.ClassesRoot.OpenSubKey("" + AValue) IsNot Nothing _
                OrElse Registry.ClassesRoot.OpenSubKey("" + AValue) IsNot Nothing _
                OrElse Registry.ClassesRoot.OpenSubKey("" + AValue) IsNot Nothing Then
                Return True
            End If
            Return False
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ' After logging, control falls through to the final Return False, so a lookup that
            ' throws is treated as an unknown class and the caller reports it.
            ErrorLogger.c(ex)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Runs the class, command and handler passes in that fixed order, each over the subkeys of its
    ''' own root key.
    ''' </summary>
    Private Sub ScanClasses()
        ' The same q-then-k pair is called here and again before each subkey below, with k called
        ' once more after each subtree finishes.
        q("")
        k()

        Try
            Dim classesKey As RegistryKey = Registry.ClassesRoot.OpenSubKey("")
            ' Return leaves the whole method, so a missing first root key also skips the command
            ' and handler passes.
            If classesKey Is Nothing Then
                Return
            End If
            For Each af In classesKey.GetSubKeyNames
                q("" + af)
                k()
                Try
                    ' The top-level subkey name is passed as AKeyName and stays fixed through the
                    ' recursion, so every report in this subtree carries that name.
                    ScanClassTree(af, "" + af)
                    k()
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ' A failure inside one subtree is logged here and the loop continues with the
                    ' next top-level subkey.
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Try
            Dim commandsKey As RegistryKey = Registry.ClassesRoot.OpenSubKey("")
            ' As in the first pass, a missing root key returns from the method and skips the
            ' handler pass too.
            If commandsKey Is Nothing Then
                Return
            End If
            For Each af In commandsKey.GetSubKeyNames
                q("" + af)
                k()
                Try
                    ' Command and handler passes pass only the path; their entry methods have no
                    ' key-name parameter.
                    ScanCommandTree("" + af)
                    k()
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Try
            Dim handlersKey As RegistryKey = Registry.ClassesRoot.OpenSubKey("")
            If handlersKey Is Nothing Then
                ' Nothing follows this pass, so returning here only skips its own loop.
                Return
            End If
            For Each af In handlersKey.GetSubKeyNames
                q("" + af)
                k()
                Try
                    ScanHandlerTree("" + af)
                    k()
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Checks one class key
    ''' </summary>
    ''' <param name="AKeyName">Name of the scanned root key</param>
    ''' <param name="AKeyPath">Path of the key</param>
    Private Sub ScanClassEntry(ByVal AKeyName As String, ByVal AKeyPath As String)
        ' Each If block below tests a different path ending and runs independently, so one path
        ' could satisfy more than one block in order. A missing key inside any block returns from
        ' the whole method and skips all later blocks.
        Dim value As String

        Try
            If AKeyPath.ToLower.EndsWith("") Then
                ' HasNamedValue is checked first and reported on its own; the default-value read
                ' below still runs whether or not it matched.
                If HasNamedValue(Registry.ClassesRoot, AKeyPath) Then
                    Notify("", AKeyPath, "", "", "", "")
                End If
                Try
                    Dim extKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(AKeyPath, False)
                    If extKey Is Nothing Then
                        Return
                    End If
                    ' GetValue returns the supplied fallback when the value is absent, so value is
                    ' never Nothing here and the empty test below covers a missing value.
                    value = CStr(extKey.GetValue("", ""))
                    If value <> "" Then
                        ' A value wrapped in the start and end markers is treated as a class
                        ' reference and checked with IsKnownClass; any other non-empty value is
                        ' checked as a command target instead.
                        If value.StartsWith("") AndAlso value.EndsWith("") Then
                            If Not IsKnownClass(value) Then
                                Notify("", "" + AKeyName, "", value, "", "")
                            End If
                        ElseIf CommandPathResolver.IsLaunchableTarget(value) Then
                            Notify("", "" + AKeyName, "", value, "", "")
                        End If
                    End If
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

            If AKeyPath.ToLower.EndsWith("") Then
                Try
                    Dim progidKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(AKeyPath, False)
                    If progidKey Is Nothing Then
                        Return
                    End If
                    value = CStr(progidKey.GetValue("", ""))
                    ' Three outcomes: empty is reported, a marked reference is reported if
                    ' unknown, and any other text must open directly as a ClassesRoot subkey.
                    If value = "" Then
                        Notify("", AKeyPath, "", "", "", "")
                    ElseIf value.StartsWith("") AndAlso value.EndsWith("") Then
                        If Not IsKnownClass(value) Then
                            Notify("", AKeyPath, "", value, "", "")
                        End If
                    Else
                        Try
                            ' The plain value is opened without the prefix that IsKnownClass adds,
                            ' so it must match a subkey name exactly as stored.
                            If Registry.ClassesRoot.OpenSubKey(value, False) Is Nothing Then
                                Notify("", AKeyPath, "", value, "", "")
                            End If
                        Catch ex As RetryableException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.c(ex)
                        End Try
                    End If
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

            If AKeyPath.ToLower.EndsWith("") Then
                Try
                    Dim classKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(AKeyPath, False)
                    If classKey Is Nothing Then
                        Return
                    End If
                    value = CStr(classKey.GetValue("", ""))
                    ' Same three-way check as the preceding block, applied to a different path
                    ' ending.
                    If value = "" Then
                        Notify("", AKeyPath, "", "", "", "")
                    ElseIf value.StartsWith("") AndAlso value.EndsWith("") Then
                        If Not IsKnownClass(value) Then
                            Notify("", AKeyPath, "", value, "", "")
                        End If
                    Else
                        Try
                            If Registry.ClassesRoot.OpenSubKey(value, False) Is Nothing Then
                                Notify("", AKeyPath, "", value, "", "")
                            End If
                        Catch ex As RetryableException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.c(ex)
                        End Try
                    End If
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

            If AKeyPath.ToLower.EndsWith("") Then
                Try
                    Dim docKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(AKeyPath, False)
                    If docKey Is Nothing Then
                        Return
                    End If
                    value = CStr(docKey.GetValue("", ""))
                    If value = "" Then
                        ' Unlike the two blocks above, there is no branch for plain text, so a
                        ' non-empty unmarked value is not reported here.
                        Notify("", AKeyPath, "", "", Translator.Tr(Translator.Tr("", 2209), 2209), "")
                    ElseIf value.StartsWith("") AndAlso value.EndsWith("") Then
                        If Not IsKnownClass(value) Then
                            Notify("", AKeyPath, "", value, "", "")
                        End If
                    End If
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

            If AKeyPath.ToLower.EndsWith("") Then
                Try
                    Dim cmdKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(AKeyPath, False)
                    If cmdKey Is Nothing Then
                        Return
                    End If
                    value = CStr(cmdKey.GetValue("", ""))
                    ' These command-style blocks never consult IsKnownClass; a non-empty value is
                    ' reported only when CommandPathResolver judges it launchable.
                    If value = "" Then
                        Notify("", AKeyPath, "", "", Translator.Tr("", 2210), "")
                    ElseIf CommandPathResolver.IsLaunchableTarget(value) Then
                        Notify("", AKeyPath, "", value, Translator.Tr("", 2211), "")
                    End If
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

            If AKeyPath.ToLower.EndsWith("") Then
                Try
                    Dim cmdKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(AKeyPath, False)
                    If cmdKey Is Nothing Then
                        Return
                    End If
                    value = CStr(cmdKey.GetValue("", ""))
                    If value = "" Then
                        ' Empty and launchable values are both reported, but only the empty case
                        ' carries a translated message.
                        Notify("", AKeyPath, "", "", Translator.Tr("", 2212), "")
                    ElseIf CommandPathResolver.IsLaunchableTarget(value) Then
                        Notify("", AKeyPath, "", value, "", "")
                    End If
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

            If AKeyPath.ToLower.EndsWith("") Then
                Try
                    Dim cmdKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(AKeyPath, False)
                    If cmdKey Is Nothing Then
                        Return
                    End If
                    value = CStr(cmdKey.GetValue("", ""))
                    If value = "" Then
                        Notify("", AKeyPath, "", "", Translator.Tr("", 2213), "")
                    ElseIf CommandPathResolver.IsLaunchableTarget(value) Then
                        Notify("", AKeyPath, "", value, Translator.Tr("", 2214), "")
                    End If
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

            If AKeyPath.ToLower.EndsWith("") Then
                Try
                    Dim SubCmdKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(AKeyPath, False)
                    If SubCmdKey Is Nothing Then
                        Return
                    End If
                    value = CStr(SubCmdKey.GetValue("", ""))
                    ' Marked references are checked against known classes; an unmarked non-empty
                    ' value falls through both branches and is not reported.
                    If value = "" Then
                        Notify("", AKeyPath, "", "", Translator.Tr("", 2215), "")
                    ElseIf value.StartsWith("") AndAlso value.EndsWith("") Then
                        If Not IsKnownClass(value) Then
                            Notify("", AKeyPath, "", value, Translator.Tr("", 2216), "")
                        End If
                    End If
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

            If AKeyPath.ToLower.EndsWith("") Then
                Try
                    Dim SubCmdKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(AKeyPath, False)
                    If SubCmdKey Is Nothing Then
                        Return
                    End If
                    value = CStr(SubCmdKey.GetValue("", ""))
                    ' The only block with four outcomes: empty, unknown marked reference,
                    ' launchable command, or nothing reported; the last two report cases share one
                    ' message.
                    If value = "" Then
                        Notify("", AKeyPath, "", "", Translator.Tr("", 2217), "")
                    ElseIf value.StartsWith("") AndAlso value.EndsWith("") Then
                        If Not IsKnownClass(value) Then
                            Notify("", AKeyPath, "", value, Translator.Tr(Translator.Tr("", 2218), 2218), "")
                        End If
                    ElseIf CommandPathResolver.IsLaunchableTarget(value) Then
                        Notify("", AKeyPath, "", value, Translator.Tr(Translator.Tr("", 2218), 2218), "")
                    End If
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Scans all subkeys of a class key
    ''' </summary>
    Private Sub ScanClassTree(ByVal AKeyName As String, ByVal AKeyPath As String)
        ' Depth-first preorder walk: each subkey is checked by ScanClassEntry before its own
        ' children are visited.
        Try
            Dim dk As RegistryKey = Registry.ClassesRoot.OpenSubKey(AKeyPath)
            If dk Is Nothing Then
                Return
            End If
            For Each subkeyname As String In dk.GetSubKeyNames
                Try
                    ' The child path is built from the parent path, a separator literal and the
                    ' subkey name, so recursion depth follows the key nesting.
                    ScanClassEntry(AKeyName, AKeyPath + "" + subkeyname)
                    ScanClassTree(AKeyName, AKeyPath + "" + subkeyname)
                    k()
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ' Errors from one child are logged inside the loop, so its siblings are still
                    ' scanned.
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    Private Sub ScanHandlerEntry(ByVal AKeyPath As String)
        ' Two independent suffix blocks; as in ScanClassEntry, a key that cannot be opened returns
        ' from the whole method.
        Dim value As String

        Try
            If AKeyPath.ToLower.EndsWith("") Then
                Try
                    Dim handlerKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(AKeyPath, False)
                    If handlerKey Is Nothing Then
                        Return
                    End If
                    value = CStr(handlerKey.GetValue("", ""))
                    ' An empty value gets the same message number, 2209, as the empty case in
                    ' ScanClassEntry.
                    If value = "" Then
                        Notify("", AKeyPath, "", "", Translator.Tr("", 2209), "")
                    ElseIf value.StartsWith("") AndAlso value.EndsWith("") Then
                        Try
                            ' Makes a single prefixed lookup, narrower than the three tried by
                            ' IsKnownClass, so a value that only another prefix would resolve is
                            ' still reported here.
                            If Registry.ClassesRoot.OpenSubKey("" + value, False) Is Nothing Then
                                Notify("", AKeyPath, "", value, Translator.Tr("", 2219), "")
                            End If
                        Catch ex As Exception
                            ErrorLogger.c(ex)
                        End Try
                    End If
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

            ' The second handler block uses IsKnownClass instead of the single lookup, so an empty
            ' marked value never reaches the report below it.
            If AKeyPath.ToLower.EndsWith("") Then
                Try
                    Dim handlerKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(AKeyPath, False)
                    If handlerKey Is Nothing Then
                        Return
                    End If
                    value = CStr(handlerKey.GetValue("", ""))
                    If value = "" Then
                        Notify("", AKeyPath, "", "", Translator.Tr("", 2220), "")
                    ElseIf value.StartsWith("") AndAlso value.EndsWith("") Then
                        If Not IsKnownClass(value) Then
                            Notify("", AKeyPath, "", value, Translator.Tr("", 2221), "")
                        End If
                    End If
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    Private Sub ScanHandlerTree(ByVal AKeyPath As String)
        Try
            ' Unlike ScanClassTree there is no handler per subkey inside the loop, so an exception
            ' escaping from one iteration ends the loop for this level after being logged.
            Try
                Dim dk As RegistryKey = Registry.ClassesRoot.OpenSubKey(AKeyPath, False)
                If dk Is Nothing Then
                    Return
                End If
                For Each subkeyname As String In dk.GetSubKeyNames
                    ' ScanHandlerEntry catches its own errors, so a bad handler key normally does
                    ' not stop the walk.
                    ScanHandlerEntry(AKeyPath + "" + subkeyname)
                    ScanHandlerTree(AKeyPath + "" + subkeyname)
                    k()
                Next
            Catch ex As RetryableException
                Throw
            Catch ex As Exception
                ErrorLogger.c(ex)
            End Try
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    Private Sub ScanCommandEntry(ByVal AKeyPath As String)
        ' Handles two path endings, each reading one value and reporting empty or launchable
        ' values with its own message pair.
        Dim value As String

        Try
            If AKeyPath.ToLower.EndsWith("") Then
                Try
                    Dim cmdKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(AKeyPath, False)
                    If cmdKey Is Nothing Then
                        Return
                    End If
                    value = CStr(cmdKey.GetValue("", ""))
                    If value = "" Then
                        Notify("", AKeyPath, "", "", Translator.Tr("", 2222), "")
                    Else
                        ' A one-character file name is stripped so the folder is tested instead;
                        ' for example, a value ending in a backslash and then a single letter x
                        ' loses that final x and keeps its directory part. A value with characters
                        ' Path rejects throws and is logged by the catch below.
                        If Path.GetFileName(value).Length = 1 Then
                            value = Path.GetDirectoryName(value)
                        End If
                        ' GetDirectoryName can return Nothing for a root path, and that result is
                        ' passed to IsKnownClass's sibling check unchanged.
                        If CommandPathResolver.IsLaunchableTarget(value) Then
                            Notify("", AKeyPath, "", value, Translator.Tr("", 2223), "")
                        End If
                    End If
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

            If AKeyPath.ToLower.EndsWith("") Then
                Try
                    Dim cmdKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(AKeyPath, False)
                    If cmdKey Is Nothing Then
                        Return
                    End If
                    value = CStr(cmdKey.GetValue("", ""))
                    ' This block skips the file-name trimming above and passes the raw value to
                    ' CommandPathResolver.
                    If value = "" Then
                        Notify("", AKeyPath, "", "", Translator.Tr("", 2224), "")
                    ElseIf CommandPathResolver.IsLaunchableTarget(value) Then
                        Notify("", AKeyPath, "", value, Translator.Tr("", 2225), "")
                    End If
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    Private Sub ScanCommandTree(ByVal AKeyPath As String)
        Try
            ' Same depth-first preorder walk as ScanHandlerTree, calling ScanCommandEntry on each
            ' child before recursing into it.
            Dim dk As RegistryKey = Registry.ClassesRoot.OpenSubKey(AKeyPath, False)
            If dk Is Nothing Then
                Return
            End If
            For Each subkeyname As String In dk.GetSubKeyNames
                ' There is no per-child handler, so an error escaping one child is logged below
                ' and the remaining siblings at this level are not visited.
                ScanCommandEntry(AKeyPath + "" + subkeyname)
                ScanCommandTree(AKeyPath + "" + subkeyname)
                k()
            Next
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub
End Class
