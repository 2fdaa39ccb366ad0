' Walks registry subtrees under HKEY_CLASSES_ROOT, reads each key's default value and passes
' entries that fail a check to SendReport from ErrorReporterBase. Run calls ScanAll. ScanAll opens
' the key named by Module1.a("", 5) three times in a row, and each pass feeds that key's subkeys
' to a different recursive walker: ScanClassTree, ScanPathTree or ScanReferenceTree. Each walker
' calls its matching Check method on a child key before descending into it. The Check methods pick
' a rule by the key path's suffix and test the value against the registry, against ClassKeyExists
' or against KeyNameValidator.c. StopScanException is rethrown by the handlers that name it, while
' other exceptions go to ErrorLog.c and the walk moves on.
Imports System.IO
Imports Microsoft.Win32
Imports Localizator

Public Class RegistryScanner3
    Inherits ErrorReporterBase

    ''' <summary>
    ''' Returns True when className equals the Module1.a("", 11) string itself, or when any of the
    ''' three lookups finds a subkey under HKEY_CLASSES_ROOT at that string followed by className.
    ''' Any exception other than StopScanException goes to ErrorLog.c and the result falls through
    ''' to False, so a key that cannot be read counts as missing.
    ''' </summary>
    Private Shared Function ClassKeyExists(ByVal className As String) As Boolean
        Try
            ' String.Equals here is ordinal and case-sensitive, so only an exact match returns
            ' without a registry lookup.
            If String.Equals(className, Module1.a("", 11)) Then
                Return True
            End If
            ' OpenSubKey returns Nothing for a missing key rather than throwing, which is why
            ' existence is tested by comparing with Nothing.
            If Registry.ClassesRoot.OpenSubKey(Module1.a("", 11) & className) IsNot Nothing Then
                Return True
            End If
            If Registry.ClassesRoot.OpenSubKey(Module1.a("", 11) & className) IsNot Nothing Then
                Return True
            End If
            If Registry.ClassesRoot.OpenSubKey(Module1.a("", 11) & className) IsNot Nothing Then
                Return True
            End If
            Return False
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Runs three passes in a fixed order. For each subkey, a pass stores the name in af and calls
    ''' q and k before handing that subkey to its walker.
    ''' </summary>
    Private Sub ScanAll()
        Dim subKeyNames() As String, index As Integer

        q(Module1.a("", 5))
        k()

        Try
            Dim classesKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(Module1.a("", 5))
            ' A missing root key makes Exit Sub leave ScanAll entirely, so the later passes do not
            ' run either.
            If classesKey Is Nothing Then
                Exit Sub
            End If
            subKeyNames = classesKey.GetSubKeyNames()
            ' Each subkey gets its own Try. A failure in one subtree goes to ErrorLog.c and the
            ' loop continues with the next name; StopScanException leaves the loop instead.
            For index = 0 To subKeyNames.Length - 1
                af = subKeyNames(index)

                q(Module1.a("", 5) & af)
                k()

                Try
                    ' ScanClassTree receives the bare subkey name as className as well as the full
                    ' path. CheckClassEntry later uses className to build the path it reports.
                    ScanClassTree(af, Module1.a("", 5) & af)
                    k()
                Catch ex1 As StopScanException
                    Throw
                Catch ex1 As Exception
                    ErrorLog.c(ex1)
                End Try
            Next
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try

        Try
            ' Reopened for this pass instead of reusing the first pass's key. If it is missing,
            ' ScanAll ends before the third pass.
            Dim pathsKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(Module1.a("", 5))
            If pathsKey Is Nothing Then
                Exit Sub
            End If
            subKeyNames = pathsKey.GetSubKeyNames()
            For index = 0 To subKeyNames.Length - 1
                af = subKeyNames(index)

                q(Module1.a("", 5) & af)
                k()

                Try
                    ' Unlike the class pass, only the full path is passed, so the path checks have
                    ' no className to work with.
                    ScanPathTree(Module1.a("", 5) & af)
                    k()
                Catch ex2 As StopScanException
                    Throw
                Catch ex2 As Exception
                    ErrorLog.c(ex2)
                End Try
            Next
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try

        Try
            ' The third pass repeats the same open and enumerate pattern, this time feeding
            ' ScanReferenceTree.
            Dim referencesKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(Module1.a("", 5))
            If referencesKey Is Nothing Then
                Exit Sub
            End If
            subKeyNames = referencesKey.GetSubKeyNames()
            For index = 0 To subKeyNames.Length - 1
                af = subKeyNames(index)

                q(Module1.a("", 5) & af)
                k()

                Try
                    ScanReferenceTree(Module1.a("", 5) & af)
                    k()
                Catch ex3 As StopScanException
                    Throw
                Catch ex3 As Exception
                    ErrorLog.c(ex3)
                End Try
            Next
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Applies a series of independent suffix rules to one key in a class tree. Each block matches
    ''' the lowercased keyPath against a suffix, reads the default value and reports it when it is
    ''' empty, when it names a class for which ClassKeyExists is False, when it names a missing
    ''' HKEY_CLASSES_ROOT key, or when KeyNameValidator.c returns True, depending on the block.
    ''' Several blocks can match one path, and each of them can report.
    ''' </summary>
    Private Sub CheckClassEntry(ByVal className As String, ByVal keyPath As String)
        Dim value As String
        Try
            ' Only keyPath is lowercased, so a suffix with upper-case letters could never match.
            If keyPath.ToLower().EndsWith(Module1.a("", 12)) Then
                ' The empty-key report is independent of the value checks that follow. Both run
                ' for the same key.
                If IsRegistryKeyEmpty(Registry.ClassesRoot, keyPath) Then
                    SendReport(Module1.a("", 12), keyPath, "", "", Module1.a("", 12), Module1.a("", 12))
                End If
                Try
                    ' Opened read-only (False). A missing key makes Exit Sub skip every later
                    ' block, not just this one.
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    ' GetValue("", "") reads the unnamed default value and yields an empty string
                    ' when it is absent. A value that CStr cannot convert raises an exception,
                    ' which the Catch below passes to ErrorLog.c.
                    value = CStr(key.GetValue("", ""))

                    If value <> "" Then
                        ' A value that starts and ends with the delimiter strings is treated as a
                        ' class reference and checked with ClassKeyExists. Any other non-empty
                        ' value goes to KeyNameValidator.c.
                        If value.StartsWith(Module1.a("", 12)) AndAlso value.EndsWith(Module1.a("", 12)) Then
                            If Not ClassKeyExists(value) Then
                                ' The reported path is the Module1.a("", 12) string plus className
                                ' rather than keyPath, so the report names the class instead of
                                ' the exact subkey.
                                SendReport(Module1.a("", 12), Module1.a("", 12) & className, "", value, Module1.a("", 12), Module1.a("", 12))
                            End If
                        ElseIf KeyNameValidator.c(value) Then
                            SendReport(Module1.a("", 12), Module1.a("", 12) & className, "", value, Module1.a("", 12), Module1.a("", 12))
                        End If
                    End If
                Catch ex As StopScanException
                    Throw
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try
            End If

            If keyPath.ToLower().EndsWith(Module1.a("", 12)) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))

                    ' In this rule an empty default value is reported by itself, with no further
                    ' lookup.
                    If value = "" Then
                        SendReport(Module1.a("", 12), keyPath, "", "", Module1.a("", 12), Module1.a("", 12))
                    ElseIf value.StartsWith(Module1.a("", 12)) AndAlso value.EndsWith(Module1.a("", 12)) Then
                        If Not ClassKeyExists(value) Then
                            SendReport(Module1.a("", 12), keyPath, "", value, Module1.a("", 12), Module1.a("", 12))
                        End If
                    Else
                        Try
                            ' A value without the delimiters is used directly as a key path under
                            ' HKEY_CLASSES_ROOT. It is reported when OpenSubKey finds nothing
                            ' there.
                            If Registry.ClassesRoot.OpenSubKey(value, False) Is Nothing Then
                                SendReport(Module1.a("", 12), keyPath, "", value, Module1.a("", 12), Module1.a("", 12))
                            End If
                        Catch ex1 As StopScanException
                            Throw
                        Catch ex1 As Exception
                            ErrorLog.c(ex1)
                        End Try
                    End If
                Catch ex As StopScanException
                    Throw
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try
            End If

            If keyPath.ToLower().EndsWith(Module1.a("", 12)) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))

                    If value = "" Then
                        SendReport(Module1.a("", 12), keyPath, "", "", Module1.a("", 12), Module1.a("", 12))
                    ElseIf value.StartsWith(Module1.a("", 12)) AndAlso value.EndsWith(Module1.a("", 12)) Then
                        If Not ClassKeyExists(value) Then
                            SendReport(Module1.a("", 12), keyPath, "", value, Module1.a("", 12), Module1.a("", 12))
                        End If
                    Else
                        Try
                            If Registry.ClassesRoot.OpenSubKey(value, False) Is Nothing Then
                                SendReport(Module1.a("", 12), keyPath, "", value, Module1.a("", 12), Module1.a("", 12))
                            End If
                        Catch ex1 As StopScanException
                            Throw
                        Catch ex1 As Exception
                            ErrorLog.c(ex1)
                        End Try
                    End If
                Catch ex As StopScanException
                    Throw
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try
            End If

            If keyPath.ToLower().EndsWith(Module1.a("", 12)) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))

                    If value = "" Then
                        ' SG.Tr is applied twice with the same 2209 argument; the outer call
                        ' receives the result of the inner one.
                        SendReport(Module1.a("", 12), keyPath, "", "", SG.Tr(SG.Tr(Module1.a("", 12), 2209), 2209), Module1.a("", 12))
                    ElseIf value.StartsWith(Module1.a("", 12)) AndAlso value.EndsWith(Module1.a("", 12)) Then
                        If Not ClassKeyExists(value) Then
                            SendReport(Module1.a("", 12), keyPath, "", value, Module1.a("", 12), Module1.a("", 12))
                        End If
                    End If
                Catch ex As StopScanException
                    Throw
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try
            End If

            If keyPath.ToLower().EndsWith(Module1.a("", 12)) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))

                    ' This rule reports empty values and values for which KeyNameValidator.c
                    ' returns True. The two cases use different SG.Tr numbers, 2210 and 2211.
                    If value = "" Then
                        SendReport(Module1.a("", 12), keyPath, "", "", SG.Tr(Module1.a("", 12), 2210), Module1.a("", 12))
                    ElseIf KeyNameValidator.c(value) Then
                        SendReport(Module1.a("", 12), keyPath, "", value, SG.Tr(Module1.a("", 12), 2211), Module1.a("", 12))
                    End If
                Catch ex As StopScanException
                    Throw
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try
            End If

            If keyPath.ToLower().EndsWith(Module1.a("", 12)) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))

                    ' Same shape as the previous rule, but only the empty case passes its text
                    ' through SG.Tr (2212).
                    If value = "" Then
                        SendReport(Module1.a("", 12), keyPath, "", "", SG.Tr(Module1.a("", 12), 2212), Module1.a("", 12))
                    ElseIf KeyNameValidator.c(value) Then
                        SendReport(Module1.a("", 12), keyPath, "", value, Module1.a("", 12), Module1.a("", 12))
                    End If
                Catch ex As StopScanException
                    Throw
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try
            End If

            If keyPath.ToLower().EndsWith(Module1.a("", 12)) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))

                    If value = "" Then
                        SendReport(Module1.a("", 12), keyPath, "", "", SG.Tr(Module1.a("", 12), 2213), Module1.a("", 12))
                    ElseIf KeyNameValidator.c(value) Then
                        SendReport(Module1.a("", 12), keyPath, "", value, SG.Tr(Module1.a("", 12), 2214), Module1.a("", 12))
                    End If
                Catch ex As StopScanException
                    Throw
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try
            End If

            If keyPath.ToLower().EndsWith(Module1.a("", 12)) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))

                    ' Only delimited values are checked here; any other non-empty value passes
                    ' without a report.
                    If value = "" Then
                        SendReport(Module1.a("", 12), keyPath, "", "", SG.Tr(Module1.a("", 12), 2215), Module1.a("", 12))
                    ElseIf value.StartsWith(Module1.a("", 12)) AndAlso value.EndsWith(Module1.a("", 12)) Then
                        If Not ClassKeyExists(value) Then
                            SendReport(Module1.a("", 12), keyPath, "", value, SG.Tr(Module1.a("", 12), 2216), Module1.a("", 12))
                        End If
                    End If
                Catch ex As StopScanException
                    Throw
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try
            End If

            If keyPath.ToLower().EndsWith(Module1.a("", 12)) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))

                    ' This last rule combines both tests. Delimited values go through
                    ' ClassKeyExists and the rest through KeyNameValidator.c, and both failures
                    ' use the same 2218 text.
                    If value = "" Then
                        SendReport(Module1.a("", 12), keyPath, "", "", SG.Tr(Module1.a("", 12), 2217), Module1.a("", 12))
                    ElseIf value.StartsWith(Module1.a("", 12)) AndAlso value.EndsWith(Module1.a("", 12)) Then
                        If Not ClassKeyExists(value) Then
                            SendReport(Module1.a("", 12), keyPath, "", value, SG.Tr(SG.Tr(Module1.a("", 12), 2218), 2218), Module1.a("", 12))
                        End If
                    ElseIf KeyNameValidator.c(value) Then
                        SendReport(Module1.a("", 12), keyPath, "", value, SG.Tr(SG.Tr(Module1.a("", 12), 2218), 2218), Module1.a("", 12))
                    End If
                Catch ex As StopScanException
                    Throw
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try
            End If
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first walk. For each child, CheckClassEntry runs on the child path and then the walk
    ''' recurses into it, so every key is checked before its descendants and a whole subtree
    ''' finishes before the next sibling starts. A child path is the parent path, the Module1.a("",
    ''' 8) separator and the child name.
    ''' </summary>
    Private Sub ScanClassTree(ByVal className As String, ByVal keyPath As String)
        Dim subKeyNames() As String, index As Integer
        Dim subKeyName As String

        Try
            ' Opened with default read-only access. A missing key just ends this level, and the
            ' caller continues with its next child.
            Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath)
            If key IsNot Nothing Then
                subKeyNames = key.GetSubKeyNames()

                For index = 0 To subKeyNames.Length - 1
                    subKeyName = subKeyNames(index)
                    ' The per-child Try means a failure in one child's check or subtree skips only
                    ' that child.
                    Try
                        CheckClassEntry(className, keyPath & Module1.a("", 8) & subKeyName)
                        ScanClassTree(className, keyPath & Module1.a("", 8) & subKeyName)
                        ' k is called once per finished child, after that child's whole subtree
                        ' has been walked.
                        k()
                    Catch ex1 As StopScanException
                        Throw
                    Catch ex1 As Exception
                        ErrorLog.c(ex1)
                    End Try
                Next
            End If
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Applies two suffix rules built from Module1.a("", 17). The first reports an empty default
    ''' value, or a delimited value whose prefixed key is missing from HKEY_CLASSES_ROOT. The second
    ''' reports an empty value, or a delimited value for which ClassKeyExists is False.
    ''' </summary>
    Private Sub CheckReferenceEntry(ByVal keyPath As String)
        Dim value As String
        Try
            If keyPath.ToLower().EndsWith(Module1.a("", 17)) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))

                    If value = "" Then
                        SendReport(Module1.a("", 17), keyPath, "", "", SG.Tr(Module1.a("", 17), 2209), Module1.a("", 17))
                    ElseIf value.StartsWith(Module1.a("", 17)) AndAlso value.EndsWith(Module1.a("", 17)) Then
                        Try
                            ' The value is prefixed before the lookup, unlike the non-delimited
                            ' branch of CheckClassEntry, which looks up the raw value.
                            If Registry.ClassesRoot.OpenSubKey(Module1.a("", 17) & value, False) Is Nothing Then
                                SendReport(Module1.a("", 17), keyPath, "", value, SG.Tr(Module1.a("", 17), 2219), Module1.a("", 17))
                            End If
                        Catch ex1 As Exception
                            ErrorLog.c(ex1)
                        End Try
                    End If
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try
            End If

            If keyPath.ToLower().EndsWith(Module1.a("", 17)) Then
                Try
                    ' A missing key here also leaves the method through Exit Sub.
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))

                    If value = "" Then
                        SendReport(Module1.a("", 17), keyPath, "", "", SG.Tr(Module1.a("", 17), 2220), Module1.a("", 17))
                    ElseIf value.StartsWith(Module1.a("", 17)) AndAlso value.EndsWith(Module1.a("", 17)) Then
                        If Not ClassKeyExists(value) Then
                            SendReport(Module1.a("", 17), keyPath, "", value, SG.Tr(Module1.a("", 17), 2221), Module1.a("", 17))
                        End If
                    End If
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try
            End If
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same depth-first order as ScanClassTree, but joining paths with the Module1.a("", 19)
    ''' separator and with no Try around each child. An ordinary exception that reaches this loop,
    ''' for example from k, therefore ends it for the remaining siblings and goes to ErrorLog.c.
    ''' </summary>
    Private Sub ScanReferenceTree(ByVal keyPath As String)
        Dim subKeyNames() As String, index As Integer
        Dim subKeyName As String

        Try
            ' The nested handlers behave the same way. The outer one only sees exceptions thrown
            ' by the inner handlers themselves.
            Try
                Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                If key Is Nothing Then
                    ' Return leaves only this level of the recursion; the caller goes on with its
                    ' next sibling.
                    Return
                End If
                subKeyNames = key.GetSubKeyNames()

                For index = 0 To subKeyNames.Length - 1
                    subKeyName = subKeyNames(index)
                    CheckReferenceEntry(keyPath & Module1.a("", 19) & subKeyName)
                    ScanReferenceTree(keyPath & Module1.a("", 19) & subKeyName)
                    k()
                Next
            Catch ex1 As StopScanException
                Throw
            Catch ex1 As Exception
                ErrorLog.c(ex1)
            End Try
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Applies two suffix rules built from Module1.a("", 11). Each reports an empty default value,
    ''' or a value that KeyNameValidator.c accepts. The first rule trims a one-character final
    ''' segment before validating.
    ''' </summary>
    Private Sub CheckPathEntry(ByVal keyPath As String)
        Dim value As String
        Try
            If keyPath.ToLower().EndsWith(Module1.a("", 11)) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))

                    If value <> "" Then
                        ' A one-character last segment is dropped before validation. For
                        ' C:\Tools\x, Path.GetFileName gives x, whose length is 1, so C:\Tools is
                        ' validated instead.
                        If Path.GetFileName(value).Length = 1 Then
                            value = Path.GetDirectoryName(value)
                        End If
                        If KeyNameValidator.c(value) Then
                            ' The report carries the trimmed value, not the raw default value.
                            SendReport(Module1.a("", 11), keyPath, "", value, SG.Tr(Module1.a("", 11), 2223), Module1.a("", 11))
                        End If
                    Else
                        ' An empty default value is reported with the 2222 text and skips
                        ' validation.
                        SendReport(Module1.a("", 11), keyPath, "", "", SG.Tr(Module1.a("", 11), 2222), Module1.a("", 11))
                    End If
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try
            End If

            If keyPath.ToLower().EndsWith(Module1.a("", 11)) Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    value = CStr(key.GetValue("", ""))

                    ' The second rule validates the raw value without trimming it.
                    If value = "" Then
                        SendReport(Module1.a("", 11), keyPath, "", "", SG.Tr(Module1.a("", 11), 2224), Module1.a("", 11))
                    ElseIf KeyNameValidator.c(value) Then
                        SendReport(Module1.a("", 11), keyPath, "", value, SG.Tr(Module1.a("", 11), 2225), Module1.a("", 11))
                    End If
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try
            End If
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first like ScanClassTree: it joins paths with Module1.a("", 9) and runs CheckPathEntry
    ''' on each child before recursing. With no Try around each child, an ordinary exception
    ''' reaching the loop ends it for the remaining siblings.
    ''' </summary>
    Private Sub ScanPathTree(ByVal keyPath As String)
        Dim subKeyNames() As String, index As Integer
        Dim subKeyName As String

        Try
            Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
            If key IsNot Nothing Then
                subKeyNames = key.GetSubKeyNames()

                For index = 0 To subKeyNames.Length - 1
                    subKeyName = subKeyNames(index)
                    CheckPathEntry(keyPath & Module1.a("", 9) & subKeyName)
                    ScanPathTree(keyPath & Module1.a("", 9) & subKeyName)
                    k()
                Next
            End If
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Override of the ErrorReporterBase entry point. The whole scan runs synchronously in ScanAll,
    ''' and a StopScanException rethrown by ScanAll is not caught here.
    ''' </summary>
    Protected Overrides Sub Run()
        ScanAll()
    End Sub
End Class
