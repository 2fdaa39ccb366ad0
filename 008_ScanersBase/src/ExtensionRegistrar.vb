' Walks the shell branches of HKEY_CLASSES_ROOT ("*\shell", "Folder\shell" and "Directory\shell")
' depth-first and queues a probe item for each subkey whose default value is empty, is verb-like
' but names no registered verb, is accepted by ExecutablePathResolver.IsTargetPath, or names a
' class key that does not exist. Execute starts the run through ScanShellKeys, which gives each
' root its own pair: ScanShellSubKeys with CheckShellEntry, ScanExtensionSubKeys with
' CheckExtensionEntry, and ScanHandlerSubKeys with CheckHandlerEntry. The inherited BaseKeyPath
' holds the current top-level verb name while its subtree is walked. CheckRunning is called
' between steps so an AbortSignal can stop the scan, and most catch blocks rethrow AbortSignal
' while logging any other exception through ErrorLogger.c, so one unreadable key does not end the
' whole scan.
Imports System.IO
Imports Microsoft.Win32

Public Class ExtensionRegistrar
    Inherits RegistryProbeBase

    ''' <summary>
    ''' Returns True when the verb exists as a subkey of any of the three shell roots, and treats
    ''' "Copy" as registered without a lookup. If a non-abort exception is logged, the function
    ''' reaches its end without a Return, so VB gives the default False and the caller treats the
    ''' verb as unregistered.
    ''' </summary>
    Private Shared Function IsRegisteredVerb(ByVal verb As String) As Boolean
        Try
            If verb = "Copy" Then
                Return True
            End If

            ' The verb is appended as-is, so "open" is looked for at "*\shell\open", then
            ' "Folder\shell\open", then "Directory\shell\open"; AndAlso stops at the first key
            ' that exists.
            If Registry.ClassesRoot.OpenSubKey("*\shell\" & verb) Is Nothing AndAlso _
                Registry.ClassesRoot.OpenSubKey("Folder\shell\" & verb) Is Nothing AndAlso _
                Registry.ClassesRoot.OpenSubKey("Directory\shell\" & verb) Is Nothing Then
                Return False
            Else
                Return True
            End If
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Function

    ''' <summary>
    ''' Runs three passes in a fixed order: all-files verbs, then Folder verbs, then Directory
    ''' verbs. Each pass has its own try, so a failure in one pass is logged and the next pass still
    ''' runs. A missing root key leaves the whole method through Exit Sub, which also skips the
    ''' passes after it.
    ''' </summary>
    Private Sub ScanShellKeys()

        SetStatus("*shell")
        ' Checked before any registry access, so an abort requested before the scan starts stops
        ' it here.
        CheckRunning()

        Dim folderNames() As String
        Dim folderIndex As Integer
        Dim allFilesKey As RegistryKey
        Dim folderKey As RegistryKey
        Dim directoryKey As RegistryKey
        Dim allFilesNames() As String
        Dim allFilesIndex As Integer

        Try
            allFilesKey = Registry.ClassesRoot.OpenSubKey("*\shell")
            ' If "*\shell" is absent, the Folder and Directory passes are skipped too, not only
            ' this one.
            If allFilesKey Is Nothing Then Exit Sub
            allFilesNames = allFilesKey.GetSubKeyNames()
            allFilesIndex = 0
            While allFilesIndex < allFilesNames.Length
                ' BaseKeyPath holds the verb name, e.g. "open", and the same name is passed on as
                ' the name argument that CheckShellEntry puts into the items it queues.
                BaseKeyPath = allFilesNames(allFilesIndex)
                ' The root and the verb are joined without a separator, so the status reads e.g.
                ' "*shellopen".
                SetStatus("*shell" + BaseKeyPath)
                CheckRunning()
                ' The try for each verb means that a verb whose subtree fails is logged and the
                ' loop moves on to the next verb.
                Try
                    ' For verb "open" this walks "*\shell\open" and every key below it, such as
                    ' "*\shell\open\command", checking each one through CheckShellEntry.
                    ScanShellSubKeys(BaseKeyPath, "*\shell\" + BaseKeyPath)
                    CheckRunning()
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
                allFilesIndex += 1
            End While
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Try
            folderKey = Registry.ClassesRoot.OpenSubKey("Folder\shell")
            ' As with the first pass, a missing "Folder\shell" also skips the Directory pass
            ' below.
            If folderKey Is Nothing Then Exit Sub
            folderNames = folderKey.GetSubKeyNames()
            folderIndex = 0
            While folderIndex < folderNames.Length
                BaseKeyPath = folderNames(folderIndex)
                SetStatus("Folder\shell" + BaseKeyPath)
                CheckRunning()
                Try
                    ' Folder verbs use the extension walker, so only their shellnew and
                    ' DefaultIcon descendants are examined.
                    ScanExtensionSubKeys("Folder\shell\" + BaseKeyPath)
                    CheckRunning()
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
                folderIndex += 1
            End While
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Try
            directoryKey = Registry.ClassesRoot.OpenSubKey("Directory\shell")
            If directoryKey Is Nothing Then Exit Sub

            Dim directoryNames() As String
            Dim directoryIndex As Integer

            directoryNames = directoryKey.GetSubKeyNames()
            directoryIndex = 0
            While directoryIndex < directoryNames.Length
                BaseKeyPath = directoryNames(directoryIndex)
                SetStatus("Directory\shell" + BaseKeyPath)
                CheckRunning()
                Try
                    ' Directory verbs use the handler walker, which examines only ddehandler and
                    ' dropTarget descendants.
                    ScanHandlerSubKeys("Directory\shell\" + BaseKeyPath)
                    CheckRunning()
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
                directoryIndex += 1
            End While
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Runs a series of independent suffix tests on the lowercased path. Each test that matches
    ''' reopens the key, reads its default value and decides whether to queue it. The tests do not
    ''' exclude each other, so one key can be queued by several branches. A key that cannot be
    ''' opened in any branch ends the whole method through Exit Sub, so the later tests are skipped.
    ''' </summary>
    Private Sub CheckShellEntry(ByVal name As String, ByVal keyPath As String)

        Dim value As String

        Try

            If keyPath.ToLower().EndsWith("") Then

                Dim rootKey As RegistryKey

                ' When the inherited ScanKeyEmptyValue returns True for this path, the key itself
                ' is queued with no value, before its default value is examined below.
                If ScanKeyEmptyValue(Registry.ClassesRoot, keyPath) Then
                    EnqueueProbeItem("", keyPath, "", "", "", "")
                End If

                Try
                    rootKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If rootKey Is Nothing Then Exit Sub
                    ' GetValue with a default of "" returns "" when the key has no default value,
                    ' so the comparisons below never receive Nothing.
                    value = rootKey.GetValue("", "")
                    If value = "" Then

                    ElseIf value.StartsWith("") AndAlso value.EndsWith("") Then
                        ' Verb-like values are queued only when IsRegisteredVerb finds no shell
                        ' key for them; a lookup failure inside it also counts as unregistered.
                        If Not IsRegisteredVerb(value) Then
                            EnqueueProbeItem("", "" + name, "", value, "", "")
                        End If
                    ElseIf ExecutablePathResolver.IsTargetPath(value) Then
                        EnqueueProbeItem("", "" + name, "", value, "", "")
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

            End If

            If keyPath.ToLower().EndsWith("Unknown") Then

                Dim unknownKey As RegistryKey

                Try
                    unknownKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If unknownKey Is Nothing Then Exit Sub
                    value = unknownKey.GetValue("", "")
                    ' In this branch an empty default value is queued on its own, with no value
                    ' field.
                    If value = "" Then
                        EnqueueProbeItem("", keyPath, "", "", "", "")
                    ElseIf value.StartsWith("Unknown") AndAlso value.EndsWith("") Then
                        If Not IsRegisteredVerb(value) Then
                            EnqueueProbeItem("", keyPath, "", value, "", "")
                        End If
                    Else
                        Try
                            ' A non-verb value is used as a class key name, e.g. "txtfile" is
                            ' looked up as HKEY_CLASSES_ROOT\txtfile, and the entry is queued only
                            ' when that key does not exist.
                            If Registry.ClassesRoot.OpenSubKey(value, False) Is Nothing Then
                                EnqueueProbeItem("", keyPath, "", value, "", "")
                            End If
                        Catch ex As AbortSignal
                            Throw
                        Catch ex As Exception
                            ErrorLogger.c(ex)
                        End Try
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

            End If

            ' Applies the same three-way decision as the branch above to keys whose path ends in
            ' "command": queue an empty value, an unregistered verb-like value, or a value whose
            ' class key is missing.
            If keyPath.ToLower().EndsWith("command") Then

                Dim commandKey As RegistryKey

                Try
                    commandKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If commandKey Is Nothing Then Exit Sub
                    value = commandKey.GetValue("", "")
                    ' An empty command value is queued on its own, with only the key path
                    ' recorded.
                    If value = "" Then
                        EnqueueProbeItem("", keyPath, "", "", "", "")
                    ElseIf value.StartsWith("Unknown") AndAlso value.EndsWith("") Then
                        If Not IsRegisteredVerb(value) Then
                            EnqueueProbeItem("", keyPath, "", value, "", "")
                        End If
                    Else
                        Try
                            ' The lookup has its own try, so a failure while opening the named
                            ' class key is logged without skipping the outer catch handling.
                            If Registry.ClassesRoot.OpenSubKey(value, False) Is Nothing Then
                                EnqueueProbeItem("", keyPath, "", value, "", "")
                            End If
                        Catch ex As AbortSignal
                            Throw
                        Catch ex As Exception
                            ErrorLogger.c(ex)
                        End Try
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

            End If

            ' In this branch only empty values and unregistered verb-like values are queued; other
            ' values are not checked as paths.
            If keyPath.ToLower().EndsWith("DropTarget") Then

                Dim dropTargetKey As RegistryKey

                Try
                    dropTargetKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If dropTargetKey Is Nothing Then Exit Sub
                    value = dropTargetKey.GetValue("", "")
                    If value = "" Then
                        EnqueueProbeItem("", keyPath, "", "", "", "")
                    ElseIf value.StartsWith("") AndAlso value.EndsWith("") Then
                        If Not IsRegisteredVerb(value) Then
                            EnqueueProbeItem("", keyPath, "", value, "", "")
                        End If
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

            End If

            ' A DDE handler entry is queued when its value is empty or when it resolves to a
            ' target path.
            If keyPath.ToLower().EndsWith("ddehandler") Then

                Dim ddeHandlerKey As RegistryKey

                Try
                    ddeHandlerKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If ddeHandlerKey Is Nothing Then Exit Sub
                    value = ddeHandlerKey.GetValue("", "")
                    If value = "" Then
                        EnqueueProbeItem("", keyPath, "", "", "", "")
                    ElseIf ExecutablePathResolver.IsTargetPath(value) Then
                        EnqueueProbeItem("", keyPath, "", value, "", "")
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

            End If

            ' This branch and the one after it apply the same rule: queue an empty value, or a
            ' value that ExecutablePathResolver accepts as a target path.
            If keyPath.ToLower().EndsWith("") Then

                Dim iconKey As RegistryKey

                Try
                    iconKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If iconKey Is Nothing Then Exit Sub
                    value = iconKey.GetValue("", "")
                    If value = "" Then
                        EnqueueProbeItem("", keyPath, "", "", "", "")
                    ElseIf ExecutablePathResolver.IsTargetPath(value) Then
                        EnqueueProbeItem("", keyPath, "", value, "", "")
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

            End If

            If keyPath.ToLower().EndsWith("") Then

                Dim targetKey As RegistryKey

                Try
                    targetKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If targetKey Is Nothing Then Exit Sub
                    value = targetKey.GetValue("", "")
                    If value = "" Then
                        EnqueueProbeItem("", keyPath, "", "", "", "")
                    ElseIf ExecutablePathResolver.IsTargetPath(value) Then
                        EnqueueProbeItem("", keyPath, "", value, "", "")
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

            End If

            ' Like the DropTarget branch, this one only looks for empty or unregistered verb-like
            ' values.
            If keyPath.ToLower().EndsWith("") Then

                Dim verbKey As RegistryKey

                Try
                    verbKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If verbKey Is Nothing Then Exit Sub
                    value = verbKey.GetValue("", "")
                    If value = "" Then
                        EnqueueProbeItem("", keyPath, "", "", "", "")
                    ElseIf value.StartsWith("") AndAlso value.EndsWith("") Then
                        If Not IsRegisteredVerb(value) Then
                            EnqueueProbeItem("", keyPath, "", value, "", "")
                        End If
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

            End If

            ' The last test joins both rules: verb-like values go through IsRegisteredVerb, and
            ' any other value goes through IsTargetPath.
            If keyPath.ToLower().EndsWith("") Then

                Dim lastKey As RegistryKey

                Try
                    lastKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If lastKey Is Nothing Then Exit Sub
                    value = lastKey.GetValue("", "")
                    If value = "" Then
                        EnqueueProbeItem("", keyPath, "", "", "", "")
                    ElseIf value.StartsWith("") AndAlso value.EndsWith("") Then
                        If Not IsRegisteredVerb(value) Then
                            EnqueueProbeItem("", keyPath, "", value, "", "")
                        End If
                    ElseIf ExecutablePathResolver.IsTargetPath(value) Then
                        EnqueueProbeItem("", keyPath, "", value, "", "")
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

            End If

        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Walks depth-first. Each child is checked, then its own subtree is walked before the next
    ''' sibling, and name is passed down unchanged so every item carries the top-level verb.
    ''' Recursion depth follows key depth.
    ''' </summary>
    Private Sub ScanShellSubKeys(ByVal name As String, ByVal keyPath As String)

        Dim parentKey As Microsoft.Win32.RegistryKey
        Dim lastError As System.Exception
        Dim subName As String
        Dim subNames() As String
        Dim index As Integer

        Try

            parentKey = Registry.ClassesRoot.OpenSubKey(keyPath)

            ' Parsed as (parentKey Is Nothing) = False, so the walk runs only when the key opened.
            If parentKey Is Nothing = False Then

                subNames = parentKey.GetSubKeyNames()

                index = 0
                While index < subNames.Length()

                    subName = subNames(index)
                    Try
                        ' ChrW(92) is a backslash, so child "command" of "*\shell\open" becomes
                        ' "*\shell\open\command".
                        CheckShellEntry(name, keyPath + ChrW(92) + subName)
                        ScanShellSubKeys(name, keyPath + ChrW(92) + subName)
                        CheckRunning()
                    Catch abort As AbortSignal
                        Throw
                    Catch lastError
                        ' The try around each child means that a failing child is logged and the
                        ' walk goes on with its next sibling.
                        ErrorLogger.c(lastError)
                    End Try

                    index += 1
                End While

            End If
        Catch abort As AbortSignal
            Throw
        Catch lastError
            ErrorLogger.c(lastError)
        End Try

    End Sub

    ''' <summary>
    ''' Examines only ddehandler and dropTarget keys under Directory verbs. It queues items with "-"
    ''' (ChrW(45)) as the first field, where the all-files branch uses an empty string.
    ''' </summary>
    Private Sub CheckHandlerEntry(ByVal keyPath As String)

        Dim value As String

        Try

            If keyPath.ToLower().EndsWith("ddehandler") Then

                Dim handlerKey As RegistryKey

                Try
                    handlerKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If handlerKey Is Nothing Then Exit Sub
                    value = handlerKey.GetValue("", "")

                    If value = "" Then

                        EnqueueProbeItem(Microsoft.VisualBasic.ChrW(45), keyPath, "", "", "", "")
                    ElseIf value.StartsWith("ddeexec") AndAlso value.EndsWith("%0") Then

                        Try
                            ' The lookup key is the value with "-" in front of it, so the item is
                            ' queued when HKEY_CLASSES_ROOT has no key of that name.
                            If Registry.ClassesRoot.OpenSubKey(ChrW(45) & value, False) Is Nothing Then
                                EnqueueProbeItem(Microsoft.VisualBasic.ChrW(45), keyPath, "", value, "", "")
                            End If
                        Catch ex As Exception
                            ErrorLogger.c(ex)
                        End Try
                    End If
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

            End If

            If keyPath.ToLower().EndsWith("dropTarget") Then

                Dim dropTargetKey As RegistryKey

                Try
                    dropTargetKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If dropTargetKey Is Nothing Then Exit Sub
                    value = dropTargetKey.GetValue("", "")

                    If value = "" Then

                        ' An empty drop target value is queued on its own; a non-empty value is
                        ' queued only when it is verb-like and unregistered.
                        EnqueueProbeItem(ChrW(45), keyPath, "", "", "", "")
                    ElseIf value.StartsWith("") AndAlso value.EndsWith("") Then

                        If Not IsRegisteredVerb(value) Then
                            EnqueueProbeItem(Microsoft.VisualBasic.ChrW(45), keyPath, "", value, "", "")
                        End If
                    End If
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

            End If

        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Walks depth-first in the same order as ScanShellSubKeys, but with no try around each child,
    ''' so a non-abort exception in the loop stops the remaining siblings at this level and is
    ''' logged by the inner catch.
    ''' </summary>
    Private Sub ScanHandlerSubKeys(ByVal keyPath As String)

        Dim parentKey As RegistryKey
        Dim subName As String
        Dim subNames() As String
        Dim index As Integer

        Try

            Try
                parentKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)

                ' Leaves the walk of this subtree without error when the key is gone, for example
                ' when it was removed after its parent listed it.
                If parentKey Is Nothing = True Then Exit Sub

                subNames = parentKey.GetSubKeyNames()

                index = 0
                While index < subNames.Length

                    subName = subNames(index)

                    CheckHandlerEntry(keyPath + ChrW(92) + subName)

                    ScanHandlerSubKeys(keyPath + ChrW(92) + subName)

                    ' Runs after each child's whole subtree, so an abort is noticed between
                    ' siblings rather than only at the top level.
                    CheckRunning()

                    index += 1
                End While
            Catch ex As AbortSignal
                Throw
            Catch ex As Exception
                ErrorLogger.c(ex)
            End Try

        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Checks shellnew and DefaultIcon keys under Folder verbs and queues items with "-" as the
    ''' first field. An empty value is queued as it is, and any other value only when it resolves to
    ''' a target path.
    ''' </summary>
    Private Sub CheckExtensionEntry(ByVal keyPath As String)

        Dim value As String

        Try

            If keyPath.ToLower().EndsWith("shellnew") Then

                Dim shellNewKey As RegistryKey

                Try
                    shellNewKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If shellNewKey Is Nothing Then Exit Sub
                    value = shellNewKey.GetValue("", "")

                    If value = "" Then

                        EnqueueProbeItem(Microsoft.VisualBasic.ChrW(45), keyPath, "", "", "", "")
                    Else

                        ' A one-character final segment is dropped before the path check, e.g.
                        ' "C:\Tools\app.exe\1" has file name "1" and becomes "C:\Tools\app.exe".
                        If System.IO.Path.GetFileName(value).Length() = 1 Then

                            value = System.IO.Path.GetDirectoryName(value)
                        End If

                        If ExecutablePathResolver.IsTargetPath(value) Then

                            EnqueueProbeItem(ChrW(45), keyPath, "", value, "", "")
                        End If
                    End If
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

            End If

            If keyPath.ToLower().EndsWith("DefaultIcon") Then

                Dim iconKey As RegistryKey

                Try
                    iconKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    If iconKey Is Nothing Then Exit Sub
                    value = iconKey.GetValue("", "")

                    ' An empty icon value is queued as it is; any other value is queued only when
                    ' IsTargetPath accepts it, with no trimming like the shellnew branch above.
                    If value = "" Then

                        EnqueueProbeItem(ChrW(45), keyPath, "", "", "", "")
                    ElseIf ExecutablePathResolver.IsTargetPath(value) Then

                        EnqueueProbeItem(ChrW(45), keyPath, "", value, "", "")
                    End If
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

            End If

        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Walks depth-first like the other walkers, checking each child and then recursing into it.
    ''' There is no try around each child, so a non-abort exception ends this level's loop;
    ''' CheckExtensionEntry logs its own errors.
    ''' </summary>
    Private Sub ScanExtensionSubKeys(ByVal keyPath As String)

        Dim parentKey As Microsoft.Win32.RegistryKey
        Dim subName As String
        Dim subNames() As String
        Dim index As Integer

        Try

            parentKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
            If parentKey Is Nothing = False Then
                subNames = parentKey.GetSubKeyNames()

                index = 0
                While index < subNames.Length
                    subName = subNames(index)
                    CheckExtensionEntry(keyPath + ChrW(92) + subName)
                    ScanExtensionSubKeys(keyPath + ChrW(92) + subName)
                    CheckRunning()
                    index += 1
                End While

            End If
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Entry point overridden from RegistryProbeBase; the whole scan runs synchronously inside this
    ''' call, and an AbortSignal from CheckRunning travels up out of it.
    ''' </summary>
    Protected Overrides Sub Execute()
        ScanShellKeys()
    End Sub

End Class
