''' <summary>
''' Scans subkeys of one key under HKEY_CLASSES_ROOT in three depth-first passes and passes keys to
''' EnqueueEntryWithFooter when their default value is empty, names a key that cannot be opened, or
''' is accepted by ValueFilter.c. RunScan calls ScanClassesRoot. For each top-level subkey,
''' ScanClassesRoot hands the path to one recursive walker per pass: RegTypeLibRecursively,
''' CheckRegStringValueRecursively or CheckRegTypeLibRecursively. Each walker runs a suffix-driven
''' checker on every descendant key, and the checkers call KeyReferenceExists for marker-wrapped
''' values. The field af holds the current top-level subkey name during each pass. StopException is
''' rethrown at every level; other exceptions go to ErrorLogger.c and scanning continues.
''' </summary>
Public Class RegistryScanner4 : Inherits TweakBase


#Region " Запуск проверки "

    ''' <summary>
    ''' The whole scan is the single call to ScanClassesRoot, so any StopException raised below
    ''' propagates out of this method.
    ''' </summary>
    Protected Overrides Sub RunScan()

        ScanClassesRoot()

    End Sub

#End Region

#Region " Определение наличия ключа, на который ссылается значение "

    ''' <summary>
    ''' Returns True if value equals the string from Module1.a("", 5), or if any of three prefixed
    ''' lookups under HKEY_CLASSES_ROOT opens a key. It returns False if all three lookups return
    ''' Nothing, or if a non-StopException exception occurs, because found then keeps its initial
    ''' False.
    ''' </summary>
    Private Shared Function KeyReferenceExists(ByVal value As String) As Boolean

        Dim found As Boolean = False

        Try

            ' This exact match counts as an existing reference without any registry access.
            If String.Equals(value, Module1.a("", 5)) Then
                Return True
            End If

            ' The lookups are tried in order and the first non-Nothing result ends the chain, so
            ' later prefixes are only tried when earlier ones fail.
            If Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Module1.a("", 5) & value) IsNot Nothing Then
                found = True
            ElseIf Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Module1.a("", 5) & value) IsNot Nothing Then
                found = True
            ElseIf Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Module1.a("", 5) & value) IsNot Nothing Then
                found = True
            Else
                ' No lookup succeeded, so the method reports a missing reference directly instead
                ' of falling through to found.
                Return False
            End If

        Catch ex As StopException

            ' StopException is rethrown so the caller's handlers can pass it upward rather than
            ' treating it as a lookup failure.
            Throw

        Catch ex As Exception

            ErrorLogger.c(ex)

        End Try

        ' Reached after a successful lookup (True) or after a logged exception (False).
        Return found

    End Function

#End Region

