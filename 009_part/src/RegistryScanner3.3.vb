' Scans HKEY_CLASSES_ROOT and HKEY_CURRENT_USER for keys and values that are empty, point to keys
' that cannot be opened, or hold string data that ValueFilter.IsSuspicious flags, and queues each
' finding through EnqueueEntry. RunScan calls ScanCurrentUserRoot, which sorts each top-level HKCR
' key into a shell walk (ProcessValues with ProcessShell) or an extension walk (ProcessExtensions
' with ProcessExtensionsTree) and then walks HKCU subkeys through ScanCurrentUserTree, and then
' ScanCurrentUserEntries. The walks share the instance fields _RootRegKey and CurrentValue and the
' flags ShellValueFound, ExtensionValueFound and SubKeyExists, which callers reset before a walk
' and read after it. Most handlers rethrow StopException and log any other exception, so one
' failing key does not end the scan.
Imports Microsoft.Win32

''' <summary>
''' Because the recursive walks write to shared fields instead of locals or return values, two scans
''' running at once on one instance would overwrite each other's _RootRegKey, CurrentValue and
''' flags.
''' </summary>
Public Class RegistryScanner3 : Inherits TweakBase

    ''' <summary>
    ''' проверяет HKCR на наличие соответствующих ключей к раширениям файлов
    ''' </summary>
    Private Shared Function CheckHKCRExtensionKey(ByVal extension As String) As Boolean
        Try
            ' Returns True only when the HKCR key named SEC_BROWSERHELPER followed by extension
            ' opens; the key is only tested for existence and is never read.
            If Registry.ClassesRoot.OpenSubKey(SEC_BROWSERHELPER & extension) Is Nothing Then Return False Else Return True
        Catch ex As StopException : Throw
        Catch ex As Exception : ErrorLogger.Show(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the string values of one HKCR key, marks ShellValueFound when any of them is
    ''' non-empty, and queues the ones the filter flags.
    ''' </summary>
    Private Sub ProcessValues(ByVal rootKey As String)

        AddWork(Module1.SEC_BROWSERHELPER & rootKey)

        ScanStealed()

        Try
            ' Overwrites the shared _RootRegKey, so after this call it refers to this key and no
            ' longer to the caller's.
            _RootRegKey = Registry.ClassesRoot.OpenSubKey(rootKey)
            If _RootRegKey Is Nothing Then Exit Try
            For Each itm As String In _RootRegKey.GetValueNames
                CurrentValue = ""
                Try
                    ' Only REG_SZ values are read; expandable strings, multi-strings, numbers and
                    ' binary data leave CurrentValue empty, and the loop skips them.
                    If _RootRegKey.GetValueKind(itm) = RegistryValueKind.String Then
                        CurrentValue = _RootRegKey.GetValue(itm, "")
                    End If
                Catch ex As StopException : Throw
                Catch ex As Exception : ErrorLogger.Show(ex)
                End Try

                ' An empty string counts as no value, so it neither sets ShellValueFound nor
                ' reaches the filter.
                If CurrentValue = "" Then Continue For
                ' Stays True once any key in the walked tree has a non-empty string value;
                ' ScanCurrentUserRoot clears it before the walk and queues message 2240 when it is
                ' still False afterwards.
                ShellValueFound = True

                If ValueFilter.IsSuspicious(CurrentValue) Then
                    EnqueueEntry(Module1.SEC_BROWSERHELPER, rootKey, itm, CurrentValue, Localizator.SG.Tr(SEC_BROWSERHELPER, 2229))
                End If
            Next

        Catch ex As StopException : Throw
        Catch ex As Exception : ErrorLogger.Show(ex)
        End Try
    End Sub

    ''' <summary>
    ''' рекурсивно проходится по реестру и находит измененные открыватели файлов
    ''' </summary>
    Private Sub ProcessShell(ByVal rootKey As String)
        ' Depth-first walk in which every subkey has its own values processed before its children
        ' are visited, so keys are handled in pre-order. The recursion ends only at keys without
        ' subkeys.
        Dim key As RegistryKey

        Try
            key = Registry.ClassesRoot.OpenSubKey(rootKey)
            ' A key that cannot be opened ends this level quietly and leaves ShellValueFound as it
            ' was.
            If key Is Nothing Then Exit Try
            For Each s In key.GetSubKeyNames()
                ProcessValues(rootKey & Module1.SEC_BROWSERHELPER & s)
                ProcessShell(rootKey & Module1.SEC_BROWSERHELPER & s)
                ScanStealed()
            Next
        Catch ex As StopException : Throw
        Catch ex As Exception : ErrorLogger.Show(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces SubKeyExists with the result for this key alone, so the flag always reflects the
    ''' most recently checked key.
    ''' </summary>
    Private Sub CheckCurrentUserKey(ByVal rootKey As String)
        SubKeyExists = CheckRegistryKeyExists(Registry.CurrentUser, rootKey)
    End Sub

    ''' <summary>
    ''' Walks HKCU depth-first, checking every visited subkey with CheckCurrentUserKey until the
    ''' SubKeyExists flag turns False.
    ''' </summary>
    Private Sub ScanCurrentUserTree(ByVal rootKey As String)
        Dim key As RegistryKey

        Try
            key = Registry.CurrentUser.OpenSubKey(rootKey)
            If key Is Nothing Then Exit Try
            For Each s In key.GetSubKeyNames()
                ' The flag is tested before each sibling, so once any visited key sets it False,
                ' the remaining siblings at this level are skipped and, after each return, the
                ' rest of every ancestor level is skipped as well.
                If Not SubKeyExists Then Exit For
                CheckCurrentUserKey(rootKey & Module1.SEC_BROWSERHELPER & s)
                ScanCurrentUserTree(rootKey & Module1.SEC_BROWSERHELPER & s)
                ScanStealed()
            Next
        Catch ex As StopException : Throw
        Catch ex As Exception : ErrorLogger.Show(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs a set of checks on the default value and subkeys of one HKCR key, then scans its string
    ''' values the way ProcessValues does but sets ExtensionValueFound instead.
    ''' </summary>
    Private Sub ProcessExtensions(ByVal rootKey As String)

        Dim str As String
        Dim rk, classKey, subk As RegistryKey

        AddWork(SEC_BROWSERHELPER & rootKey)

        ScanStealed()

        Try
            ' Cleared first so that a key that cannot be opened behaves as a key with an empty
            ' default value.
            str = ""

            ' Errors here are logged without rethrowing anything, and str stays empty, so the
            ' checks below treat the key as having no default value.
            Try
                rk = Registry.ClassesRoot.OpenSubKey(rootKey)
                If rk IsNot Nothing Then str = rk.GetValue("", "")
            Catch ex As Exception : ErrorLogger.Show(ex)
            End Try

            Try
                ' Every check below requires the lower-cased rootKey to end with
                ' SEC_BROWSERHELPER, and each check that matches queues its own entry with its own
                ' message number, so one key can produce several entries.
                If rootKey.ToLower.EndsWith(SEC_BROWSERHELPER) AndAlso str = "" Then
                    EnqueueEntry(SEC_BROWSERHELPER, rootKey, "", "", Localizator.SG.Tr(SEC_BROWSERHELPER, 2210))
                End If

                If rootKey.ToLower.EndsWith(SEC_BROWSERHELPER) AndAlso str = "" Then
                    EnqueueEntry(SEC_BROWSERHELPER, rootKey, "", "", Localizator.SG.Tr(SEC_BROWSERHELPER, 2230))
                End If

                If rootKey.ToLower.EndsWith(SEC_BROWSERHELPER) Then
                    ' An empty default value queues message 2231. A default value that starts and
                    ' ends with SEC_BROWSERHELPER is instead looked up through
                    ' CheckHKCRExtensionKey, and a lookup error also counts as missing.
                    If str = "" Then
                        EnqueueEntry(SEC_BROWSERHELPER, rootKey, "", "", Localizator.SG.Tr(SEC_BROWSERHELPER, 2231))
                    ElseIf str.StartsWith(SEC_BROWSERHELPER) AndAlso str.EndsWith(SEC_BROWSERHELPER) AndAlso Not CheckHKCRExtensionKey(str) Then
                        EnqueueEntry(SEC_BROWSERHELPER, rootKey, "", "", Localizator.SG.Tr(SEC_BROWSERHELPER, 2232))
                    End If
                End If

                If rootKey.ToLower.EndsWith(SEC_BROWSERHELPER) Then
                    If str = "" Then
                        EnqueueEntry(SEC_BROWSERHELPER, rootKey, "", "", Localizator.SG.Tr(SEC_BROWSERHELPER, 2233))
                    ElseIf Registry.ClassesRoot.OpenSubKey(str) Is Nothing Then
                        EnqueueEntry(SEC_BROWSERHELPER, rootKey, "", str, Localizator.SG.Tr(SEC_BROWSERHELPER, 2234))
                    End If
                End If

                ' These four checks share the same condition on the key, emptiness as judged by
                ' CheckRegistryKeyEmpty, and differ only in the message number they queue.
                If rootKey.ToLower.EndsWith(SEC_BROWSERHELPER) AndAlso CheckRegistryKeyEmpty(Registry.ClassesRoot, rootKey) Then
                    EnqueueEntry(SEC_BROWSERHELPER, rootKey, "", "", Localizator.SG.Tr(SEC_BROWSERHELPER, 2235))
                End If

                If rootKey.ToLower.EndsWith(SEC_BROWSERHELPER) AndAlso CheckRegistryKeyEmpty(Registry.ClassesRoot, rootKey) Then
                    EnqueueEntry(SEC_BROWSERHELPER, rootKey, "", "", Localizator.SG.Tr(SEC_BROWSERHELPER, 2236))
                End If

                If rootKey.ToLower.EndsWith(SEC_BROWSERHELPER) AndAlso CheckRegistryKeyEmpty(Registry.ClassesRoot, rootKey) Then
                    EnqueueEntry(SEC_BROWSERHELPER, rootKey, "", "", Localizator.SG.Tr(SEC_BROWSERHELPER, 2237))
                End If

                If rootKey.ToLower.EndsWith(SEC_BROWSERHELPER) AndAlso CheckRegistryKeyEmpty(Registry.ClassesRoot, rootKey) Then
                    EnqueueEntry(SEC_BROWSERHELPER, rootKey, "", "", Localizator.SG.Tr(SEC_BROWSERHELPER, 2238))
                End If

                If rootKey.ToLower.EndsWith(SEC_BROWSERHELPER) Then
                    classKey = Registry.ClassesRoot.OpenSubKey(rootKey)
                    If classKey IsNot Nothing Then
                        For Each subitm In classKey.GetSubKeyNames
                            ' A subkey name bracketed by SEC_BROWSERHELPER is looked up as a
                            ' top-level HKCR key with that prefix. Every other subkey has its
                            ' default value checked instead.
                            If subitm.StartsWith(SEC_BROWSERHELPER) AndAlso subitm.EndsWith(SEC_BROWSERHELPER) Then
                                If Registry.ClassesRoot.OpenSubKey(SEC_BROWSERHELPER & subitm) Is Nothing Then
                                    EnqueueEntry(SEC_BROWSERHELPER, rootKey & SEC_BROWSERHELPER & subitm, "", "", SEC_BROWSERHELPER)
                                End If
                            Else
                                subk = Registry.ClassesRoot.OpenSubKey(rootKey & SEC_BROWSERHELPER & subitm)
                                If subk IsNot Nothing Then
                                    ' Reuses str, so inside this loop str holds the current
                                    ' subkey's default value and no longer the parent's; nothing
                                    ' after the loop reads it.
                                    str = subk.GetValue("", "")
                                    If str = "" Then
                                        EnqueueEntry(SEC_BROWSERHELPER, rootKey & SEC_BROWSERHELPER & subitm, "", "", SEC_BROWSERHELPER)
                                    ElseIf str.StartsWith(SEC_BROWSERHELPER) AndAlso str.EndsWith(SEC_BROWSERHELPER) AndAlso Registry.ClassesRoot.OpenSubKey(SEC_BROWSERHELPER & str) Is Nothing Then
                                        EnqueueEntry(SEC_BROWSERHELPER, rootKey & SEC_BROWSERHELPER & subitm, "", str, SEC_BROWSERHELPER)
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Catch ex As StopException : Throw
            Catch ex As Exception : ErrorLogger.Show(ex)
            End Try

            ' Opened again outside the inner Try, so the value scan still runs when any of the
            ' checks above failed and was logged.
            _RootRegKey = Registry.ClassesRoot.OpenSubKey(rootKey)

            ' A missing key skips the value scan and leaves ExtensionValueFound unchanged.
            If _RootRegKey Is Nothing Then Exit Try

            For Each itm As String In _RootRegKey.GetValueNames
                CurrentValue = ""
                Try
                    If _RootRegKey.GetValueKind(itm) = RegistryValueKind.String Then
                        CurrentValue = _RootRegKey.GetValue(itm, "")
                    End If
                Catch ex As StopException : Throw
                Catch ex As Exception : ErrorLogger.Show(ex)
                End Try

                If CurrentValue = "" Then Continue For
                ' Counterpart of ShellValueFound for the extension walk; ScanCurrentUserRoot
                ' queues message 2241 when no key in the tree sets it.
                ExtensionValueFound = True

                If ValueFilter.IsSuspicious(CurrentValue) Then
                    EnqueueEntry(SEC_BROWSERHELPER, rootKey, itm, CurrentValue, Localizator.SG.Tr(SEC_BROWSERHELPER, 2239))
                End If
            Next
        Catch ex As StopException : Throw
        Catch ex As Exception : ErrorLogger.Show(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Pre-order recursion like ProcessShell: every descendant goes through ProcessExtensions
    ''' before its own children are visited.
    ''' </summary>
    Private Sub ProcessExtensionsTree(ByVal rootKey As String)
        Dim key As RegistryKey

        Try
            key = Registry.ClassesRoot.OpenSubKey(rootKey)
            ' Exit Sub has the same effect here as Exit Try does in the other walkers, because
            ' nothing follows the Try block.
            If key Is Nothing Then Exit Sub
            For Each s In key.GetSubKeyNames()
                ProcessExtensions(rootKey & Module1.SEC_BROWSERHELPER & s)
                ProcessExtensionsTree(rootKey & Module1.SEC_BROWSERHELPER & s)
                ScanStealed()
            Next
        Catch ex As StopException : Throw
        Catch ex As Exception : ErrorLogger.Show(ex)
        End Try
    End Sub

    ''' <summary>
    ''' ScanCurrentUserEntries opens its own keys and reads none of the flags left by the first
    ''' pass, so swapping the two calls changes only the order of EnqueueEntry calls.
    ''' </summary>
    Protected Overrides Sub RunScan()
        ScanCurrentUserRoot()
        ScanCurrentUserEntries()
    End Sub

    ''' <summary>
    ''' начинает рекурсивное сканирование HKCR
    ''' </summary>
    Public Sub ScanCurrentUserRoot()

        Dim allsubk() As String
        Dim rk As RegistryKey

        AddWork(Module1.SEC_BROWSERHELPER)
        ScanStealed()

        Try
            For Each BrowserName In Registry.ClassesRoot.GetSubKeyNames
                Try
                    ' BrowserName is lower-cased but the constant is not, so these exclusions
                    ' ignore case only if the constant is itself lower case.
                    If BrowserName.ToLower = Module1.SEC_BROWSERHELPER OrElse
                        BrowserName.ToLower = Module1.SEC_BROWSERHELPER OrElse
                        BrowserName.ToLower = Module1.SEC_BROWSERHELPER OrElse
                        BrowserName.ToLower = Module1.SEC_BROWSERHELPER OrElse
                        BrowserName.ToLower = Module1.SEC_BROWSERHELPER OrElse
                        BrowserName.ToLower = Module1.SEC_BROWSERHELPER OrElse
                        BrowserName.ToLower = Module1.SEC_BROWSERHELPER OrElse
                        BrowserName.ToLower = Module1.SEC_BROWSERHELPER Then Continue For

                    AddWork(Module1.SEC_BROWSERHELPER & BrowserName)
                    ScanStealed()

                    ' An empty key is reported at once and is not walked.
                    If CheckRegistryKeyEmpty(Registry.ClassesRoot, BrowserName) Then
                        EnqueueEntry(Module1.SEC_BROWSERHELPER, BrowserName, "", "", Module1.SEC_BROWSERHELPER)
                    ElseIf BrowserName.StartsWith(Module1.SEC_BROWSERHELPER) Then
                        _RootRegKey = Registry.ClassesRoot.OpenSubKey(BrowserName)
                        If _RootRegKey Is Nothing Then Continue For
                        ' A non-empty default value is treated as the name of another HKCR key.
                        ' The key is reported with that name when the target does not open, and
                        ' its subtree is not walked.
                        If _RootRegKey.GetValue("", "") <> "" Then
                            If Registry.ClassesRoot.OpenSubKey(_RootRegKey.GetValue("", "")) Is Nothing Then
                                EnqueueEntry(Module1.SEC_BROWSERHELPER, BrowserName, "", _RootRegKey.GetValue("", ""), Module1.SEC_BROWSERHELPER)
                            End If
                        Else
                            ' Reset before the walk so that a value found under an earlier key
                            ' cannot hide an empty tree. For example, a key whose subkeys hold
                            ' only empty or non-string values leaves the flag False and is queued
                            ' with message 2240.
                            ShellValueFound = False
                            ProcessValues(BrowserName)
                            ProcessShell(BrowserName)
                            If Not ShellValueFound Then
                                EnqueueEntry(Module1.SEC_BROWSERHELPER, BrowserName, "", "", Localizator.SG.Tr(SEC_BROWSERHELPER, 2240))
                            End If
                        End If
                    Else
                        ' Same pattern for the extension walk: the flag is cleared, the key and
                        ' its whole subtree are scanned, and the key is queued with message 2241
                        ' when no non-empty string value turned up.
                        ExtensionValueFound = False
                        ProcessExtensions(BrowserName)
                        ProcessExtensionsTree(BrowserName)
                        If Not ExtensionValueFound Then
                            EnqueueEntry(Module1.SEC_BROWSERHELPER, BrowserName, "", "", Localizator.SG.Tr(SEC_BROWSERHELPER, 2241))
                        End If
                    End If
                Catch ex As StopException : Throw
                Catch ex As Exception : ErrorLogger.Show(ex)
                End Try
            Next
        Catch ex As StopException : Throw
        Catch ex As Exception : ErrorLogger.Show(ex)
        End Try

        AddWork(Module1.SEC_BROWSERHELPER)
        ScanStealed()

        Try
            ' Second phase on HKCU, opened separately from HKCR. A missing key ends the method
            ' here, after the HKCR phase has finished.
            rk = Registry.CurrentUser.OpenSubKey(Module1.SEC_BROWSERHELPER)
            If rk Is Nothing Then Exit Sub
            allsubk = rk.GetSubKeyNames
            For Each BrowserName In allsubk
                Try
                    AddWork(Module1.SEC_BROWSERHELPER & BrowserName)
                    ScanStealed()

                    ' An empty HKCU key is queued directly. A key that passes
                    ' CheckRegistryKeyExists is walked so that its descendants can clear
                    ' SubKeyExists.
                    If CheckRegistryKeyEmpty(Registry.CurrentUser, Module1.SEC_BROWSERHELPER & BrowserName) Then
                        EnqueueEntry(Module1.SEC_BROWSERHELPER, Module1.SEC_BROWSERHELPER & BrowserName, "", "", Module1.SEC_BROWSERHELPER)
                    ElseIf CheckRegistryKeyExists(Registry.CurrentUser, Module1.SEC_BROWSERHELPER & BrowserName) Then
                        ScanCurrentUserTree(Module1.SEC_BROWSERHELPER & BrowserName)
                        ' Queued when SubKeyExists is still True after the walk, which happens
                        ' when every visited descendant passed the check or when the key had no
                        ' subkeys to visit.
                        If SubKeyExists Then
                            EnqueueEntry(Module1.SEC_BROWSERHELPER, Module1.SEC_BROWSERHELPER & BrowserName, "", "", Module1.SEC_BROWSERHELPER)
                        End If
                        ' Reset so that the next sibling starts its walk with True. Without this,
                        ' a False left by this key would make ScanCurrentUserTree stop before the
                        ' next key's first subkey.
                        SubKeyExists = True
                    End If
                Catch ex As StopException : Throw
                Catch ex As Exception : ErrorLogger.Show(ex)
                End Try
            Next
        Catch ex As StopException : Throw
        Catch ex As Exception : ErrorLogger.Show(ex)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' For each HKCU subkey, checks the values of a child key against HKCR in two passes and queues
    ''' the subkey itself when neither pass ran.
    ''' </summary>
    Public Sub ScanCurrentUserEntries()

        Dim p As RegistryKey
        Dim valueData As String

        AddWork(SEC_BROWSERHELPER)

        ScanStealed()
        Try
            ' Reuses the shared _RootRegKey for the HKCU parent key.
            _RootRegKey = Registry.CurrentUser.OpenSubKey(SEC_BROWSERHELPER)
            If _RootRegKey Is Nothing Then Exit Sub

            For Each BrowserName In _RootRegKey.GetSubKeyNames
                ' Reset for each subkey, so one subkey's result does not carry over to the next.
                Dim hasValues As Boolean = False
                Dim hasClassValues As Boolean = False

                AddWork(SEC_BROWSERHELPER & BrowserName)
                ScanStealed()

                Try
                    p = Registry.CurrentUser.OpenSubKey(SEC_BROWSERHELPER & BrowserName & SEC_BROWSERHELPER)
                    ' The values are examined only when the key opens and CheckRegistryKeyExists
                    ' returns False for the same path.
                    If p IsNot Nothing AndAlso Not CheckRegistryKeyExists(Registry.CurrentUser, SEC_BROWSERHELPER & BrowserName & SEC_BROWSERHELPER) Then
                        hasValues = True
                        For Each valueName In p.GetValueNames
                            Try
                                ' Value names equal to SEC_BROWSERHELPER after lower-casing are
                                ' skipped. For every other value, empty data is queued without
                                ' data, and non-empty data is queued with the data when the HKCR
                                ' key SEC_BROWSERHELPER followed by that data does not open.
                                If valueName.ToLower <> SEC_BROWSERHELPER Then
                                    ' A value whose data cannot be converted to a string throws
                                    ' here, and the per-value handler logs it and moves on to the
                                    ' next value.
                                    valueData = p.GetValue(valueName, "")
                                    If valueData = "" Then
                                        EnqueueEntry(SEC_BROWSERHELPER, SEC_BROWSERHELPER & BrowserName & SEC_BROWSERHELPER, valueName, "", SEC_BROWSERHELPER)
                                    ElseIf Registry.ClassesRoot.OpenSubKey(SEC_BROWSERHELPER & valueData) Is Nothing Then
                                        EnqueueEntry(SEC_BROWSERHELPER, SEC_BROWSERHELPER & BrowserName & SEC_BROWSERHELPER, valueName, valueData, SEC_BROWSERHELPER)
                                    End If
                                End If
                            Catch ex As StopException : Throw
                            Catch ex As Exception : ErrorLogger.Show(ex)
                            End Try
                        Next
                    End If
                Catch ex As StopException : Throw
                Catch ex As Exception : ErrorLogger.Show(ex)
                End Try

                ' Reopens the same path under the same condition as the first pass, but this time
                ' uses the value names, not the data, as HKCR key names to look up.
                Try
                    p = Registry.CurrentUser.OpenSubKey(SEC_BROWSERHELPER & BrowserName & SEC_BROWSERHELPER)
                    If p IsNot Nothing AndAlso Not CheckRegistryKeyExists(Registry.CurrentUser, SEC_BROWSERHELPER & BrowserName & SEC_BROWSERHELPER) Then
                        hasClassValues = True
                        For Each valueName In p.GetValueNames
                            Try
                                If Registry.ClassesRoot.OpenSubKey(valueName) Is Nothing Then
                                    EnqueueEntry(SEC_BROWSERHELPER, SEC_BROWSERHELPER & BrowserName & SEC_BROWSERHELPER, valueName, "", SEC_BROWSERHELPER)
                                End If
                            Catch ex As StopException : Throw
                            Catch ex As Exception : ErrorLogger.Show(ex)
                            End Try
                        Next
                    End If
                Catch ex As StopException : Throw
                Catch ex As Exception : ErrorLogger.Show(ex)
                End Try

                ' Both passes use one condition, so the flags are set together; the subkey is
                ' queued only when the child key did not open or CheckRegistryKeyExists returned
                ' True for it.
                If Not hasValues AndAlso Not hasClassValues Then
                    EnqueueEntry(SEC_BROWSERHELPER, SEC_BROWSERHELPER & BrowserName, "", "", SEC_BROWSERHELPER)
                End If
            Next
        Catch ex As StopException : Throw
        Catch ex As Exception : ErrorLogger.Show(ex)
        End Try
    End Sub
End Class
