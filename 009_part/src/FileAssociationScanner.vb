' Scans keys under the registry's classes-root hive and reports entries whose default value is
' empty, names a class key that cannot be found, or is flagged by StringChecks.c. Run calls
' ScanAll, which lists the child names of one root key and makes three passes over them. The first
' pass uses ScanEntries with CheckEntry, the second ScanPathKeys with CheckPathKey, and the third
' ScanClassKeys with CheckClassKey. Each walker runs its checker on a child path and then recurses
' into that child, so parents are checked before their descendants. Me.af holds the current child
' name across passes, and every finding goes through the inherited Me.a call.
Imports System
Imports System.IO
Imports Microsoft.VisualBasic
Imports Microsoft.Win32

''' <summary>
''' Every key is opened read-only, because OpenSubKey is called either with no writable flag or with
''' False. Non-fatal exceptions are logged with ErrorLogger.c and the scan carries on, while
''' FatalException is always rethrown.
''' </summary>
Public Class FileAssociationScanner
    Inherits RegistryScanBase

    ''' <summary>
    ''' Returns True when the name equals the Module1.a("", 7) string, or when any of the three
    ''' prefixed paths opens under ClassesRoot. The checks run in order and stop at the first hit.
    ''' For example, if all three OpenSubKey calls return Nothing, the result is False.
    ''' </summary>
    Private Shared Function IsKnownClass(ByVal className As String) As Boolean
        Try
            If String.Equals(className, Module1.a("", 7)) Then
                Return True
            End If
            If Not Registry.ClassesRoot.OpenSubKey(Module1.a("", 7) & className) Is Nothing Then
                Return True
            End If
            If Not Registry.ClassesRoot.OpenSubKey(Module1.a("", 7) & className) Is Nothing Then
                Return True
            End If
            If Not Registry.ClassesRoot.OpenSubKey(Module1.a("", 7) & className) Is Nothing Then
                Return True
            End If
            Return False
        Catch fatal As FatalException
            ' This handler sits before the general Exception handler so that FatalException
            ' escapes instead of being logged. Swapping the two Catch clauses would swallow it,
            ' and the same ordering is kept in every method here.
            Throw
        Catch exception1 As Exception
            ErrorLogger.c(exception1)
        End Try
        ' Reached only after a non-fatal exception has been logged, so a lookup failure counts as
        ' an unknown class.
        Return False
    End Function

    ''' <summary>
    ''' Each of the three passes reopens the root key. A Return inside any pass leaves the whole
    ''' Sub, so a missing root key in an earlier pass also skips the later passes.
    ''' </summary>
    Private Sub ScanAll()
        ' The q-then-k call pair is made for the root before it is opened, and again for every
        ' child path before its subtree is walked.
        Me.q(Module1.a("", 19))
        Me.k()
        Try
            Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Module1.a("", 19))
            ' A missing root ends ScanAll here, so the second and third passes never run.
            If subKey Is Nothing Then
                Return
            End If
            Dim subKeyNames As String() = subKey.GetSubKeyNames
            Dim num As Integer = 0
            Do While (num < subKeyNames.Length)
                ' The child name is stored in the shared field Me.af before the walker runs. Each
                ' pass overwrites it, and after the last loop it still holds the final child name.
                Me.af = subKeyNames(num)
                Me.q(Module1.a("", 19) & Me.af)
                Me.k()
                ' The per-child Try means one failing subtree is logged and the loop moves on to
                ' the next name. The outer Try only ends this pass when opening or listing the
                ' root fails.
                Try
                    ' The bare child name is passed separately from the full path, so CheckEntry
                    ' can report findings under the top-level name however deep the walk goes.
                    Me.ScanEntries(Me.af, Module1.a("", 19) & Me.af)
                    Me.k()
                Catch fatal As FatalException
                    Throw
                Catch exception1 As Exception
                    ErrorLogger.c(exception1)
                End Try
                num += 1
            Loop
        Catch fatal As FatalException
            Throw
        Catch exception2 As Exception
            ErrorLogger.c(exception2)
        End Try
        Try
            ' The root is opened again rather than reused. If it has vanished since the first
            ' pass, this Return also skips the third pass.
            Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Module1.a("", 19))
            If subKey Is Nothing Then
                Return
            End If
            Dim strArray As String() = subKey.GetSubKeyNames
            Dim i As Integer = 0
            Do While (i < strArray.Length)
                Me.af = strArray(i)
                Me.q(Module1.a("", 19) & Me.af)
                Me.k()
                Try
                    Me.ScanPathKeys(Module1.a("", 19) & Me.af)
                    Me.k()
                Catch fatal As FatalException
                    Throw
                Catch exception3 As Exception
                    ErrorLogger.c(exception3)
                End Try
                i += 1
            Loop
        Catch fatal As FatalException
            Throw
        Catch exception4 As Exception
            ErrorLogger.c(exception4)
        End Try
        Try
            Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Module1.a("", 19))
            If subKey Is Nothing Then
                Return
            End If
            Dim subKeyNames3 As String() = subKey.GetSubKeyNames
            Dim num5 As Integer = 0
            Do While (num5 < subKeyNames3.Length)
                Me.af = subKeyNames3(num5)
                Me.q(Module1.a("", 19) & Me.af)
                Me.k()
                Try
                    ' The third pass walks the same children with the class-key checker.
                    Me.ScanClassKeys(Module1.a("", 19) & Me.af)
                    Me.k()
                Catch fatal As FatalException
                    Throw
                Catch exception5 As Exception
                    ErrorLogger.c(exception5)
                End Try
                num5 += 1
            Loop
        Catch fatal As FatalException
            Throw
        Catch exception6 As Exception
            ErrorLogger.c(exception6)
        End Try
    End Sub

    ''' <summary>
    ''' Runs a series of independent blocks, each guarded by a suffix test on the lowercased path.
    ''' Each block opens the key, reads its default value and reports according to that value's
    ''' form. If any block cannot open the key, its Return ends the whole method and the later
    ''' blocks are skipped.
    ''' </summary>
    Private Sub CheckEntry(ByVal rootName As String, ByVal keyPath As String)
        Dim str As String
        Try
            If keyPath.ToLower.EndsWith(Module1.a("", 11)) Then
                ' Only the first block asks Me.j first; when Me.j returns True, the path is
                ' reported with an empty value before the default value is examined.
                If Me.j(Microsoft.Win32.Registry.ClassesRoot, keyPath) Then
                    Me.a(Module1.a("", 11), keyPath, "", "", Module1.a("", 11), Module1.a("", 11))
                End If
                Try
                    Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If subKey Is Nothing Then
                        Return
                    End If
                    ' GetValue("", "") yields "" when no default value exists, so a missing
                    ' default and an empty one are handled alike. A non-string value is converted
                    ' by CStr; a string-array value makes CStr throw, which is logged by the Catch
                    ' below.
                    str = CStr(subKey.GetValue("", ""))
                    If str <> "" Then
                        ' A value that starts and ends with the marker strings is treated as a
                        ' class name. It is reported only when IsKnownClass cannot find it, and
                        ' this first block reports under the prefixed rootName instead of the full
                        ' keyPath.
                        If str.StartsWith(Module1.a("", 11)) AndAlso str.EndsWith(Module1.a("", 11)) Then
                            If Not IsKnownClass(str) Then
                                Me.a(Module1.a("", 11), Module1.a("", 11) & rootName, "", str, Module1.a("", 11), Module1.a("", 11))
                            End If
                        ElseIf StringChecks.c(str) Then
                            Me.a(Module1.a("", 11), Module1.a("", 11) & rootName, "", str, Module1.a("", 11), Module1.a("", 11))
                        End If
                    End If
                Catch fatal As FatalException
                    Throw
                Catch exception1 As Exception
                    ErrorLogger.c(exception1)
                End Try
            End If

            If keyPath.ToLower.EndsWith(Module1.a("", 11)) Then
                Try
                    Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If subKey Is Nothing Then
                        Return
                    End If
                    str = CStr(subKey.GetValue("", ""))
                    If str = "" Then
                        Me.a(Module1.a("", 11), keyPath, "", "", Module1.a("", 11), Module1.a("", 11))
                    ElseIf str.StartsWith(Module1.a("", 11)) AndAlso str.EndsWith(Module1.a("", 11)) Then
                        If Not IsKnownClass(str) Then
                            Me.a(Module1.a("", 11), keyPath, "", str, Module1.a("", 11), Module1.a("", 11))
                        End If
                    Else
                        ' In these blocks an unmarked value is used directly as a key path under
                        ' ClassesRoot and reported when no such key opens. This inner Try keeps a
                        ' failed lookup from skipping the later blocks.
                        Try
                            If Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(str, False) Is Nothing Then
                                Me.a(Module1.a("", 11), keyPath, "", str, Module1.a("", 11), Module1.a("", 11))
                            End If
                        Catch fatal As FatalException
                            Throw
                        Catch exception2 As Exception
                            ErrorLogger.c(exception2)
                        End Try
                    End If
                Catch fatal As FatalException
                    Throw
                Catch exception3 As Exception
                    ErrorLogger.c(exception3)
                End Try
            End If

            If keyPath.ToLower.EndsWith(Module1.a("", 11)) Then
                Try
                    Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If subKey Is Nothing Then
                        Return
                    End If
                    str = CStr(subKey.GetValue("", ""))
                    If str = "" Then
                        Me.a(Module1.a("", 11), keyPath, "", "", Module1.a("", 11), Module1.a("", 11))
                    ElseIf str.StartsWith(Module1.a("", 11)) AndAlso str.EndsWith(Module1.a("", 11)) Then
                        If Not IsKnownClass(str) Then
                            Me.a(Module1.a("", 11), keyPath, "", str, Module1.a("", 11), Module1.a("", 11))
                        End If
                    Else
                        Try
                            If Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(str, False) Is Nothing Then
                                Me.a(Module1.a("", 11), keyPath, "", str, Module1.a("", 11), Module1.a("", 11))
                            End If
                        Catch fatal As FatalException
                            Throw
                        Catch exception4 As Exception
                            ErrorLogger.c(exception4)
                        End Try
                    End If
                Catch fatal As FatalException
                    Throw
                Catch exception5 As Exception
                    ErrorLogger.c(exception5)
                End Try
            End If

            If keyPath.ToLower.EndsWith(Module1.a("", 11)) Then
                Try
                    Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If subKey Is Nothing Then
                        Return
                    End If
                    str = CStr(subKey.GetValue("", ""))
                    ' This block has no final Else, so an unmarked non-empty value is never
                    ' reported here.
                    If str = "" Then
                        Me.a(Module1.a("", 11), keyPath, "", "", Localizator.SG.[Get](2209, Localizator.SG.[Get](2209, Module1.a("", 11))), Module1.a("", 11))
                    ElseIf str.StartsWith(Module1.a("", 11)) AndAlso str.EndsWith(Module1.a("", 11)) Then
                        If Not IsKnownClass(str) Then
                            Me.a(Module1.a("", 11), keyPath, "", str, Module1.a("", 11), Module1.a("", 11))
                        End If
                    End If
                Catch fatal As FatalException
                    Throw
                Catch exception6 As Exception
                    ErrorLogger.c(exception6)
                End Try
            End If

            If keyPath.ToLower.EndsWith(Module1.a("", 11)) Then
                Try
                    Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If subKey Is Nothing Then
                        Return
                    End If
                    str = CStr(subKey.GetValue("", ""))
                    If str = "" Then
                        ' The empty case and the flagged case pass different Localizator.SG.Get
                        ' ids (2210 and 2211) as the fifth argument, so the two outcomes stay
                        ' distinct in the report.
                        Me.a(Module1.a("", 11), keyPath, "", "", Localizator.SG.[Get](2210, Module1.a("", 11)), Module1.a("", 11))
                    ElseIf StringChecks.c(str) Then
                        Me.a(Module1.a("", 11), keyPath, "", str, Localizator.SG.[Get](2211, Module1.a("", 11)), Module1.a("", 11))
                    End If
                Catch fatal As FatalException
                    Throw
                Catch exception7 As Exception
                    ErrorLogger.c(exception7)
                End Try
            End If

            If keyPath.ToLower.EndsWith(Module1.a("", 11)) Then
                Try
                    Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If subKey Is Nothing Then
                        Return
                    End If
                    str = CStr(subKey.GetValue("", ""))
                    If str = "" Then
                        Me.a(Module1.a("", 11), keyPath, "", "", Localizator.SG.[Get](2212, Module1.a("", 11)), Module1.a("", 11))
                    ElseIf StringChecks.c(str) Then
                        Me.a(Module1.a("", 11), keyPath, "", str, Module1.a("", 11), Module1.a("", 11))
                    End If
                Catch fatal As FatalException
                    Throw
                Catch exception8 As Exception
                    ErrorLogger.c(exception8)
                End Try
            End If

            If keyPath.ToLower.EndsWith(Module1.a("", 11)) Then
                Try
                    Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If subKey Is Nothing Then
                        Return
                    End If
                    str = CStr(subKey.GetValue("", ""))
                    If str = "" Then
                        Me.a(Module1.a("", 11), keyPath, "", "", Localizator.SG.[Get](2213, Module1.a("", 11)), Module1.a("", 11))
                    ElseIf StringChecks.c(str) Then
                        Me.a(Module1.a("", 11), keyPath, "", str, Localizator.SG.[Get](2214, Module1.a("", 11)), Module1.a("", 11))
                    End If
                Catch fatal As FatalException
                    Throw
                Catch exception9 As Exception
                    ErrorLogger.c(exception9)
                End Try
            End If

            If keyPath.ToLower.EndsWith(Module1.a("", 11)) Then
                Try
                    Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If subKey Is Nothing Then
                        Return
                    End If
                    str = CStr(subKey.GetValue("", ""))
                    If str = "" Then
                        Me.a(Module1.a("", 11), keyPath, "", "", Localizator.SG.[Get](2215, Module1.a("", 11)), Module1.a("", 11))
                    ElseIf str.StartsWith(Module1.a("", 11)) AndAlso str.EndsWith(Module1.a("", 11)) Then
                        If Not IsKnownClass(str) Then
                            Me.a(Module1.a("", 11), keyPath, "", str, Localizator.SG.[Get](2216, Module1.a("", 11)), Module1.a("", 11))
                        End If
                    End If
                Catch fatal As FatalException
                    Throw
                Catch exception10 As Exception
                    ErrorLogger.c(exception10)
                End Try
            End If

            If keyPath.ToLower.EndsWith(Module1.a("", 11)) Then
                Try
                    Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If subKey Is Nothing Then
                        Return
                    End If
                    str = CStr(subKey.GetValue("", ""))
                    If str = "" Then
                        Me.a(Module1.a("", 11), keyPath, "", "", Localizator.SG.[Get](2217, Module1.a("", 11)), Module1.a("", 11))
                    ElseIf str.StartsWith(Module1.a("", 11)) AndAlso str.EndsWith(Module1.a("", 11)) Then
                        ' Here a marked unknown class and a flagged unmarked value are reported
                        ' with the same id, 2218. An empty value gets 2217.
                        If Not IsKnownClass(str) Then
                            Me.a(Module1.a("", 11), keyPath, "", str, Localizator.SG.[Get](2218, Localizator.SG.[Get](2218, Module1.a("", 11))), Module1.a("", 11))
                        End If
                    ElseIf StringChecks.c(str) Then
                        Me.a(Module1.a("", 11), keyPath, "", str, Localizator.SG.[Get](2218, Localizator.SG.[Get](2218, Module1.a("", 11))), Module1.a("", 11))
                    End If
                Catch fatal As FatalException
                    Throw
                Catch exception11 As Exception
                    ErrorLogger.c(exception11)
                End Try
            End If
        Catch fatal As FatalException
            Throw
        Catch exception12 As Exception
            ErrorLogger.c(exception12)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the subtree depth-first in preorder. Each child path is built from the parent path,
    ''' the Module1.a("", 12) separator and the child name; it is checked and then descended into,
    ''' with rootName passed down unchanged. Recursion depth equals the key nesting depth below the
    ''' starting path.
    ''' </summary>
    Private Sub ScanEntries(ByVal rootName As String, ByVal keyPath As String)
        Try
            Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath)
            ' A key that cannot be opened, for example one removed during the scan, simply ends
            ' this level.
            If subKey Is Nothing Then
                Return
            End If
            Dim subKeyNames As String() = subKey.GetSubKeyNames
            Dim i As Integer = 0
            Do While (i < subKeyNames.Length)
                Dim GUID As String = subKeyNames(i)
                ' Checking happens before recursing, so a key's findings are reported before those
                ' of its descendants. A failure in one child is logged and its siblings are still
                ' visited.
                Try
                    CheckEntry(rootName, keyPath & Module1.a("", 12) & GUID)
                    ScanEntries(rootName, keyPath & Module1.a("", 12) & GUID)
                    Me.k()
                Catch fatal As FatalException
                    Throw
                Catch exception1 As Exception
                    ErrorLogger.c(exception1)
                End Try
                i += 1
            Loop
        Catch fatal As FatalException
            Throw
        Catch exception2 As Exception
            ErrorLogger.c(exception2)
        End Try
    End Sub

    ''' <summary>
    ''' Runs two blocks on paths with the Module1.a("", 14) suffix. Both report an empty default
    ''' value, each with a different Localizator.SG.Get id. For a marked value, the first block
    ''' looks up the value with the prefix prepended, while the second asks IsKnownClass.
    ''' </summary>
    Private Sub CheckClassKey(ByVal keyPath As String)
        Dim defName As String
        Try
            If keyPath.ToLower.EndsWith(Module1.a("", 14)) Then
                Try
                    Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If subKey Is Nothing Then
                        Return
                    End If
                    defName = CStr(subKey.GetValue("", ""))
                    If defName = "" Then
                        Me.a(Module1.a("", 14), keyPath, "", "", Localizator.SG.[Get](2209, Localizator.SG.[Get](2209, Module1.a("", 14))), Module1.a("", 14))
                    ElseIf defName.StartsWith(Module1.a("", 14)) AndAlso defName.EndsWith(Module1.a("", 14)) Then
                        Try
                            ' The marked name is prefixed with Module1.a("", 14) before the
                            ' lookup, and the finding is reported with id 2219 when that key does
                            ' not open.
                            If Registry.ClassesRoot.OpenSubKey(Module1.a("", 14) & defName, False) Is Nothing Then
                                Me.a(Module1.a("", 14), keyPath, "", defName, Localizator.SG.[Get](2219, Module1.a("", 14)), Module1.a("", 14))
                            End If
                        Catch exception1 As Exception
                            ErrorLogger.c(exception1)
                        End Try
                    End If
                Catch exception2 As Exception
                    ErrorLogger.c(exception2)
                End Try
            End If
            If keyPath.ToLower.EndsWith(Module1.a("", 14)) Then
                Try
                    Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If subKey Is Nothing Then
                        Return
                    End If
                    defName = CStr(subKey.GetValue("", ""))
                    If defName = "" Then
                        Me.a(Module1.a("", 14), keyPath, "", "", Localizator.SG.[Get](2220, Module1.a("", 14)), Module1.a("", 14))
                    ElseIf defName.StartsWith(Module1.a("", 14)) AndAlso defName.EndsWith(Module1.a("", 14)) Then
                        ' IsKnownClass accepts the name if it matches its own string or any of its
                        ' prefixed keys, so this check can pass where the previous block's single
                        ' lookup did not.
                        If Not IsKnownClass(defName) Then
                            Me.a(Module1.a("", 14), keyPath, "", defName, Localizator.SG.[Get](2221, Module1.a("", 14)), Module1.a("", 14))
                        End If
                    End If
                Catch exception3 As Exception
                    ErrorLogger.c(exception3)
                End Try
            End If
        Catch fatal As FatalException
            Throw
        Catch exception4 As Exception
            ErrorLogger.c(exception4)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same preorder walk as ScanEntries, but joins paths with the Module1.a("", 4)
    ''' separator. lastError only carries the caught exception to ErrorLogger.c.
    ''' </summary>
    Private Sub ScanClassKeys(ByVal keyPath As String)
        Dim subKeyNames As String()
        Dim num As Integer
        Dim lastError As Exception
        Dim str As String

        Try
            ' The outer Try only sees exceptions that escape the inner handlers. That includes the
            ' FatalException rethrown there, which is rethrown again, and any failure inside
            ' ErrorLogger.c.
            Try
                Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath, False)
                If subKey Is Nothing Then
                    Return
                End If
                ' There is no per-child Try here, so anything escaping a child call ends the
                ' remaining siblings at this level. CheckClassKey and the recursive call catch and
                ' log their own non-fatal errors.
                subKeyNames = subKey.GetSubKeyNames
                num = 0
                Do While (num < subKeyNames.Length)
                    str = subKeyNames(num)
                    Me.CheckClassKey(keyPath & Module1.a("", 4) & str)
                    Me.ScanClassKeys(keyPath & Module1.a("", 4) & str)
                    Me.k()
                    num += 1
                Loop
            Catch fatal As FatalException
                Throw
            Catch exception1 As Exception
                lastError = exception1
                ErrorLogger.c(lastError)
            End Try
        Catch fatal As FatalException
            Throw
        Catch exception2 As Exception
            lastError = exception2
            ErrorLogger.c(lastError)
        End Try
    End Sub

    ''' <summary>
    ''' Runs two blocks on paths with the Module1.a("", 2) suffix. Each reports an empty default
    ''' value, and reports a value when StringChecks.c returns True, using different
    ''' Localizator.SG.Get ids.
    ''' </summary>
    Private Sub CheckPathKey(ByVal keyPath As String)
        Dim str As String

        Try
            If keyPath.ToLower.EndsWith(Module1.a("", 2)) Then
                Try
                    Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If subKey Is Nothing Then
                        Return
                    End If
                    str = CStr(subKey.GetValue("", ""))
                    If str = "" Then
                        Me.a(Module1.a("", 2), keyPath, "", "", Localizator.SG.[Get](2222, Module1.a("", 2)), Module1.a("", 2))
                    Else
                        ' A one-character final segment is dropped before the check. For example,
                        ' "C:\Tools\lib.dll\2" has file name "2" of length 1, so the value checked
                        ' becomes "C:\Tools\lib.dll".
                        If System.IO.Path.GetFileName(str).Length = 1 Then
                            str = System.IO.Path.GetDirectoryName(str)
                        End If
                        ' If the value contains characters that Path rejects, the Path call throws
                        ' before this check, and the Catch below logs it without a report.
                        If StringChecks.c(str) Then
                            Me.a(Module1.a("", 2), keyPath, "", str, Localizator.SG.[Get](2223, Module1.a("", 2)), Module1.a("", 2))
                        End If
                    End If
                Catch exception1 As Exception
                    ErrorLogger.c(exception1)
                End Try
            End If
            If keyPath.ToLower.EndsWith(Module1.a("", 2)) Then
                Try
                    Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If subKey Is Nothing Then
                        Return
                    End If
                    str = CStr(subKey.GetValue("", ""))
                    ' The second block checks the raw value without trimming the final segment,
                    ' reporting with ids 2224 and 2225.
                    If str = "" Then
                        Me.a(Module1.a("", 2), keyPath, "", "", Localizator.SG.[Get](2224, Module1.a("", 2)), Module1.a("", 2))
                    ElseIf StringChecks.c(str) Then
                        Me.a(Module1.a("", 2), keyPath, "", str, Localizator.SG.[Get](2225, Module1.a("", 2)), Module1.a("", 2))
                    End If
                Catch exception2 As Exception
                    ErrorLogger.c(exception2)
                End Try
            End If
        Catch fatal As FatalException
            Throw
        Catch exception3 As Exception
            ErrorLogger.c(exception3)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the subtree in preorder with the Module1.a("", 17) separator, calling CheckPathKey on
    ''' each child and then recursing. As in ScanClassKeys, anything escaping a child call ends the
    ''' rest of that level's loop.
    ''' </summary>
    Private Sub ScanPathKeys(ByVal keyPath As String)
        Dim subKeyNames As String()
        Dim num As Integer
        Dim str As String
        Try
            Dim subKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath, False)
            If subKey Is Nothing Then
                Return
            End If
            subKeyNames = subKey.GetSubKeyNames
            num = 0
            Do While (num < subKeyNames.Length)
                str = subKeyNames(num)
                Me.CheckPathKey(keyPath & Module1.a("", 17) & str)
                Me.ScanPathKeys(keyPath & Module1.a("", 17) & str)
                Me.k()
                num += 1
            Loop
        Catch fatal As FatalException
            Throw
        Catch exception1 As Exception
            ErrorLogger.c(exception1)
        End Try
    End Sub

    ''' <summary>
    ''' The override's only work is to start the three-pass scan.
    ''' </summary>
    Protected Overrides Sub Run()
        Me.ScanAll()
    End Sub
End Class