#Region " Проверка разделов HKEY_CLASSES_ROOT "

    ''' <summary>
    ''' Runs three independent passes over the same root key. Each pass re-opens the key, lists its
    ''' subkey names, records the current one in af, calls q with the full path and then k, and
    ''' hands the path to one walker. An exception in one subkey is caught inside the loop, so the
    ''' remaining subkeys are still visited.
    ''' </summary>
    Private Sub ScanClassesRoot()

        q(Module1.a("", 2))
        k()

        Try

            Dim regHive As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Module1.a("", 2))

            ' Return leaves the whole method, not just this pass, so if the root key cannot be
            ' opened the second and third passes are skipped as well.
            If regHive Is Nothing Then Return

            For Each regKey As String In regHive.GetSubKeyNames()

                ' af is overwritten on every iteration, so it holds the current top-level subkey
                ' name only while that subkey's walk is running.
                af = regKey
                q(Module1.a("", 2) & af)
                k()

                Try

                    ' af is passed as obj_referer, so every entry GetRegKeyAndCheck records for a
                    ' descendant carries this top-level name, not the descendant's own name.
                    Me.RegTypeLibRecursively(af, Module1.a("", 2) & af)
                    k()

                Catch ex As StopException

                    Throw

                Catch ex As Exception

                    ErrorLogger.c(ex)

                End Try

            Next

        Catch ex As StopException

            Throw

        Catch ex As Exception

            ErrorLogger.c(ex)

        End Try

        Try

            Dim regHive2 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Module1.a("", 2))

            ' As in the first pass, a Nothing result here exits the method and skips the third
            ' pass.
            If regHive2 Is Nothing Then Return

            For Each regKey As String In regHive2.GetSubKeyNames()

                af = regKey
                q(Module1.a("", 2) & af)
                k()

                Try

                    ' The second pass passes only the path and no referer name; string-value
                    ' checks report the key path itself.
                    Me.CheckRegStringValueRecursively(Module1.a("", 2) & af)
                    k()

                Catch ex As StopException

                    Throw

                Catch ex As Exception

                    ErrorLogger.c(ex)

                End Try

            Next

        Catch ex As StopException

            Throw

        Catch ex As Exception

            ErrorLogger.c(ex)

        End Try

        Try

            Dim regHive3 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Module1.a("", 2))

            ' A Nothing result ends the method; this is the last pass, so only its own subkeys are
            ' lost.
            If regHive3 Is Nothing Then Return

            For Each regKey As String In regHive3.GetSubKeyNames()

                af = regKey
                q(Module1.a("", 2) & af)
                k()

                Try

                    ' The third pass walks with CheckRegTypeLibRecursively, which joins child
                    ' paths with Module1.a("", 19) rather than the separator used to build this
                    ' starting path.
                    Me.CheckRegTypeLibRecursively(Module1.a("", 2) & af)
                    k()

                Catch ex As StopException

                    Throw

                Catch ex As Exception

                    ErrorLogger.c(ex)

                End Try

            Next

        Catch ex As StopException

            Throw

        Catch ex As Exception

            ErrorLogger.c(ex)

        End Try

    End Sub

#End Region

