' Scans the registry's classes root for keys whose default values are passed to a(...), walking
' the subtrees of the direct subkeys of "@". Run calls ScanClassesRoot, which makes three passes
' over those subkeys: WalkShellKeys with CheckShellKey, then WalkPathKeys with CheckPathKey, then
' WalkClassReferenceKeys with CheckClassReferenceKey. Each walk goes depth first and runs its
' check on a key before descending into it. The checks read the key's default value and decide
' whether to report it, with IsClassKey testing references against existing keys. Handlers that
' catch ControlFlowException rethrow it, while other exceptions go to ErrorLogger.c and the scan
' carries on.
Imports INT
Imports Utils
Imports Microsoft.Win32
Imports System.IO

''' <summary>
''' Subclass of ScannerBase whose Run override is its only non-private member; every other member is
''' a private helper.
''' </summary>
Public Class RegistryScanner : Inherits ScannerBase

    Private Shared Function IsClassKey(ByVal name As String) As Boolean
        Try
            Dim result As Boolean = False
            Select Case (name)
                Case ("@")
                    result = True
                Case Else
                    If (Registry.ClassesRoot.OpenSubKey("@" & name) IsNot Nothing) Then
                        result = True
                    Else
                        result = False
                    End If
            End Select
            Return result
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Makes three separate passes over the direct subkeys of "@" and reopens the root for each
    ''' pass. When the root cannot be opened in the first or second pass, Exit Sub leaves the whole
    ''' method, so the later passes are skipped too; the third pass only guards with If.
    ''' </summary>
    Private Sub ScanClassesRoot()
        q(" [-11487-]")
        k()
        Try
            Dim rootKey As RegistryKey = Registry.ClassesRoot.OpenSubKey("@")
            If (rootKey Is Nothing) Then
                Exit Sub
            End If
            Dim subKeyNames As String() = rootKey.GetSubKeyNames()
            ' Each subkey gets its own try, so a failing subtree is logged and the loop moves on
            ' to the next name. WalkShellKeys gets the bare name for reporting and the prefixed
            ' path for navigation.
            For Each ae In subKeyNames
                q("@" & ae)
                k()
                Try
                    WalkShellKeys(ae, "@" & ae)
                    k()
                Catch ex As ControlFlowException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        ' The second pass runs only after the whole first pass has finished, and it walks the same
        ' subkeys for CheckPathKey.
        Try
            Dim rootKey As RegistryKey = Registry.ClassesRoot.OpenSubKey("@")
            If (rootKey Is Nothing) Then
                Exit Sub
            End If
            Dim subKeyNames As String() = rootKey.GetSubKeyNames()
            For Each ae In subKeyNames
                q("@" & ae)
                k()
                Try
                    WalkPathKeys("@" & ae)
                    k()
                Catch ex As ControlFlowException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        ' The third pass walks the same subkeys again for CheckClassReferenceKey.
        Try
            Dim rootKey As RegistryKey = Registry.ClassesRoot.OpenSubKey("@")
            If (rootKey IsNot Nothing) Then
                Dim subKeyNames As String() = rootKey.GetSubKeyNames()
                For Each ae In subKeyNames
                    q("@" & ae)
                    k()
                    Try
                        WalkClassReferenceKeys("@" & ae)
                        k()
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                Next
            End If
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs a series of independent checks on one key, each gated by a suffix test on the
    ''' lowercased key path, so a path that passes several gates can be reported more than once.
    ''' Each block reopens the key read-only and reads its default value, with "" when there is
    ''' none. If the key cannot be opened, Exit Sub leaves the method and no later block runs for
    ''' that path.
    ''' </summary>
    Private Sub CheckShellKey(ByVal name As String, ByVal keyPath As String)
        Dim value As String = Nothing
        Try
            If (keyPath.ToLower().EndsWith("@")) Then
                ' When j returns True for the key, it is reported with empty data before its value
                ' is examined.
                If (j(Registry.ClassesRoot, keyPath)) Then
                    a("@", keyPath, "", "", "@", "@")
                End If
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If (key Is Nothing) Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))
                    ' A value that starts and ends with "@" is treated as a reference and is
                    ' reported only when IsClassKey finds no matching key; any other non-empty
                    ' value is reported when ValueChecker.c returns True. Unlike the later blocks,
                    ' this one reports under "@" plus the caller's name rather than the full key
                    ' path, and it never reports an empty value.
                    If (value <> "") Then
                        If (value.StartsWith("@") AndAlso value.EndsWith("@")) Then
                            If (Not IsClassKey(value)) Then
                                a("@", "@" & name, "", value, "@", "@")
                            End If
                        ElseIf (ValueChecker.c(value)) Then
                            a("@", "@" & name, "", value, "@", "@")
                        End If
                    End If
                Catch ex As ControlFlowException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

            If (keyPath.ToLower().EndsWith("@")) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If (key Is Nothing) Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))
                    If (value <> "") Then
                        ' A value not wrapped in "@" is looked up as a subkey path of the classes
                        ' root and reported when no such key exists; for example, value "abc" is
                        ' reported unless the classes root has a subkey "abc". An empty default
                        ' value is reported with empty data.
                        If (value.StartsWith("@") AndAlso value.EndsWith("@")) Then
                            If (Not IsClassKey(value)) Then
                                a("@", keyPath, "", value, "@", "@")
                            End If
                        Else
                            ' A failure when opening the value as a key is logged here, and the
                            ' value is then not reported.
                            Try
                                If (Registry.ClassesRoot.OpenSubKey(value, False) Is Nothing) Then
                                    a("@", keyPath, "", value, "@", "@")
                                End If
                            Catch ex As ControlFlowException
                                Throw
                            Catch ex As Exception
                                ErrorLogger.c(ex)
                            End Try
                        End If
                    Else
                        a("@", keyPath, "", "", "@", "@")
                    End If
                Catch ex As ControlFlowException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

            If (keyPath.ToLower().EndsWith("@")) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If (key Is Nothing) Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))
                    If (value <> "") Then
                        ' Repeats the previous block's tests for paths that pass this block's
                        ' gate.
                        If (value.StartsWith("@") AndAlso value.EndsWith("@")) Then
                            If (Not IsClassKey(value)) Then
                                a("@", keyPath, "", value, "@", "@")
                            End If
                        Else
                            Try
                                If (Registry.ClassesRoot.OpenSubKey(value, False) Is Nothing) Then
                                    a("@", keyPath, "", value, "@", "@")
                                End If
                            Catch ex As ControlFlowException
                                Throw
                            Catch ex As Exception
                                ErrorLogger.c(ex)
                            End Try
                        End If
                    Else
                        a("@", keyPath, "", "", "@", "@")
                    End If
                Catch ex As ControlFlowException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

            If (keyPath.ToLower().EndsWith("@")) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If (key Is Nothing) Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))
                    ' Only wrapped references are tested here; other non-empty values are never
                    ' reported by this block. An empty value is reported with text from nested
                    ' Localizator.SG.Tr calls, where the outer call gets the inner call's result
                    ' as its first argument under the same id 2209.
                    If (value <> "") Then
                        If (value.StartsWith("@") AndAlso value.EndsWith("@")) Then
                            If (Not IsClassKey(value)) Then
                                a("@", keyPath, "", value, "@", "@")
                            End If
                        End If
                    Else
                        a("@", keyPath, "", "", Localizator.SG.Tr(Localizator.SG.Tr("@", 2209, New Object() {}), 2209, New Object() {}), "@")
                    End If
                Catch ex As ControlFlowException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

            If (keyPath.ToLower().EndsWith("@")) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If (key Is Nothing) Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))
                    ' Here any non-empty value goes straight to ValueChecker.c, without the
                    ' wrapped-reference test; id 2211 gives the text for a flagged value and id
                    ' 2210 the text for an empty one.
                    If (value <> "") Then
                        If (ValueChecker.c(value)) Then
                            a("@", keyPath, "", value, Localizator.SG.Tr("@", 2211, New Object() {}), "@")
                        End If
                    Else
                        a("@", keyPath, "", "", Localizator.SG.Tr("@", 2210, New Object() {}), "@")
                    End If
                Catch ex As ControlFlowException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

            If (keyPath.ToLower().EndsWith("@")) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If (key Is Nothing) Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))
                    ' Same shape as the previous block, but a flagged value carries "@" in that
                    ' position, and only the empty case uses a Tr text (id 2212).
                    If (value <> "") Then
                        If (ValueChecker.c(value)) Then
                            a("@", keyPath, "", value, "@", "@")
                        End If
                    Else
                        a("@", keyPath, "", "", Localizator.SG.Tr("@", 2212, New Object() {}), "@")
                    End If
                Catch ex As ControlFlowException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

            If (keyPath.ToLower().EndsWith("@")) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If (key Is Nothing) Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))
                    ' Same shape again, with id 2214 for a flagged value and id 2213 for an empty
                    ' value.
                    If (value <> "") Then
                        If (ValueChecker.c(value)) Then
                            a("@", keyPath, "", value, Localizator.SG.Tr("@", 2214, New Object() {}), "@")
                        End If
                    Else
                        a("@", keyPath, "", "", Localizator.SG.Tr("@", 2213, New Object() {}), "@")
                    End If
                Catch ex As ControlFlowException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

            If (keyPath.ToLower().EndsWith("@")) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If (key Is Nothing) Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))
                    If (value <> "") Then
                        ' Wrapped references that IsClassKey does not find are reported with id
                        ' 2216; other non-empty values are ignored, and an empty value uses id
                        ' 2215.
                        If (value.StartsWith("@") AndAlso value.EndsWith("@")) Then
                            If (Not IsClassKey(value)) Then
                                a("@", keyPath, "", value, Localizator.SG.Tr("@", 2216, New Object() {}), "@")
                            End If
                        End If
                    Else
                        a("@", keyPath, "", "", Localizator.SG.Tr("@", 2215, New Object() {}), "@")
                    End If
                Catch ex As ControlFlowException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

            If (keyPath.ToLower().EndsWith("@")) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If (key Is Nothing) Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))
                    If (value <> "") Then
                        ' Combines both tests: wrapped references go through IsClassKey and other
                        ' values through ValueChecker.c, and both are reported with the same
                        ' nested id 2218 text; empty values use id 2217.
                        If (value.StartsWith("@") AndAlso value.EndsWith("@")) Then
                            If (Not IsClassKey(value)) Then
                                a("@", keyPath, "", value, Localizator.SG.Tr(Localizator.SG.Tr("@", 2218, New Object() {}), 2218, New Object() {}), "@")
                            End If
                        ElseIf (ValueChecker.c(value)) Then
                            a("@", keyPath, "", value, Localizator.SG.Tr(Localizator.SG.Tr("@", 2218, New Object() {}), 2218, New Object() {}), "@")
                        End If
                    Else
                        a("@", keyPath, "", "", Localizator.SG.Tr("@", 2217, New Object() {}), "@")
                    End If
                Catch ex As ControlFlowException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ' Reached for failures outside the per-block tries, such as keyPath being Nothing when
            ' ToLower runs; they are logged, and the remaining blocks are skipped.
            ErrorLogger.c(ex)
        End Try
    End Sub

    Private Sub WalkShellKeys(ByVal name As String, ByVal keyPath As String)
        Try
            Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath)
            If (key IsNot Nothing) Then
                Dim subKeyNames As String() = key.GetSubKeyNames()
                For Each subKeyName As String In subKeyNames
                    ' The per-child try means a failure in one child's check or subtree is logged
                    ' and the loop moves on to the next sibling; k() is skipped for that child.
                    Try
                        CheckShellKey(name, keyPath & "\" & subKeyName)
                        WalkShellKeys(name, keyPath & "\" & subKeyName)
                        k()
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                Next
            End If
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs two checks on one key's default value, each under its own suffix gate; an unopenable
    ''' key ends the method before the second check.
    ''' </summary>
    Private Sub CheckClassReferenceKey(ByVal keyPath As String)
        Dim value As String = Nothing
        Try
            If (keyPath.ToLower().EndsWith("@")) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If (key Is Nothing) Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))
                    If (value <> "") Then
                        ' A wrapped value is reported when the classes root lacks a key named "@"
                        ' plus the value; for example, "@v@" is looked up as "@@v@". IsClassKey is
                        ' not used here, so the value "@" is looked up as "@@" instead of being
                        ' accepted.
                        If (value.StartsWith("@") AndAlso value.EndsWith("@")) Then
                            Try
                                If (Registry.ClassesRoot.OpenSubKey("@" & value, False) Is Nothing) Then
                                    a("@", keyPath, "", value, Localizator.SG.Tr("@", 2219, New Object() {}), "@")
                                End If
                            Catch ex As Exception
                                ErrorLogger.c(ex)
                            End Try
                        End If
                    Else
                        a("@", keyPath, "", "", Localizator.SG.Tr("@", 2209, New Object() {}), "@")
                    End If
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

            ' Uses IsClassKey instead of a direct lookup, reporting missing references with id
            ' 2221 and empty values with id 2220; values that are not wrapped are ignored.
            If (keyPath.ToLower().EndsWith("@")) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If (key Is Nothing) Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))
                    If (value <> "") Then
                        If (value.StartsWith("@") AndAlso value.EndsWith("@")) Then
                            If (Not IsClassKey(value)) Then
                                a("@", keyPath, "", value, Localizator.SG.Tr("@", 2221, New Object() {}), "@")
                            End If
                        End If
                    Else
                        a("@", keyPath, "", "", Localizator.SG.Tr("@", 2220, New Object() {}), "@")
                    End If
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same depth-first order as WalkShellKeys but without a per-child try. An exception that
    ''' escapes a child's check, its walk or k() ends this level's loop, so the remaining siblings
    ''' at this level are skipped. Exceptions other than ControlFlowException are logged below.
    ''' </summary>
    Private Sub WalkClassReferenceKeys(ByVal keyPath As String)
        Try
            Try
                Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                ' A missing key silently ends the walk of this branch.
                If (key Is Nothing) Then
                    Exit Sub
                End If
                Dim subKeyNames As String() = key.GetSubKeyNames()
                For Each subKeyName As String In subKeyNames
                    CheckClassReferenceKey(keyPath & "\" & subKeyName)
                    WalkClassReferenceKeys(keyPath & "\" & subKeyName)
                    k()
                Next
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.c(ex)
            End Try
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs two checks on one key's default value, each under its own suffix gate; an unopenable
    ''' key ends the method before the second check.
    ''' </summary>
    Private Sub CheckPathKey(ByVal keyPath As String)
        Dim value As String = Nothing
        Try
            If (keyPath.ToLower().EndsWith("@")) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If (key Is Nothing) Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))
                    If (value <> "") Then
                        ' When the last path segment of the value is a single character, the value
                        ' is cut back to its directory before checking; for example, "C:\Tools\x"
                        ' becomes "C:\Tools", while "C:\Tools\xy" is checked as it is. The
                        ' possibly shortened value is what gets reported (id 2223), and an empty
                        ' value is reported with id 2222. If a Path method throws for the value,
                        ' the catch below logs it and this block reports nothing.
                        If (Path.GetFileName(value).Length = 1) Then
                            value = Path.GetDirectoryName(value)
                        End If
                        If (ValueChecker.c(value)) Then
                            a("@", keyPath, "", value, Localizator.SG.Tr("@", 2223, New Object() {}), "@")
                        End If
                    Else
                        a("@", keyPath, "", "", Localizator.SG.Tr("@", 2222, New Object() {}), "@")
                    End If
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

            If (keyPath.ToLower().EndsWith("@")) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If (key Is Nothing) Then
                        Exit Sub
                    End If
                    ' The value is read again here, so the shortening above does not carry over;
                    ' the raw value goes to ValueChecker.c, with id 2225 for a flagged value and
                    ' id 2224 for an empty one.
                    value = CStr(key.GetValue("", ""))
                    If (value <> "") Then
                        If (ValueChecker.c(value)) Then
                            a("@", keyPath, "", value, Localizator.SG.Tr("@", 2225, New Object() {}), "@")
                        End If
                    Else
                        a("@", keyPath, "", "", Localizator.SG.Tr("@", 2224, New Object() {}), "@")
                    End If
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Walks like WalkClassReferenceKeys: check the child, walk its subtree, then call k(), with no
    ''' per-child try. An exception that escapes one child stops the remaining siblings at this
    ''' level; it is logged below unless it is a ControlFlowException, which is rethrown.
    ''' </summary>
    Private Sub WalkPathKeys(ByVal keyPath As String)
        Try
            Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
            If (key IsNot Nothing) Then
                Dim subKeyNames As String() = key.GetSubKeyNames()
                For Each subKeyName As String In subKeyNames
                    CheckPathKey(keyPath & "\" & subKeyName)
                    WalkPathKeys(keyPath & "\" & subKeyName)
                    k()
                Next
            End If
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The entry point ScannerBase overrides; the whole scan is this single ScanClassesRoot call.
    ''' </summary>
    Protected Overrides Sub Run()
        ScanClassesRoot()
    End Sub
End Class
