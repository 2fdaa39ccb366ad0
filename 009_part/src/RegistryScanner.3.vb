' Walks the classes-root and current-user registry hives and reports keys and values through the
' inherited a routine when checks on them succeed. Execute runs ScanUserAndClassesRoots, then
' ScanCurrentUserValues. The first pass sends each top-level classes-root key down one of three
' paths: a direct j check, a default-value reference check with a recursive value scan, or a
' recursive ScanClassKey walk. It then checks a current-user subtree with j, i and
' ScanUserKeyTree. The shared fields ag, ah, af, cq, cr and cs carry data between methods. Each
' step rethrows FatalException and logs any other exception through ErrorLogger.c, so one
' unreadable key does not end the scan.
Imports Microsoft.Win32

Public Class RegistryScanner
    Inherits RegistryScanBase

    ''' <summary>
    ''' Returns True only when the classes-root key named by the index-6 prefix plus keyPath opens.
    ''' A missing key gives False, and a non-fatal exception is logged and also gives False.
    ''' </summary>
    Private Shared Function ClassKeyExists(keyPath As String) As Boolean
        Try
            Dim u As RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Module1.a("", 6) & keyPath)
            If u Is Nothing Then
                Return False
            End If
            Return True
        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads every value of one classes-root key and keeps only values of kind String. cq is set
    ''' whenever such a value is nonempty, and the value is reported when StringChecks.c accepts it.
    ''' ah is left pointing at this key afterwards.
    ''' </summary>
    Private Sub ScanValues(keyPath As String)
        q(Module1.a("", 17) & keyPath)
        k()
        Try
            ah = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath)
            If ah IsNot Nothing Then
                Dim array As String() = ah.GetValueNames()
                Dim i As Integer = 0
                While i < array.Length
                    Dim text As String = array(i)
                    ' Clearing ag for each value means a value that is not a String, or whose read
                    ' throws, is skipped rather than judged by the previous value's text.
                    ag = ""
                    Try
                        If ah.GetValueKind(text) = RegistryValueKind.String Then
                            ag = CStr(ah.GetValue(text, ""))
                        End If
                    Catch ex As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                    If ag <> "" Then
                        ' cq records that at least one nonempty string was seen.
                        ' ScanUserAndClassesRoots clears it before a walk and reports the
                        ' top-level key when it is still False afterwards.
                        cq = True
                        If StringChecks.c(ag) Then
                            a(Module1.a("", 17), keyPath, text, ag, Localizator.SG.Get(2229, Module1.a("", 17)))
                        End If
                    End If
                    i += 1
                End While
            End If
        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first walk that passes every descendant of keyPath to ScanValues once, and never
    ''' keyPath itself, which the caller scans first. For example, with key X holding child Y, which
    ''' holds Z, the walk runs ScanValues on X+sep+Y and then, through the recursive call, on
    ''' X+sep+Y+sep+Z. Here sep is the index-0 string.
    ''' </summary>
    Private Sub ScanValuesTree(keyPath As String)
        Try
            Dim s As RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath)
            If Not s Is Nothing Then
                Dim aArray As String() = s.GetSubKeyNames()
                Dim i As Integer = 0
                While i < aArray.Length
                    Dim text As String = aArray(i)
                    ScanValues(keyPath & Module1.a("", 0) & text)
                    ScanValuesTree(keyPath & Module1.a("", 0) & text)
                    ' k is called once each child's whole subtree has been processed.
                    k()
                    i += 1
                End While
            End If
        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the i result for a current-user key in cs. ScanUserKeyTree reads cs to decide whether
    ''' to keep walking.
    ''' </summary>
    Private Sub CheckUserKey(keyPath As String)
        cs = i(Microsoft.Win32.Registry.CurrentUser, keyPath)
    End Sub

    ''' <summary>
    ''' Recursive walk of a current-user subtree that stops as soon as cs becomes False. cs is
    ''' checked before each child, so once any descendant clears it, the remaining siblings are
    ''' skipped at that level and at every ancestor level as each call returns. For example, with
    ''' children A, B and C, if CheckUserKey on A clears cs, then A's own loop exits, and B and C
    ''' are never visited.
    ''' </summary>
    Private Sub ScanUserKeyTree(keyPath As String)
        Try
            Dim s As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(keyPath)
            If s IsNot Nothing Then
                Dim array As String() = s.GetSubKeyNames()
                Dim index As Integer = 0
                While index < array.Length
                    Dim str As String = array(index)
                    ' Checking cs before each child, rather than after, also stops the loop inside
                    ' the child that just cleared cs.
                    If Not cs Then
                        Exit While
                    End If
                    ' Child paths are joined with the index-12 separator, and CheckUserKey runs on
                    ' the child before its own subtree is walked.
                    CheckUserKey(keyPath & Module1.a("", 12) & str)
                    ScanUserKeyTree(keyPath & Module1.a("", 12) & str)
                    k()
                    index += 1
                End While
            End If
        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the per-key checks for the classes-root walk. It reads the key's default value and
    ''' applies a series of suffix-gated checks that report under messages 2210 and 2230 to 2238. It
    ''' then checks each subkey's name or default value for references to classes-root keys that do
    ''' not open. Finally it scans the key's string values as ScanValues does, but it sets cr
    ''' instead of cq.
    ''' </summary>
    Private Sub ScanClassKey(keyPath As String)
        q(Module1.a("", 11) & keyPath)
        k()
        Try
            ' value stays empty when the key is missing or unreadable, so the empty-default
            ' reports below also fire in those cases.
            Dim value As String = ""
            Try
                Dim classKey As RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath)
                If classKey IsNot Nothing Then
                    ' GetValue with an empty name reads the key's unnamed default value, and its
                    ' "" fallback covers a key that has no default.
                    value = CStr(classKey.GetValue("", ""))
                End If
            Catch ex As Exception
                ErrorLogger.c(ex)
            End Try

            Try
                If keyPath.ToLower().EndsWith(Module1.a("", 11)) Then
                    If value = "" Then
                        a(Module1.a("", 11), keyPath, "", "", Localizator.SG.Get(2210, Module1.a("", 11)))
                    End If
                End If

                If keyPath.ToLower().EndsWith(Module1.a("", 11)) Then
                    If value = "" Then
                        a(Module1.a("", 11), keyPath, "", "", Localizator.SG.Get(2230, Module1.a("", 11)))
                    End If
                End If

                If keyPath.ToLower().EndsWith(Module1.a("", 11)) Then
                    If value = "" Then
                        a(Module1.a("", 11), keyPath, "", "", Localizator.SG.Get(2231, Module1.a("", 11)))
                    ElseIf value.StartsWith(Module1.a("", 11)) AndAlso value.EndsWith(Module1.a("", 11)) AndAlso Not ClassKeyExists(value) Then
                        a(Module1.a("", 11), keyPath, "", "", Localizator.SG.Get(2232, Module1.a("", 11)))
                    End If
                End If

                If keyPath.ToLower().EndsWith(Module1.a("", 11)) Then
                    If value = "" Then
                        a(Module1.a("", 11), keyPath, "", "", Localizator.SG.Get(2233, Module1.a("", 11)))
                    ElseIf Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(value) Is Nothing Then
                        a(Module1.a("", 11), keyPath, "", value, Localizator.SG.Get(2234, Module1.a("", 11)))
                    End If
                End If

                ' The j check on the key itself runs only when the suffix test holds. The three
                ' blocks after this one repeat the same test with different message ids.
                If keyPath.ToLower().EndsWith(Module1.a("", 11)) AndAlso j(Microsoft.Win32.Registry.ClassesRoot, keyPath) Then
                    a(Module1.a("", 11), keyPath, "", "", Localizator.SG.Get(2235, Module1.a("", 11)))
                End If

                If keyPath.ToLower().EndsWith(Module1.a("", 11)) AndAlso j(Microsoft.Win32.Registry.ClassesRoot, keyPath) Then
                    a(Module1.a("", 11), keyPath, "", "", Localizator.SG.Get(2236, Module1.a("", 11)))
                End If

                If keyPath.ToLower().EndsWith(Module1.a("", 11)) AndAlso j(Microsoft.Win32.Registry.ClassesRoot, keyPath) Then
                    a(Module1.a("", 11), keyPath, "", "", Localizator.SG.Get(2237, Module1.a("", 11)))
                End If

                If keyPath.ToLower().EndsWith(Module1.a("", 11)) AndAlso j(Microsoft.Win32.Registry.ClassesRoot, keyPath) Then
                    a(Module1.a("", 11), keyPath, "", "", Localizator.SG.Get(2238, Module1.a("", 11)))
                End If

                ' Each subkey is checked in one of two ways. A name with the given start and end
                ' text is looked up under the index-11 prefix. Any other name is opened, and its
                ' default value is checked for being empty or for pointing at a missing key.
                If keyPath.ToLower().EndsWith(Module1.a("", 11)) Then
                    Dim s As RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath)
                    If s IsNot Nothing Then
                        Dim subKeyNames As String() = s.GetSubKeyNames()
                        Dim i As Integer = 0
                        While i < subKeyNames.Length
                            Dim subKeyName As String = subKeyNames(i)
                            If subKeyName.StartsWith(Module1.a("", 11)) AndAlso subKeyName.EndsWith(Module1.a("", 11)) Then
                                If Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Module1.a("", 11) & subKeyName) Is Nothing Then
                                    a(Module1.a("", 11), keyPath & Module1.a("", 11) & subKeyName, "", "", Module1.a("", 11))
                                End If
                            Else
                                Dim subKey As RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath & Module1.a("", 11) & subKeyName)
                                If subKey IsNot Nothing Then
                                    ' value is overwritten with the subkey's default value. The
                                    ' key's own default value is not used after this point.
                                    value = CStr(subKey.GetValue("", ""))
                                    If value = "" Then
                                        a(Module1.a("", 11), keyPath & Module1.a("", 11) & subKeyName, "", "", Module1.a("", 11))
                                    ElseIf value.StartsWith(Module1.a("", 11)) AndAlso value.EndsWith(Module1.a("", 11)) AndAlso Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Module1.a("", 11) & value) Is Nothing Then
                                        a(Module1.a("", 11), keyPath & Module1.a("", 11) & subKeyName, "", value, Module1.a("", 11))
                                    End If
                                End If
                            End If
                            i += 1
                        End While
                    End If
                End If
            Catch ex As FatalException
                Throw
            Catch ex As Exception
                ErrorLogger.c(ex)
            End Try

            ' This second half runs even if the checks above failed and were logged, because they
            ' sit in their own Try block. ah is reassigned to this key for the value loop.
            ah = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath)
            If ah IsNot Nothing Then
                Dim valueNames As String() = ah.GetValueNames()
                Dim valueIndex As Integer = 0
                While valueIndex < valueNames.Length
                    Dim valueName As String = valueNames(valueIndex)
                    ag = ""
                    Try
                        If ah.GetValueKind(valueName) = RegistryValueKind.String Then
                            ag = CStr(ah.GetValue(valueName, ""))
                        End If
                    Catch ex As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                    If ag <> "" Then
                        ' cr plays the same role for ScanClassKey walks that cq plays for
                        ' ScanValues.
                        cr = True
                        If StringChecks.c(ag) Then
                            a(Module1.a("", 11), keyPath, valueName, ag, Localizator.SG.Get(2239, Module1.a("", 11)))
                        End If
                    End If
                    valueIndex += 1
                End While
            End If
        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors ScanValuesTree, but sends every descendant to ScanClassKey and joins paths with the
    ''' index-6 separator. keyPath itself is left to the caller.
    ''' </summary>
    Private Sub ScanClassKeyTree(keyPath As String)
        Try
            Dim s As RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyPath)
            If s IsNot Nothing Then
                Dim aArray As String() = s.GetSubKeyNames()
                Dim i As Integer = 0
                While i < aArray.Length
                    Dim text As String = aArray(i)
                    ScanClassKey(keyPath & Module1.a("", 6) & text)
                    ScanClassKeyTree(keyPath & Module1.a("", 6) & text)
                    k()
                    i += 1
                End While
            End If
        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The classes-root pass runs before the current-user value pass, and each pass catches its own
    ''' errors, so the second pass runs even if the first logs failures.
    ''' </summary>
    Protected Overrides Sub Execute()
        ScanUserAndClassesRoots()
        ScanCurrentUserValues()
    End Sub

    ''' <summary>
    ''' Runs in two phases. The first covers every top-level classes-root key. The second covers the
    ''' subkeys of one current-user key. af holds the name of the key being processed, and each key
    ''' gets its own Try block, so a failure on one key moves on to the next.
    ''' </summary>
    Public Sub ScanUserAndClassesRoots()
        q(Module1.a("", 8))
        k()
        Try
            Dim aArray As String() = Microsoft.Win32.Registry.ClassesRoot.GetSubKeyNames()
            Dim index As Integer = 0
            While index < aArray.Length
                af = aArray(index)
                Try
                    ' A key whose lowercased name equals any of the excluded strings is skipped
                    ' without calling q or any check.
                    If af.ToLower() <> Module1.a("", 8) AndAlso af.ToLower() <> Module1.a("", 8) AndAlso af.ToLower() <> Module1.a("", 8) AndAlso af.ToLower() <> Module1.a("", 8) AndAlso af.ToLower() <> Module1.a("", 8) AndAlso af.ToLower() <> Module1.a("", 8) AndAlso af.ToLower() <> Module1.a("", 8) AndAlso af.ToLower() <> Module1.a("", 8) Then
                        q(Module1.a("", 8) & af)
                        k()
                        ' The branches are tried in order, so a key matched by j is reported and
                        ' gets neither the reference check nor a recursive scan.
                        If j(Microsoft.Win32.Registry.ClassesRoot, af) Then
                            a(Module1.a("", 8), af, "", "", Module1.a("", 8))
                        ElseIf af.StartsWith(Module1.a("", 8)) Then
                            ah = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(af)
                            If ah IsNot Nothing Then
                                ' A key whose name has the index-8 prefix and a nonempty default
                                ' value is treated as a pointer: it is reported only when the
                                ' classes-root key named by that value does not open. With an
                                ' empty default, the whole subtree's string values are scanned
                                ' instead.
                                If ah.GetValue("", "") <> "" Then
                                    If Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(CStr(ah.GetValue("", ""))) Is Nothing Then
                                        a(Module1.a("", 8), af, "", CStr(ah.GetValue("", "")), Module1.a("", 8))
                                    End If
                                Else
                                    ' cq must be cleared before the walk, because ScanValues only
                                    ' ever sets it. Without the reset, a string found under an
                                    ' earlier key would suppress this key's report.
                                    cq = False
                                    ScanValues(af)
                                    ScanValuesTree(af)
                                    If Not cq Then
                                        a(Module1.a("", 8), af, "", "", Localizator.SG.Get(2240, Module1.a("", 8)))
                                    End If
                                End If
                            End If
                        Else
                            ' cr is reset for the same reason before the ScanClassKey walk of this
                            ' key and all its descendants.
                            cr = False
                            ScanClassKey(af)
                            ScanClassKeyTree(af)
                            If Not cr Then
                                a(Module1.a("", 8), af, "", "", Localizator.SG.Get(2241, Module1.a("", 8)))
                            End If
                        End If
                    End If
                Catch ex As FatalException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
                index += 1
            End While
        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        ' The second phase works on current-user keys whose paths are the index-8 string plus each
        ' subkey name.
        q(Module1.a("", 8))
        k()
        Try
            Dim subKey2 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Module1.a("", 8))
            If subKey2 IsNot Nothing Then
                Dim subKeyNames As String() = subKey2.GetSubKeyNames()
                Dim index As Integer = 0
                While index < subKeyNames.Length
                    af = subKeyNames(index)
                    Try
                        q(Module1.a("", 8) & af)
                        k()
                        ' A key matched by j is reported at once. Otherwise a key that passes i
                        ' has its subtree walked, and it is reported only if no descendant's i
                        ' result cleared cs.
                        If j(Microsoft.Win32.Registry.CurrentUser, Module1.a("", 8) & af) Then
                            a(Module1.a("", 8), Module1.a("", 8) & af, "", "", Module1.a("", 8))
                        ElseIf i(Microsoft.Win32.Registry.CurrentUser, Module1.a("", 8) & af) Then
                            ScanUserKeyTree(Module1.a("", 8) & af)
                            If cs Then
                                a(Module1.a("", 8), Module1.a("", 8) & af, "", "", Module1.a("", 8))
                            End If
                            ' Setting cs back to True here lets the next key's walk proceed. The
                            ' first walk uses cs as it stands on entry.
                            cs = True
                        End If
                    Catch ex As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                    index += 1
                End While
            End If
        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' For each subkey of a current-user key, opens one child key path twice and applies a separate
    ''' check each time. The first check treats value data, under a prefix, as classes-root key
    ''' names. The second treats the value names themselves as classes-root key names. A subkey for
    ''' which neither child opened and passed the i gate is reported itself.
    ''' </summary>
    Public Sub ScanCurrentUserValues()
        q(Module1.a("", 19))
        k()
        Try
            ah = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Module1.a("", 19))
            If ah IsNot Nothing Then
                Dim subKeyNames As String() = ah.GetSubKeyNames()
                Dim index As Integer = 0
                While index < subKeyNames.Length
                    ' hasValues and hasNames are reset for each subkey. They record whether each
                    ' pass actually got to examine the child key.
                    Dim hasValues As Boolean = False
                    Dim hasNames As Boolean = False
                    af = subKeyNames(index)
                    q(Module1.a("", 19) & af)
                    k()

                    Dim valuesKey As RegistryKey = Nothing
                    Try
                        valuesKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Module1.a("", 19) & af & Module1.a("", 19))
                        ' The pass is skipped when the key does not open or when i returns True
                        ' for it, and hasValues then stays False.
                        If valuesKey IsNot Nothing AndAlso Not i(Microsoft.Win32.Registry.CurrentUser, Module1.a("", 19) & af & Module1.a("", 19)) Then
                            hasValues = True
                            Dim valueNames As String() = valuesKey.GetValueNames()
                            Dim valueIndex As Integer = 0
                            While valueIndex < valueNames.Length
                                Dim valueName As String = valueNames(valueIndex)
                                Try
                                    ' One value name, compared in lowercase, is excluded from this
                                    ' pass.
                                    If valueName.ToLower() <> Module1.a("", 19) Then
                                        Dim data As String = CStr(valuesKey.GetValue(valueName, ""))
                                        ' Empty data is reported as it is. Nonempty data is looked
                                        ' up as the index-19 prefix plus the data, and it is
                                        ' reported only when that key does not open.
                                        If data = "" Then
                                            a(Module1.a("", 19), Module1.a("", 19) & af & Module1.a("", 19), valueName, "", Module1.a("", 19))
                                        ElseIf Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Module1.a("", 19) & data) Is Nothing Then
                                            a(Module1.a("", 19), Module1.a("", 19) & af & Module1.a("", 19), valueName, data, Module1.a("", 19))
                                        End If
                                    End If
                                Catch ex As FatalException
                                    Throw
                                Catch ex As Exception
                                    ErrorLogger.c(ex)
                                End Try
                                valueIndex += 1
                            End While
                        End If
                    Catch ex As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try

                    Try
                        ' The child key is reopened so that this pass is independent of whether
                        ' the first pass threw partway through.
                        valuesKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Module1.a("", 19) & af & Module1.a("", 19))
                        If valuesKey IsNot Nothing AndAlso Not i(Microsoft.Win32.Registry.CurrentUser, Module1.a("", 19) & af & Module1.a("", 19)) Then
                            hasNames = True
                            Dim valueNames As String() = valuesKey.GetValueNames()
                            Dim valueIndex As Integer = 0
                            While valueIndex < valueNames.Length
                                Dim valueName As String = valueNames(valueIndex)
                                Try
                                    ' Each value name is used directly as a classes-root key path,
                                    ' and it is reported when that key does not open.
                                    If Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(valueName) Is Nothing Then
                                        a(Module1.a("", 19), Module1.a("", 19) & af & Module1.a("", 19), valueName, "", Module1.a("", 19))
                                    End If
                                Catch ex As FatalException
                                    Throw
                                Catch ex As Exception
                                    ErrorLogger.c(ex)
                                End Try
                                valueIndex += 1
                            End While
                        End If
                    Catch ex As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try

                    ' Reports the subkey only when neither pass ran. A subkey whose child key was
                    ' examined but had no problems is not reported.
                    If Not hasValues AndAlso Not hasNames Then
                        a(Module1.a("", 19), Module1.a("", 19) & af, "", "", Module1.a("", 19))
                    End If
                    index += 1
                End While
            End If
        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    Public Sub New()
    End Sub
End Class