#Region " Проверка определённой структуры подключей реестра "

    ''' <summary>
    ''' Applies a sequence of independent If blocks. Each block matches a different suffix on the
    ''' lowercased key, re-opens the key read-only, reads its default value and decides whether to
    ''' call EnqueueEntryWithFooter. Because the blocks are not chained with ElseIf, a key whose
    ''' name matches several suffixes runs every matching block. valueData is reused and reassigned
    ''' in each block.
    ''' </summary>
    Private Sub GetRegKeyAndCheck(ByVal obj_referer As String, ByVal key As String)

        Dim valueData As String = Nothing

        Try

            ' The key is lowercased before the suffix test, so only a suffix returned in lowercase
            ' can ever match.
            If key.ToLower.EndsWith(Module1.a("", 13)) Then

                ' This block checks the key twice: once for emptiness through
                ' CheckRegistryKeyEmpty, and then its default value. Both checks can produce an
                ' entry for the same key.
                If CheckRegistryKeyEmpty(Microsoft.Win32.Registry.ClassesRoot, key) Then

                    EnqueueEntryWithFooter(Module1.a("", 13), key, "", "", Module1.a("", 13), Module1.a("", 13))

                End If

                Try

                    Dim regHive As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(key, False)

                    ' Return here exits GetRegKeyAndCheck entirely, so if the key cannot be
                    ' opened, none of the later suffix blocks run. The same applies to each later
                    ' block's Nothing check.
                    If regHive Is Nothing Then Return

                    ' GetValue with an empty name reads the key's default value and yields "" when
                    ' it is absent. A default value of a type CStr cannot convert throws, and the
                    ' surrounding Catch logs it.
                    valueData = CStr(regHive.GetValue("", ""))

                    If valueData <> "" Then

                        ' A value that both starts and ends with the marker strings is treated as
                        ' a reference and resolved through KeyReferenceExists. Any other non-empty
                        ' value goes to ValueFilter.c instead.
                        If valueData.StartsWith(Module1.a("", 13)) AndAlso valueData.EndsWith(Module1.a("", 13)) Then

                            If Not KeyReferenceExists(valueData) Then

                                ' This block reports obj_referer prefixed with a string, not the
                                ' key path, so entries from this block identify the top-level
                                ' subkey that led here.
                                EnqueueEntryWithFooter(Module1.a("", 13), Module1.a("", 13) & obj_referer, "", valueData, Module1.a("", 13), Module1.a("", 13))

                            End If

                        ElseIf ValueFilter.c(valueData) Then

                            EnqueueEntryWithFooter(Module1.a("", 13), Module1.a("", 13) & obj_referer, "", valueData, Module1.a("", 13), Module1.a("", 13))

                        End If

                    End If

                Catch ex As StopException

                    Throw

                Catch ex As Exception

                    ErrorLogger.c(ex)

                End Try

            End If

            ' Unlike the first block, an empty default value is reported here. A non-marker value
            ' is treated as a key path and must open under HKEY_CLASSES_ROOT.
            If key.ToLower.EndsWith(Module1.a("", 13)) Then

                Try

                    Dim regHive2 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(key, False)

                    If regHive2 Is Nothing Then Return

                    valueData = CStr(regHive2.GetValue("", ""))

                    ''' Если данные ключа по умолчанию отсутствуют
                    If valueData = "" Then

                        EnqueueEntryWithFooter(Module1.a("", 13), key, "", "", Module1.a("", 13), Module1.a("", 13))

                    ElseIf valueData.StartsWith(Module1.a("", 13)) AndAlso valueData.EndsWith(Module1.a("", 13)) Then

                        If Not KeyReferenceExists(valueData) Then

                            EnqueueEntryWithFooter(Module1.a("", 13), key, "", valueData, Module1.a("", 13), Module1.a("", 13))

                        End If

                    Else

                        ''' Существует ли в реестре подключ, указанный в данных ключа по умолчанию?
                        Try

                            ' The value is used as given, with no prefix, so it is resolved
                            ' relative to the root of HKEY_CLASSES_ROOT.
                            If Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(valueData, False) Is Nothing Then

                                EnqueueEntryWithFooter(Module1.a("", 13), key, "", valueData, Module1.a("", 13), Module1.a("", 13))

                            End If

                        Catch ex As StopException

                            Throw

                        Catch ex As Exception

                            ErrorLogger.c(ex)

                        End Try

                    End If

                Catch ex As StopException

                    Throw

                Catch ex As Exception

                    ErrorLogger.c(ex)

                End Try

            End If

            ' Same three-way rule as the previous block: empty, marker-wrapped and missing, or not
            ' openable as a key path.
            If key.ToLower.EndsWith(Module1.a("", 13)) Then

                Try

                    Dim regHive3 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(key, False)

                    If regHive3 Is Nothing Then Return

                    valueData = CStr(regHive3.GetValue("", ""))

                    ''' Если данные ключа по умолчанию отсутствуют
                    If valueData = "" Then

                        EnqueueEntryWithFooter(Module1.a("", 13), key, "", "", Module1.a("", 13), Module1.a("", 13))

                    ElseIf valueData.StartsWith(Module1.a("", 13)) AndAlso valueData.EndsWith(Module1.a("", 13)) Then

                        If Not KeyReferenceExists(valueData) Then

                            EnqueueEntryWithFooter(Module1.a("", 13), key, "", valueData, Module1.a("", 13), Module1.a("", 13))

                        End If

                    Else

                        ''' Существует ли в реестре подключ, указанный в данных ключа по умолчанию?
                        Try

                            If Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(valueData, False) Is Nothing Then

                                EnqueueEntryWithFooter(Module1.a("", 13), key, "", valueData, Module1.a("", 13), Module1.a("", 13))

                            End If

                        Catch ex As StopException

                            Throw

                        Catch ex As Exception

                            ErrorLogger.c(ex)

                        End Try

                    End If

                Catch ex As StopException

                    Throw

                Catch ex As Exception

                    ErrorLogger.c(ex)

                End Try

            End If

            ' This block has no fallback branch; a non-empty value that is not marker-wrapped
            ' produces no entry.
            If key.ToLower.EndsWith(Module1.a("", 13)) Then

                Try

                    Dim regHive4 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(key, False)

                    If regHive4 Is Nothing Then Return

                    valueData = CStr(regHive4.GetValue("", ""))

                    ''' Если данные отсутствуют
                    If valueData = "" Then

                        EnqueueEntryWithFooter(Module1.a("", 13), key, "", "", Localizator.SG.Tr(Localizator.SG.Tr(Module1.a("", 13), 2209), 2209), Module1.a("", 13))

                    ElseIf valueData.StartsWith(Module1.a("", 13)) AndAlso valueData.EndsWith(Module1.a("", 13)) Then

                        If Not KeyReferenceExists(valueData) Then

                            EnqueueEntryWithFooter(Module1.a("", 13), key, "", valueData, Module1.a("", 13), Module1.a("", 13))

                        End If

                    End If

                Catch ex As StopException

                    Throw

                Catch ex As Exception

                    ErrorLogger.c(ex)

                End Try

            End If

            ' Here non-empty values are never resolved as keys; only ValueFilter.c decides, and
            ' the two outcomes pass different Localizator.SG.Tr numbers (2210 and 2211).
            If key.ToLower.EndsWith(Module1.a("", 13)) Then

                Try

                    Dim regHive5 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(key, False)

                    If regHive5 Is Nothing Then Return

                    valueData = CStr(regHive5.GetValue("", ""))

                    ''' Если данные отсутствуют
                    If valueData = "" Then

                        EnqueueEntryWithFooter(Module1.a("", 13), key, "", "", Localizator.SG.Tr(Module1.a("", 13), 2210), Module1.a("", 13))

                    ElseIf ValueFilter.c(valueData) Then

                        EnqueueEntryWithFooter(Module1.a("", 13), key, "", valueData, Localizator.SG.Tr(Module1.a("", 13), 2211), Module1.a("", 13))

                    End If

                Catch ex As StopException

                    Throw

                Catch ex As Exception

                    ErrorLogger.c(ex)

                End Try

            End If

            ' Same empty-or-ValueFilter.c rule as the previous block, with 2212 only for the empty
            ' case.
            If key.ToLower.EndsWith(Module1.a("", 13)) Then

                Try

                    Dim regHive6 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(key, False)

                    If regHive6 Is Nothing Then Return

                    valueData = CStr(regHive6.GetValue("", ""))

                    ''' Если данные отсутствуют
                    If valueData = "" Then

                        EnqueueEntryWithFooter(Module1.a("", 13), key, "", "", Localizator.SG.Tr(Module1.a("", 13), 2212), Module1.a("", 13))

                    ElseIf ValueFilter.c(valueData) Then

                        EnqueueEntryWithFooter(Module1.a("", 13), key, "", valueData, Module1.a("", 13), Module1.a("", 13))

                    End If

                Catch ex As StopException

                    Throw

                Catch ex As Exception

                    ErrorLogger.c(ex)

                End Try

            End If

            ' Same empty-or-ValueFilter.c rule, using 2213 and 2214.
            If key.ToLower.EndsWith(Module1.a("", 13)) Then

                Try

                    Dim regHive7 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(key, False)

                    If regHive7 Is Nothing Then Return

                    valueData = CStr(regHive7.GetValue("", ""))

                    ''' Если данные отсутствуют
                    If valueData = "" Then

                        EnqueueEntryWithFooter(Module1.a("", 13), key, "", "", Localizator.SG.Tr(Module1.a("", 13), 2213), Module1.a("", 13))

                    ElseIf ValueFilter.c(valueData) Then

                        EnqueueEntryWithFooter(Module1.a("", 13), key, "", valueData, Localizator.SG.Tr(Module1.a("", 13), 2214), Module1.a("", 13))

                    End If

                Catch ex As StopException

                    Throw

                Catch ex As Exception

                    ErrorLogger.c(ex)

                End Try

            End If

            ' Only empty values and unresolved marker-wrapped references are reported here, using
            ' 2215 and 2216.
            If key.ToLower.EndsWith(Module1.a("", 13)) Then

                Try

                    Dim regHive8 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(key, False)

                    If regHive8 Is Nothing Then Return

                    valueData = CStr(regHive8.GetValue("", ""))

                    ''' Если данные отсутствуют
                    If valueData = "" Then

                        EnqueueEntryWithFooter(Module1.a("", 13), key, "", "", Localizator.SG.Tr(Module1.a("", 13), 2215), Module1.a("", 13))

                    ElseIf valueData.StartsWith(Module1.a("", 13)) AndAlso valueData.EndsWith(Module1.a("", 13)) Then

                        If Not KeyReferenceExists(valueData) Then

                            EnqueueEntryWithFooter(Module1.a("", 13), key, "", valueData, Localizator.SG.Tr(Module1.a("", 13), 2216), Module1.a("", 13))

                        End If

                    End If

                Catch ex As StopException

                    Throw

                Catch ex As Exception

                    ErrorLogger.c(ex)

                End Try

            End If

            ' Combines all three tests in order: empty, then marker-wrapped with a failed
            ' KeyReferenceExists, then ValueFilter.c for anything else.
            If key.ToLower.EndsWith(Module1.a("", 13)) Then

                Try

                    Dim regHive9 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(key, False)

                    If regHive9 Is Nothing Then Return

                    valueData = CStr(regHive9.GetValue("", ""))

                    ''' Если данные отсутствуют
                    If valueData = "" Then

                        EnqueueEntryWithFooter(Module1.a("", 13), key, "", "", Localizator.SG.Tr(Module1.a("", 13), 2217), Module1.a("", 13))

                    ElseIf valueData.StartsWith(Module1.a("", 13)) AndAlso valueData.EndsWith(Module1.a("", 13)) Then

                        If Not KeyReferenceExists(valueData) Then

                            EnqueueEntryWithFooter(Module1.a("", 13), key, "", valueData, Localizator.SG.Tr(Localizator.SG.Tr(Module1.a("", 13), 2218), 2218), Module1.a("", 13))

                        End If

                    ElseIf ValueFilter.c(valueData) Then

                        EnqueueEntryWithFooter(Module1.a("", 13), key, "", valueData, Localizator.SG.Tr(Localizator.SG.Tr(Module1.a("", 13), 2218), 2218), Module1.a("", 13))

                    End If

                Catch ex As StopException

                    Throw

                Catch ex As Exception

                    ErrorLogger.c(ex)

                End Try

            End If

        Catch ex As StopException

            ' This outer handler catches anything raised outside the per-block Try blocks, such as
            ' from the suffix tests themselves.
            Throw

        Catch ex As Exception

            ErrorLogger.c(ex)

        End Try

    End Sub

#End Region

#Region " Рекурсивная проверка подключей "

    ''' <summary>
    ''' Depth-first, pre-order walk. For key X with child A, which has child B, the calls are
    ''' GetRegKeyAndCheck(X+sep+A), then recursion into X+sep+A, which checks X+sep+A+sep+B.
    ''' Recursion depth equals the nesting depth under the starting key.
    ''' </summary>
    Private Sub RegTypeLibRecursively(ByVal obj_referer As String, ByVal key As String)

        Try

            Dim regHive As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(key)

            If regHive Is Nothing Then Return

            For Each regKey As String In regHive.GetSubKeyNames()

                Try

                    ' The child path is built with the Module1.a("", 2) separator and is checked
                    ' before its own children are visited.
                    Me.GetRegKeyAndCheck(obj_referer, key & Module1.a("", 2) & regKey)

                    ' obj_referer is passed down unchanged, so all descendants report the same
                    ' top-level name.
                    Me.RegTypeLibRecursively(obj_referer, key & Module1.a("", 2) & regKey)

                    k()

                Catch ex As StopException

                    ' Rethrown so that a StopException raised deep in the recursion climbs through
                    ' every level instead of being absorbed by one child's handler.
                    Throw

                Catch ex As Exception

                    ' Only this child's work is abandoned; the loop continues with the next
                    ' sibling.
                    ErrorLogger.c(ex)

                End Try

            Next

        Catch ex As StopException

            Throw

        Catch ex As Exception

            ErrorLogger.c(ex)

        End Try

    End Sub

