' Scans the classes-root and current-user hives for keys and values that look orphaned or empty,
' and passes each suspect location to EnqueueProbe. Execute runs CleanClassesRoot and then
' CleanCurrentUser. For each top-level name, the classes-root pass picks one of three checks: an
' empty-value test, a default-value reference test, or a recursive walk. The walk helpers report
' back through the shared flags valueFound, referenceFound and nullValueFound, so each flag has to
' be set before its walk and read after it. AbortSignal is always rethrown so it ends the scan,
' while other exceptions are logged and the scan moves on to the next key or value.
Imports Microsoft.Win32
Public Class RegistryCleaner
    Inherits RegistryProbeBase

    ''' <summary>
    ''' Set to True by ScanKeyValues whenever it reads a non-empty string value. CleanClassesRoot
    ''' clears it before a value walk and queues the top-level key if it is still False afterwards.
    ''' </summary>
    Dim valueFound As Boolean
    ''' <summary>
    ''' Set to True only by the second phase of ScanKeyReferences, when a non-empty string value is
    ''' read. The suffix rules in the first phase never touch it.
    ''' </summary>
    Dim referenceFound As Boolean
    ''' <summary>
    ''' Cleared by the first failing ScanKeyNullValue result during ScanUserTree. Because every loop
    ''' in that walk exits once it is False, it ends True only if every key visited passed the
    ''' check.
    ''' </summary>
    Dim nullValueFound As Boolean

#Region "Regs"

    ''' <summary>
    ''' Returns True only when the classes-root key named by the decoded prefix plus keyName opens.
    ''' A missing key or any logged error gives False, and AbortSignal is rethrown.
    ''' </summary>
    Private Shared Function ClassesRootKeyExists(ByVal keyName As String) As Boolean
        Try
            If Registry.ClassesRoot.OpenSubKey([Module].DecodeString("", 2) & keyName) Is Nothing Then
                Return False
            End If
            Return True
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads each string-typed value of one classes-root key into the inherited ValueName. Any
    ''' non-empty value sets valueFound, and values that IsTargetPath accepts are queued with their
    ''' entry name and data. This overwrites the inherited RootKey, so callers must not rely on
    ''' RootKey after calling it.
    ''' </summary>
    Private Sub ScanKeyValues(ByVal keyPath As String)
        Dim valueNames As String()
        SetStatus([Module].DecodeString("", 7) & keyPath)
        CheckRunning()
        Try
            RootKey = Registry.ClassesRoot.OpenSubKey(keyPath)
            If RootKey IsNot Nothing Then
                valueNames = RootKey.GetValueNames()
                For Each entryName As String In valueNames
                    ' Reset for each entry so that a non-string value, or a read that throws,
                    ' leaves ValueName empty. The entry is then skipped instead of reusing the
                    ' previous entry's data.
                    ValueName = ""
                    Try
                        ' The kind check keeps CStr away from binary, numeric and multi-string
                        ' data, which are never examined here.
                        If RootKey.GetValueKind(entryName) = RegistryValueKind.String Then
                            ValueName = CStr(RootKey.GetValue(entryName, ""))
                        End If
                    Catch ex As AbortSignal
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                    If ValueName <> "" Then
                        valueFound = True
                        If ExecutablePathResolver.IsTargetPath(ValueName) Then
                            EnqueueProbe([Module].DecodeString("", 7), keyPath, entryName, ValueName, [Module].DecodeString("", 7))
                        End If
                    End If
                Next
            End If
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Walks depth-first: for each child it scans that child's values and then recurses into it, so
    ''' every descendant is visited once. The starting key's own values are scanned by the caller
    ''' beforehand. An unopenable key simply ends that branch.
    ''' </summary>
    Private Sub ScanValueTree(ByVal keyPath As String)
        Dim classKey As RegistryKey
        Dim subKeyNames As String()
        Try
            classKey = Registry.ClassesRoot.OpenSubKey(keyPath)
            If classKey IsNot Nothing Then
                subKeyNames = classKey.GetSubKeyNames()
                For Each subKeyName As String In subKeyNames
                    ' Child paths are formed as parent, then a decoded separator, then the child
                    ' name. The same text is passed to ScanKeyValues and to the recursive call.
                    ScanKeyValues(keyPath & [Module].DecodeString("", 10) & subKeyName)
                    ScanValueTree(keyPath & [Module].DecodeString("", 10) & subKeyName)
                    CheckRunning()
                Next
            End If
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites nullValueFound with this key's result rather than combining it, so a later True
    ''' cannot undo an earlier False only because the loops stop calling this once it is False.
    ''' </summary>
    Private Sub CheckUserKey(ByVal keyPath As String)
        nullValueFound = ScanKeyNullValue(Registry.CurrentUser, keyPath)
    End Sub

    ''' <summary>
    ''' Walks the current-user hive depth-first like ScanValueTree, checking each descendant with
    ''' CheckUserKey. It stops descending as soon as nullValueFound turns False.
    ''' </summary>
    Private Sub ScanUserTree(ByVal keyPath As String)
        Dim userKey As RegistryKey
        Dim subKeyNames As String()
        Try
            userKey = Registry.CurrentUser.OpenSubKey(keyPath)
            If userKey IsNot Nothing Then
                subKeyNames = userKey.GetSubKeyNames()
                For Each subKeyName As String In subKeyNames
                    ' Checked before each child, so a False set deep in the recursion also breaks
                    ' every parent loop on its next iteration, and no further keys are checked.
                    If Not nullValueFound Then
                        Exit For
                    End If
                    CheckUserKey(keyPath & [Module].DecodeString("", 15) & subKeyName)
                    ScanUserTree(keyPath & [Module].DecodeString("", 15) & subKeyName)
                    CheckRunning()
                Next
            End If
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs in two phases. The first reads the key's default value and applies a series of rules
    ''' chosen by the key path's suffix, queuing the key when the default is empty, names a missing
    ''' key, or ScanKeyEmptyValue reports true. The second phase reads string values like
    ''' ScanKeyValues, but sets referenceFound instead.
    ''' </summary>
    Private Sub ScanKeyReferences(ByVal keyPath As String)
        Dim defaultValue As String
        Dim childValue As String
        Dim classKey As RegistryKey
        Dim parentKey As RegistryKey
        Dim childKey As RegistryKey
        Dim childNames As String()
        Dim valueNames As String()
        SetStatus([Module].DecodeString("", 9) & keyPath)
        CheckRunning()
        Try
            ' Starts empty, so a key that does not open, or whose default value cannot be read, is
            ' handled the same as an empty default.
            defaultValue = ""
            Try
                classKey = Registry.ClassesRoot.OpenSubKey(keyPath)
                If classKey IsNot Nothing Then
                    defaultValue = CStr(classKey.GetValue("", ""))
                End If
            Catch ex As Exception
                ErrorLogger.c(ex)
            End Try

            Try
                ' The path is lowercased but the decoded suffix is compared as it stands with a
                ' case-sensitive EndsWith, so a suffix containing capitals can never match. The
                ' same holds for every suffix test below.
                If keyPath.ToLower().EndsWith([Module].DecodeString("", 9)) Then
                    If defaultValue = "" Then
                        EnqueueProbe([Module].DecodeString("", 9), keyPath, "", "", [Module].DecodeString("", 9))
                    End If
                End If
                If keyPath.ToLower().EndsWith([Module].DecodeString("", 9)) Then
                    If defaultValue = "" Then
                        EnqueueProbe([Module].DecodeString("", 9), keyPath, "", "", [Module].DecodeString("", 9))
                    End If
                End If
                If keyPath.ToLower().EndsWith([Module].DecodeString("", 9)) Then
                    If defaultValue = "" Then
                        EnqueueProbe([Module].DecodeString("", 9), keyPath, "", "", [Module].DecodeString("", 9))
                    ElseIf defaultValue.StartsWith([Module].DecodeString("", 9)) AndAlso defaultValue.EndsWith([Module].DecodeString("", 9)) Then
                        If Not ClassesRootKeyExists(defaultValue) Then
                            EnqueueProbe([Module].DecodeString("", 9), keyPath, "", "", [Module].DecodeString("", 9))
                        End If
                    End If
                End If
                If keyPath.ToLower().EndsWith([Module].DecodeString("", 9)) Then
                    If defaultValue = "" Then
                        EnqueueProbe([Module].DecodeString("", 9), keyPath, "", "", [Module].DecodeString("", 9))
                    ElseIf Registry.ClassesRoot.OpenSubKey(defaultValue) Is Nothing Then
                        EnqueueProbe([Module].DecodeString("", 9), keyPath, "", defaultValue, [Module].DecodeString("", 9))
                    End If
                End If
                If keyPath.ToLower().EndsWith([Module].DecodeString("", 9)) Then
                    ' These four rules leave the emptiness test to ScanKeyEmptyValue in the base
                    ' class and only queue when it returns True.
                    If ScanKeyEmptyValue(Registry.ClassesRoot, keyPath) Then
                        EnqueueProbe([Module].DecodeString("", 9), keyPath, "", "", [Module].DecodeString("", 9))
                    End If
                End If
                If keyPath.ToLower().EndsWith([Module].DecodeString("", 9)) Then
                    If ScanKeyEmptyValue(Registry.ClassesRoot, keyPath) Then
                        EnqueueProbe([Module].DecodeString("", 9), keyPath, "", "", [Module].DecodeString("", 9))
                    End If
                End If
                If keyPath.ToLower().EndsWith([Module].DecodeString("", 9)) Then
                    If ScanKeyEmptyValue(Registry.ClassesRoot, keyPath) Then
                        EnqueueProbe([Module].DecodeString("", 9), keyPath, "", "", [Module].DecodeString("", 9))
                    End If
                End If
                If keyPath.ToLower().EndsWith([Module].DecodeString("", 9)) Then
                    If ScanKeyEmptyValue(Registry.ClassesRoot, keyPath) Then
                        EnqueueProbe([Module].DecodeString("", 9), keyPath, "", "", [Module].DecodeString("", 9))
                    End If
                End If
                ' For this suffix each child is judged by its own form. A delimited child name is
                ' looked up under the decoded prefix, and any other child is opened and its
                ' default value checked like the rule above.
                If keyPath.ToLower().EndsWith([Module].DecodeString("", 9)) Then
                    parentKey = Registry.ClassesRoot.OpenSubKey(keyPath)
                    If parentKey IsNot Nothing Then
                        childNames = parentKey.GetSubKeyNames()
                        For Each childName As String In childNames
                            If childName.StartsWith([Module].DecodeString("", 9)) AndAlso childName.EndsWith([Module].DecodeString("", 9)) Then
                                If Registry.ClassesRoot.OpenSubKey([Module].DecodeString("", 9) & childName) Is Nothing Then
                                    EnqueueProbe([Module].DecodeString("", 9), keyPath & [Module].DecodeString("", 9) & childName, "", "", [Module].DecodeString("", 9))
                                End If
                            Else
                                childKey = Registry.ClassesRoot.OpenSubKey(keyPath & [Module].DecodeString("", 9) & childName)
                                If childKey IsNot Nothing Then
                                    childValue = CStr(childKey.GetValue("", ""))
                                    ' An empty child default is queued with no data. A delimited
                                    ' default is queued with its text only when its prefixed key
                                    ' is missing, and any other default is not checked.
                                    If childValue = "" Then
                                        EnqueueProbe([Module].DecodeString("", 9), keyPath & [Module].DecodeString("", 9) & childName, "", "", [Module].DecodeString("", 9))
                                    ElseIf childValue.StartsWith([Module].DecodeString("", 9)) AndAlso childValue.EndsWith([Module].DecodeString("", 9)) Then
                                        If Registry.ClassesRoot.OpenSubKey([Module].DecodeString("", 9) & childValue) Is Nothing Then
                                            EnqueueProbe([Module].DecodeString("", 9), keyPath & [Module].DecodeString("", 9) & childName, "", childValue, [Module].DecodeString("", 9))
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Catch ex As AbortSignal
                Throw
            Catch ex As Exception
                ErrorLogger.c(ex)
            End Try

            ' The second phase runs even if a suffix rule threw, because that inner block logs the
            ' error and falls through. It reassigns the inherited RootKey.
            RootKey = Registry.ClassesRoot.OpenSubKey(keyPath)
            If RootKey IsNot Nothing Then
                valueNames = RootKey.GetValueNames()
                For Each entryName As String In valueNames
                    ValueName = ""
                    Try
                        If RootKey.GetValueKind(entryName) = RegistryValueKind.String Then
                            ValueName = CStr(RootKey.GetValue(entryName, ""))
                        End If
                    Catch ex As AbortSignal
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                    If ValueName <> "" Then
                        ' Any non-empty string value counts as a reference, whether or not
                        ' IsTargetPath then accepts it for queuing.
                        referenceFound = True
                        If ExecutablePathResolver.IsTargetPath(ValueName) Then
                            EnqueueProbe([Module].DecodeString("", 9), keyPath, entryName, ValueName, [Module].DecodeString("", 9))
                        End If
                    End If
                Next
            End If
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Walks depth-first, running ScanKeyReferences on every descendant before recursing into it.
    ''' The caller runs it on the starting key first, so referenceFound covers the whole subtree.
    ''' </summary>
    Private Sub ScanClassesRootTree(ByVal keyPath As String)
        Dim classKey As RegistryKey
        Dim subKeyNames As String()
        Try
            classKey = Registry.ClassesRoot.OpenSubKey(keyPath)
            If classKey IsNot Nothing Then
                subKeyNames = classKey.GetSubKeyNames()
                For Each subKeyName As String In subKeyNames
                    ScanKeyReferences(keyPath & [Module].DecodeString("", 5) & subKeyName)
                    ScanClassesRootTree(keyPath & [Module].DecodeString("", 5) & subKeyName)
                    CheckRunning()
                Next
            End If
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' The classes-root pass runs first. Both passes reassign the inherited BaseKeyPath and RootKey
    ''' for each key they handle.
    ''' </summary>
    Protected Overrides Sub Execute()
        CleanClassesRoot()
        CleanCurrentUser()
    End Sub