#End Region

#Region " Проверка типов библиотеки реестра "

    ''' <summary>
    ''' Runs two suffix-guarded checks on the key's default value using the Module1.a("", 12)
    ''' strings. Both inner handlers catch every exception, including StopException, so a
    ''' StopException raised inside them is logged there and does not propagate further.
    ''' </summary>
    Private Sub CheckRegTypeLib(ByVal key As String)

        Dim valueData As String = Nothing

        Try

            ' As in GetRegKeyAndCheck, the suffix is compared against the lowercased key.
            If key.ToLower.EndsWith(Module1.a("", 12)) Then

                Try

                    Dim regHive As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(key, False)

                    If regHive Is Nothing Then Return

                    valueData = CStr(regHive.GetValue("", ""))

                    If valueData = "" Then

                        EnqueueEntryWithFooter(Module1.a("", 12), key, "", "", Localizator.SG.Tr(Module1.a("", 12), 2209), Module1.a("", 12))

                    ElseIf valueData.StartsWith(Module1.a("", 12)) AndAlso valueData.EndsWith(Module1.a("", 12)) Then

                        Try

                            ' Unlike KeyReferenceExists, this tries a single prefixed path and
                            ' reports the value with number 2219 when that key cannot be opened.
                            If Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Module1.a("", 12) & valueData, False) Is Nothing Then

                                EnqueueEntryWithFooter(Module1.a("", 12), key, "", valueData, Localizator.SG.Tr(Module1.a("", 12), 2219), Module1.a("", 12))

                            End If

                        Catch ex As Exception

                            ErrorLogger.c(ex)

                        End Try

                    End If

                Catch ex As Exception

                    ErrorLogger.c(ex)

                End Try

            End If

            ' The second block reports empty values with 2220 and sends marker-wrapped values
            ' through KeyReferenceExists, reporting with 2221 on failure.
            If key.ToLower.EndsWith(Module1.a("", 12)) Then

                Try

                    Dim regHive2 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(key, False)

                    If regHive2 Is Nothing Then Return

                    valueData = CStr(regHive2.GetValue("", ""))

                    If valueData = "" Then

                        EnqueueEntryWithFooter(Module1.a("", 12), key, "", "", Localizator.SG.Tr(Module1.a("", 12), 2220), Module1.a("", 12))

                    ElseIf valueData.StartsWith(Module1.a("", 12)) AndAlso valueData.EndsWith(Module1.a("", 12)) Then

                        If Not KeyReferenceExists(valueData) Then

                            EnqueueEntryWithFooter(Module1.a("", 12), key, "", valueData, Localizator.SG.Tr(Module1.a("", 12), 2221), Module1.a("", 12))

                        End If

                    End If

                Catch ex As Exception

                    ErrorLogger.c(ex)

                End Try

            End If

        Catch ex As StopException

            Throw

        Catch ex As Exception

            ErrorLogger.c(ex)

        End Try

    End Sub

#End Region

#Region " Рекурсивная проверка типов библиотеки реестра "

    ''' <summary>
    ''' Same pre-order walk as the other recursive methods, but children are joined with
    ''' Module1.a("", 19). There is no per-child Try, so an exception in one child ends the loop
    ''' over its remaining siblings at this level. The inner handler catches it, and the walk then
    ''' returns to the parent.
    ''' </summary>
    Private Sub CheckRegTypeLibRecursively(ByVal key As String)

        Try

            Try

                Dim regHive As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(key, False)

                If regHive Is Nothing Then Return

                For Each regKey As String In regHive.GetSubKeyNames()

                    ' Each child is checked before its own subtree is walked.
                    Me.CheckRegTypeLib(key & Module1.a("", 19) & regKey)

                    Me.CheckRegTypeLibRecursively(key & Module1.a("", 19) & regKey)

                    k()

                Next

            Catch ex As StopException

                Throw

            Catch ex As Exception

                ErrorLogger.c(ex)

            End Try

        Catch ex As StopException

            Throw

        Catch ex As Exception

            ErrorLogger.c(ex)

        End Try

    End Sub

#End Region

#Region " Проверка на наличие данных строкового значения "

    ''' <summary>
    ''' Runs two suffix-guarded checks using the Module1.a("", 15) strings. The first block trims a
    ''' one-character final path segment before calling ValueFilter.c; the second passes the raw
    ''' value. As in CheckRegTypeLib, the inner handlers catch StopException as well.
    ''' </summary>
    Private Sub CheckRegStringValue(ByVal key As String)

        Dim valueData As String = Nothing

        Try

            If key.ToLower.EndsWith(Module1.a("", 15)) Then

                Try

                    Dim regHive As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(key, False)

                    If regHive Is Nothing Then Return

                    valueData = CStr(regHive.GetValue("", ""))

                    ''' Если данные отсутствуют
                    If valueData = "" Then

                        EnqueueEntryWithFooter(Module1.a("", 15), key, "", "", Localizator.SG.Tr(Module1.a("", 15), 2222), Module1.a("", 15))

                    Else

                        ' If the last path segment is a single character, the directory part is
                        ' used instead. For example, C:\Data\a has file name a, of length 1, and
                        ' becomes C:\Data. A path with invalid characters can throw, and the Catch
                        ' below logs it.
                        If System.IO.Path.GetFileName(valueData).Length = 1 Then

                            valueData = System.IO.Path.GetDirectoryName(valueData)

                        End If

                        ' The entry carries the possibly trimmed value, not the raw registry data.
                        If ValueFilter.c(valueData) Then

                            EnqueueEntryWithFooter(Module1.a("", 15), key, "", valueData, Localizator.SG.Tr(Module1.a("", 15), 2223), Module1.a("", 15))

                        End If

                    End If

                Catch ex As Exception

                    ErrorLogger.c(ex)

                End Try

            End If

            ' The second block reads the value afresh, so the trimming done in the first block
            ' does not carry over.
            If key.ToLower.EndsWith(Module1.a("", 15)) Then

                Try

                    Dim regHive2 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(key, False)

                    If regHive2 Is Nothing Then Return

                    valueData = CStr(regHive2.GetValue("", ""))

                    ''' Если данные отсутствуют
                    If valueData = "" Then

                        EnqueueEntryWithFooter(Module1.a("", 15), key, "", "", Localizator.SG.Tr(Module1.a("", 15), 2224), Module1.a("", 15))

                    ElseIf ValueFilter.c(valueData) Then

                        EnqueueEntryWithFooter(Module1.a("", 15), key, "", valueData, Localizator.SG.Tr(Module1.a("", 15), 2225), Module1.a("", 15))

                    End If

                Catch ex As Exception

                    ErrorLogger.c(ex)

                End Try

            End If

        Catch ex As StopException

            Throw

        Catch ex As Exception

            ErrorLogger.c(ex)

        End Try

    End Sub

#End Region

#Region " Рекурсивная проверка строковых значений "

    ''' <summary>
    ''' Pre-order walk that calls CheckRegStringValue on each child before descending, joining paths
    ''' with Module1.a("", 2). With no per-child Try, an exception from one child stops the loop at
    ''' this level and is handled by the single Catch below.
    ''' </summary>
    Private Sub CheckRegStringValueRecursively(ByVal key As String)

        Try

            Dim regHive As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(key, False)

            If regHive Is Nothing Then Return

            For Each regKey As String In regHive.GetSubKeyNames()

                ' Only descendants are checked; the starting key passed in by ScanClassesRoot is
                ' never passed to CheckRegStringValue itself.
                Me.CheckRegStringValue(key & Module1.a("", 2) & regKey)

                Me.CheckRegStringValueRecursively(key & Module1.a("", 2) & regKey)

                k()

            Next

        Catch ex As StopException

            Throw

        Catch ex As Exception

            ErrorLogger.c(ex)

        End Try

    End Sub

#End Region

End Class