#Region "CleanClassesRoot"
    ''' <summary>
    ''' Runs two passes: one over every top-level classes-root name, then one over the children of a
    ''' decoded current-user path. Each name is handled inside its own try block, so one failing key
    ''' is logged and skipped without stopping the loop.
    ''' </summary>
    Public Sub CleanClassesRoot()
        Dim classNames As String()
        Dim userKey As RegistryKey
        Dim userNames As String()
        SetStatus([Module].DecodeString("", 17))
        CheckRunning()
        Try
            classNames = Registry.ClassesRoot.GetSubKeyNames()
            For Each className As String In classNames
                ' Holds the top-level name currently being examined. The second pass below reuses
                ' it for child names under the current-user path.
                BaseKeyPath = className
                Try
                    ' Names equal to any of these eight decoded strings, compared in lowercase,
                    ' are skipped without any check.
                    If BaseKeyPath.ToLower() = [Module].DecodeString("", 17) Then
                        Continue For
                    End If
                    If BaseKeyPath.ToLower() = [Module].DecodeString("", 17) Then
                        Continue For
                    End If
                    If BaseKeyPath.ToLower() = [Module].DecodeString("", 17) Then
                        Continue For
                    End If
                    If BaseKeyPath.ToLower() = [Module].DecodeString("", 17) Then
                        Continue For
                    End If
                    If BaseKeyPath.ToLower() = [Module].DecodeString("", 17) Then
                        Continue For
                    End If
                    If BaseKeyPath.ToLower() = [Module].DecodeString("", 17) Then
                        Continue For
                    End If
                    If BaseKeyPath.ToLower() = [Module].DecodeString("", 17) Then
                        Continue For
                    End If
                    If BaseKeyPath.ToLower() = [Module].DecodeString("", 17) Then
                        Continue For
                    End If
                    SetStatus([Module].DecodeString("", 17) & BaseKeyPath)
                    CheckRunning()
                    ' The tests are applied in this order: an empty-value key is queued at once;
                    ' names starting with the decoded prefix get the default-value test; every
                    ' other name goes to the reference walk.
                    If ScanKeyEmptyValue(Registry.ClassesRoot, BaseKeyPath) Then
                        EnqueueProbe([Module].DecodeString("", 17), BaseKeyPath, "", "", [Module].DecodeString("", 17))
                    ElseIf BaseKeyPath.StartsWith([Module].DecodeString("", 17)) Then
                        RootKey = Registry.ClassesRoot.OpenSubKey(BaseKeyPath)
                        If RootKey IsNot Nothing Then
                            ' A non-empty default is taken as another classes-root key name. For
                            ' example, a default of Y with no HKCR\Y queues this key with Y as its
                            ' data.
                            If RootKey.GetValue("", "") <> "" Then
                                If Registry.ClassesRoot.OpenSubKey(CStr(RootKey.GetValue("", ""))) Is Nothing Then
                                    EnqueueProbe([Module].DecodeString("", 17), BaseKeyPath, "", CStr(RootKey.GetValue("", "")), [Module].DecodeString("", 17))
                                End If
                            Else
                                ' Cleared so that the value scan of the key itself plus
                                ' ScanValueTree over its descendants decide alone. The key is
                                ' queued only if no non-empty string value exists anywhere in its
                                ' subtree.
                                valueFound = False
                                ScanKeyValues(BaseKeyPath)
                                ScanValueTree(BaseKeyPath)
                                If Not valueFound Then
                                    EnqueueProbe([Module].DecodeString("", 17), BaseKeyPath, "", "", [Module].DecodeString("", 17))
                                End If
                            End If
                        End If
                    Else
                        ' Cleared before ScanKeyReferences on the key and ScanClassesRootTree over
                        ' its descendants. The key is queued only when neither found any non-empty
                        ' string value.
                        referenceFound = False
                        ScanKeyReferences(BaseKeyPath)
                        ScanClassesRootTree(BaseKeyPath)
                        If Not referenceFound Then
                            EnqueueProbe([Module].DecodeString("", 17), BaseKeyPath, "", "", [Module].DecodeString("", 17))
                        End If
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        SetStatus([Module].DecodeString("", 17))
        CheckRunning()
        Try
            ' The full path for each child is built from the decoded parent path plus the child
            ' name, both for the checks and for the queued entry.
            userKey = Registry.CurrentUser.OpenSubKey([Module].DecodeString("", 17))
            If userKey IsNot Nothing Then
                userNames = userKey.GetSubKeyNames()
                For Each userName As String In userNames
                    BaseKeyPath = userName
                    Try
                        SetStatus([Module].DecodeString("", 17) & BaseKeyPath)
                        CheckRunning()
                        ' An empty child is queued outright. Otherwise, if its own null-value
                        ' check passes, the whole subtree must pass too before the child is
                        ' queued.
                        If ScanKeyEmptyValue(Registry.CurrentUser, [Module].DecodeString("", 17) & BaseKeyPath) Then
                            EnqueueProbe([Module].DecodeString("", 17), [Module].DecodeString("", 17) & BaseKeyPath, "", "", [Module].DecodeString("", 17))
                        ElseIf ScanKeyNullValue(Registry.CurrentUser, [Module].DecodeString("", 17) & BaseKeyPath) Then
                            ' Must be True before the walk, because ScanUserTree exits its loop at
                            ' once when the flag is False.
                            nullValueFound = True
                            ScanUserTree([Module].DecodeString("", 17) & BaseKeyPath)
                            If nullValueFound Then
                                EnqueueProbe([Module].DecodeString("", 17), [Module].DecodeString("", 17) & BaseKeyPath, "", "", [Module].DecodeString("", 17))
                            End If
                        End If
                    Catch ex As AbortSignal
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                Next
            End If
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
            Return
        End Try
    End Sub
#End Region

#Region "CleanCurrentUser"
    ''' <summary>
    ''' For each child of a decoded current-user key, opens a deeper key built from the decoded
    ''' prefix, the child name and a decoded suffix, and examines it in two independent blocks. Each
    ''' block sets a local flag when it gets past the null-value check. If neither block does, the
    ''' child itself is queued.
    ''' </summary>
    Public Sub CleanCurrentUser()
        Dim subKeyNames As String()
        Dim valueKey As RegistryKey
        Dim valueNames As String()
        Dim valueData As String
        SetStatus([Module].DecodeString("", 3))
        CheckRunning()
        Try
            RootKey = Registry.CurrentUser.OpenSubKey([Module].DecodeString("", 3))
            If RootKey Is Nothing Then
                Return
            End If
            subKeyNames = RootKey.GetSubKeyNames()
            For Each subKeyName As String In subKeyNames
                ' Declared inside the loop, so both flags start False for every child.
                Dim valuesScanned As Boolean = False
                Dim pathsScanned As Boolean = False
                BaseKeyPath = subKeyName
                SetStatus([Module].DecodeString("", 3) & BaseKeyPath)
                CheckRunning()
                Try
                    valueKey = Registry.CurrentUser.OpenSubKey([Module].DecodeString("", 3) & BaseKeyPath & [Module].DecodeString("", 3))
                    If valueKey IsNot Nothing Then
                        ' Values are examined only when ScanKeyNullValue returns False. Otherwise
                        ' this block leaves valuesScanned False.
                        If Not ScanKeyNullValue(Registry.CurrentUser, [Module].DecodeString("", 3) & BaseKeyPath & [Module].DecodeString("", 3)) Then
                            valuesScanned = True
                            valueNames = valueKey.GetValueNames()
                            For Each entryName As String In valueNames
                                Try
                                    ' One entry name, compared in lowercase, is passed over.
                                    If entryName.ToLower() <> [Module].DecodeString("", 3) Then
                                        valueData = CStr(valueKey.GetValue(entryName, ""))
                                        ' Empty data is queued with no data. Non-empty data is
                                        ' treated as a name under a decoded classes-root prefix
                                        ' and is queued with its data only when that key is
                                        ' missing.
                                        If valueData = "" Then
                                            EnqueueProbe([Module].DecodeString("", 3), [Module].DecodeString("", 3) & BaseKeyPath & [Module].DecodeString("", 3), entryName, "", [Module].DecodeString("", 3))
                                        ElseIf Registry.ClassesRoot.OpenSubKey([Module].DecodeString("", 3) & valueData) Is Nothing Then
                                            EnqueueProbe([Module].DecodeString("", 3), [Module].DecodeString("", 3) & BaseKeyPath & [Module].DecodeString("", 3), entryName, valueData, [Module].DecodeString("", 3))
                                        End If
                                    End If
                                Catch ex As AbortSignal
                                    Throw
                                Catch ex As Exception
                                    ErrorLogger.c(ex)
                                End Try
                            Next
                        End If
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

                ' This block reopens the key but tests each value's name, not its data, as a
                ' classes-root path. Any name that does not open is queued.
                Try
                    valueKey = Registry.CurrentUser.OpenSubKey([Module].DecodeString("", 3) & BaseKeyPath & [Module].DecodeString("", 3))
                    If valueKey IsNot Nothing Then
                        If Not ScanKeyNullValue(Registry.CurrentUser, [Module].DecodeString("", 3) & BaseKeyPath & [Module].DecodeString("", 3)) Then
                            pathsScanned = True
                            valueNames = valueKey.GetValueNames()
                            For Each entryName As String In valueNames
                                Try
                                    If Registry.ClassesRoot.OpenSubKey(entryName) Is Nothing Then
                                        EnqueueProbe([Module].DecodeString("", 3), [Module].DecodeString("", 3) & BaseKeyPath & [Module].DecodeString("", 3), entryName, "", [Module].DecodeString("", 3))
                                    End If
                                Catch ex As AbortSignal
                                    Throw
                                Catch ex As Exception
                                    ErrorLogger.c(ex)
                                End Try
                            Next
                        End If
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

                ' Queues the child with empty value name and data only when neither block examined
                ' values. For example, if the deeper key is missing in both blocks, both flags
                ' stay False and the child is queued.
                If Not valuesScanned Then
                    If Not pathsScanned Then
                        EnqueueProbe([Module].DecodeString("", 3), [Module].DecodeString("", 3) & BaseKeyPath, "", "", [Module].DecodeString("", 3))
                    End If
                End If
            Next
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub
#End Region
End Class
