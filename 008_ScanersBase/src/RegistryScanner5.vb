' Scans HKEY_CLASSES_ROOT and part of HKEY_CURRENT_USER for entries judged empty, unresolved or
' otherwise broken, and reports each through AddItem with a category, key path, value name, value
' data and message. ScanRegistry runs ScanRegistryRoots and then ScanUserRegistry.
' ScanRegistryRoots sends each top-level ClassesRoot key either to a value walk
' (CheckClassesRootValues with the recursive CheckClassesRootSubKeys) or to a key walk
' (CheckClassesRootKey with the recursive CheckClassesRootKeySubKeys), then walks CurrentUser
' children with CheckCurrentUserSubKeys. The three Boolean fields are reset by the caller before a
' walk, changed deep inside the recursion and read only after it returns; main_key, main_value and
' CurrentKeyName are not declared here and are overwritten by several methods. AbortException is
' always rethrown, while any other exception is logged so the scan continues.
Imports Microsoft.Win32

Public Class RegistryScanner5
    Inherits ScanBase

#Region "Fields"
    ''' <summary>
    ''' Set True by CheckClassesRootValues on any non-empty String value in the walked tree;
    ''' ScanRegistryRoots clears it before a walk and reports the key when it is still False
    ''' afterwards.
    ''' </summary>
    Private ValuesFound As Boolean
    ''' <summary>
    ''' Same role as ValuesFound, but set by CheckClassesRootKey during the key walk and read by
    ''' ScanRegistryRoots afterwards.
    ''' </summary>
    Private KeyValuesFound As Boolean
    ''' <summary>
    ''' Set True by ScanRegistryRoots before a CurrentUser walk, then overwritten by
    ''' CheckCurrentUserKey for each visited key; once a visited key has no subkeys it turns False
    ''' and every enclosing loop in CheckCurrentUserSubKeys exits at its next check.
    ''' </summary>
    Private SubKeysFound As Boolean
#End Region

#Region "Functions"

#Region "Checks if Key Exists"
    ''' <summary>
    ''' Tells whether ClassesRoot has a key at a fixed decoded prefix joined to SubKey. A non-abort
    ''' error is logged and reported as False, so an unreadable key is treated by the caller as
    ''' missing.
    ''' </summary>
    Private Shared Function CheckKeyExists( _
 ByVal SubKey As String) _
 As Boolean

        Try
            ' Select Case True runs the first Case whose expression is True, so this is a plain
            ' if/else on whether OpenSubKey returned Nothing.
            Select Case True
                Case Registry.ClassesRoot.OpenSubKey([Module].Decrypt("", 17) & SubKey) Is Nothing
                    Return False
                Case Else
                    Return True
            End Select
        Catch my_e As AbortException
            Throw
        Catch my_e As System.Exception
            ErrorLogger.WriteToLog(my_e)
            Return False
        End Try

    End Function
#End Region

#Region "Check ClassesRoot Values"
    ''' <summary>
    ''' Reads every value of one ClassesRoot key, keeps only String-kind values, sets ValuesFound on
    ''' any non-empty one and reports those that SystemPathChecker.IsProtectedPath accepts. It
    ''' leaves main_key and main_value holding this key's last state.
    ''' </summary>
    Private Sub CheckClassesRootValues( _
    ByVal SubKeyPath As String)
        AddTrace([Module].Decrypt("", 12) & SubKeyPath)
        UpdateProgress()
        Dim SubKeyItem As String
        Dim SubKeys() As String
        Dim i As Integer
        Try
            main_key = Registry.ClassesRoot.OpenSubKey(SubKeyPath)
            If main_key Is Nothing Then Exit Sub
            SubKeys = main_key.GetValueNames
            For i = 0 To SubKeys.Length - 1
                SubKeyItem = SubKeys(i)
                ' Cleared for each value so that a failed or non-String read leaves it empty and
                ' the value is skipped, instead of reusing the previous value's text.
                main_value = ""
                Try
                    ' Only RegistryValueKind.String is read; ExpandString, MultiString, DWord,
                    ' Binary and other kinds never count toward ValuesFound.
                    If main_key.GetValueKind(SubKeyItem) = RegistryValueKind.String Then main_value = CStr(main_key.GetValue(SubKeyItem, ""))
                Catch my_e As AbortException
                    Throw
                Catch my_e As System.Exception
                    ErrorLogger.WriteToLog(my_e)
                End Try
                ' A blank value, including a blank unnamed default, neither sets ValuesFound nor
                ' gets path-checked.
                If main_value <> "" Then
                    ValuesFound = True
                    If SystemPathChecker.IsProtectedPath(main_value) Then
                        AddItem([Module].Decrypt("", 12), SubKeyPath, SubKeyItem, main_value, Localizator.SG.[Get](2229, [Module].Decrypt("", 12), New Object() {}))
                    End If
                End If
            Next

        Catch my_e As AbortException
            Throw
        Catch my_e As System.Exception
            ErrorLogger.WriteToLog(my_e)
        End Try
    End Sub
#End Region

#Region "Check ClassesRoot SubKeys"
    ''' <summary>
    ''' Depth-first walk: for each child, the child's values are checked and then its own children,
    ''' so every descendant of RegistryPath reaches CheckClassesRootValues once. RegistryPath itself
    ''' is not checked here, which is why ScanRegistryRoots checks it first. A key that cannot be
    ''' opened silently ends its branch.
    ''' </summary>
    Private Sub CheckClassesRootSubKeys( _
        ByVal RegistryPath As String)
        Dim key As Microsoft.Win32.RegistryKey
        Dim SubKeys As String()
        Dim i As Integer
        Dim ItemName As String
        Try
            key = Registry.ClassesRoot.OpenSubKey(RegistryPath)
            If key Is Nothing Then Exit Sub
            SubKeys = key.GetSubKeyNames
            For i = 0 To SubKeys.Length - 1
                ItemName = SubKeys(i)
                CheckClassesRootValues(RegistryPath & [Module].Decrypt("", 4) & ItemName)
                CheckClassesRootSubKeys(RegistryPath & [Module].Decrypt("", 4) & ItemName)
                UpdateProgress()
            Next
        Catch my_e As AbortException
            Throw
        Catch my_e As System.Exception
            ErrorLogger.WriteToLog(my_e)
        End Try
    End Sub
#End Region

#Region "Check CurrentUser Key"
    ''' <summary>
    ''' Records only whether this key has subkeys; nothing is reported here.
    ''' </summary>
    Private Sub CheckCurrentUserKey(ByVal SubKeyPath As String)
        SubKeysFound = HasSubKeys(Registry.CurrentUser, SubKeyPath)
    End Sub
#End Region

#Region "Check CurrentUser SubKeys"
    ''' <summary>
    ''' Walks CurrentUser depth-first like CheckClassesRootSubKeys, but tests SubKeysFound before
    ''' each child so the walk unwinds at every level after the first key found without subkeys.
    ''' </summary>
    Private Sub CheckCurrentUserSubKeys(ByVal RegistryPath As String)
        Dim key As Microsoft.Win32.RegistryKey
        Dim SubKeys As String()
        Dim i As Integer
        Dim ItemName As String
        Try
            key = Registry.CurrentUser.OpenSubKey(RegistryPath)
            If key Is Nothing Then Exit Sub
            SubKeys = key.GetSubKeyNames
            For i = 0 To SubKeys.Length - 1
                ItemName = SubKeys(i)
                ' Checked before visiting the child, so after a nested call turns the flag False
                ' the remaining siblings at this level are skipped too.
                If Not SubKeysFound Then Exit For
                CheckCurrentUserKey(RegistryPath & [Module].Decrypt("", 6) & ItemName)
                CheckCurrentUserSubKeys(RegistryPath & [Module].Decrypt("", 6) & ItemName)
                UpdateProgress()
            Next
        Catch my_e As AbortException
            Throw
        Catch my_e As System.Exception
            ErrorLogger.WriteToLog(my_e)
        End Try
    End Sub
#End Region

#Region "Check ClassesRoot Key"
    ''' <summary>
    ''' Applies a series of rules to one ClassesRoot key, each gated on a lowercased path-suffix
    ''' test: a blank default, a default naming a key that does not exist, an empty key, and
    ''' children with broken defaults. It then scans the key's String values as
    ''' CheckClassesRootValues does, but sets KeyValuesFound and uses message 2239.
    ''' </summary>
    Private Sub CheckClassesRootKey(ByVal SubKeyPath As String)
        AddTrace([Module].Decrypt("", 12) & SubKeyPath)
        UpdateProgress()
        Dim Keys(), ValueNames() As String
        Dim key, DefaultKey, NextLevelKey As Microsoft.Win32.RegistryKey
        Dim DefaultValue, ItemName, ValueName As String
        Dim i As Integer
        Try
            ' Starts empty so that a missing key or failed read leaves "", which then triggers the
            ' blank-default rules below.
            DefaultValue = ""
            Try
                DefaultKey = Registry.ClassesRoot.OpenSubKey(SubKeyPath)
                If DefaultKey IsNot Nothing Then DefaultValue = CStr(DefaultKey.GetValue("", ""))
            Catch my_e As System.Exception
                ErrorLogger.WriteToLog(my_e)
            End Try
            Try
                ' Only the path is lowercased before the suffix test; the rules in this block
                ' share one Try, so an exception in one rule skips all later rules but not the
                ' value scan at the end.
                If SubKeyPath.ToLower.EndsWith([Module].Decrypt("", 12)) AndAlso DefaultValue = "" Then
                    AddItem([Module].Decrypt("", 12), SubKeyPath, "", "", Localizator.SG.[Get](2210, [Module].Decrypt("", 12), New Object() {}))
                End If
                If SubKeyPath.ToLower.EndsWith([Module].Decrypt("", 12)) AndAlso DefaultValue = "" Then
                    AddItem([Module].Decrypt("", 12), SubKeyPath, "", "", Localizator.SG.[Get](2230, [Module].Decrypt("", 12), New Object() {}))
                End If
                If SubKeyPath.ToLower.EndsWith([Module].Decrypt("", 12)) Then
                    If DefaultValue = "" Then
                        AddItem([Module].Decrypt("", 12), SubKeyPath, "", "", Localizator.SG.[Get](2231, [Module].Decrypt("", 12), New Object() {}))
                    ElseIf DefaultValue.StartsWith([Module].Decrypt("", 12)) AndAlso DefaultValue.EndsWith([Module].Decrypt("", 12)) AndAlso Not CheckKeyExists(DefaultValue) Then
                        AddItem([Module].Decrypt("", 12), SubKeyPath, "", "", Localizator.SG.[Get](2232, [Module].Decrypt("", 12), New Object() {}))
                    End If
                End If
                If SubKeyPath.ToLower.EndsWith([Module].Decrypt("", 12)) Then
                    If DefaultValue = "" Then
                        AddItem([Module].Decrypt("", 12), SubKeyPath, "", "", Localizator.SG.[Get](2233, [Module].Decrypt("", 12), New Object() {}))
                    ElseIf Registry.ClassesRoot.OpenSubKey(DefaultValue) Is Nothing Then
                        AddItem([Module].Decrypt("", 12), SubKeyPath, "", DefaultValue, Localizator.SG.[Get](2234, [Module].Decrypt("", 12), New Object() {}))
                    End If
                End If
                ' IsKeyEmpty is called on the same key as the rules above, so an empty key can be
                ' reported under several messages.
                If SubKeyPath.ToLower.EndsWith([Module].Decrypt("", 12)) AndAlso IsKeyEmpty(Registry.ClassesRoot, SubKeyPath) Then
                    AddItem([Module].Decrypt("", 12), SubKeyPath, "", "", Localizator.SG.[Get](2235, [Module].Decrypt("", 12), New Object() {}))
                End If
                If SubKeyPath.ToLower.EndsWith([Module].Decrypt("", 12)) AndAlso IsKeyEmpty(Registry.ClassesRoot, SubKeyPath) Then
                    AddItem([Module].Decrypt("", 12), SubKeyPath, "", "", Localizator.SG.[Get](2236, [Module].Decrypt("", 12), New Object() {}))
                End If
                If SubKeyPath.ToLower.EndsWith([Module].Decrypt("", 12)) AndAlso IsKeyEmpty(Registry.ClassesRoot, SubKeyPath) Then
                    AddItem([Module].Decrypt("", 12), SubKeyPath, "", "", Localizator.SG.[Get](2237, [Module].Decrypt("", 12), New Object() {}))
                End If
                If SubKeyPath.ToLower.EndsWith([Module].Decrypt("", 12)) AndAlso IsKeyEmpty(Registry.ClassesRoot, SubKeyPath) Then
                    AddItem([Module].Decrypt("", 12), SubKeyPath, "", "", Localizator.SG.[Get](2238, [Module].Decrypt("", 12), New Object() {}))
                End If
                ' For each child: a name wrapped in the markers is looked up under a prefix and
                ' reported if absent; any other child is opened and reported when its default is
                ' blank, or when the default is wrapped and its prefixed key is absent.
                If SubKeyPath.ToLower.EndsWith([Module].Decrypt("", 12)) Then
                    key = Registry.ClassesRoot.OpenSubKey(SubKeyPath)
                    If key IsNot Nothing Then
                        Keys = key.GetSubKeyNames
                        For i = 0 To Keys.Length - 1
                            ItemName = Keys(i)
                            If ItemName.StartsWith([Module].Decrypt("", 12)) AndAlso ItemName.EndsWith([Module].Decrypt("", 12)) Then
                                If Registry.ClassesRoot.OpenSubKey([Module].Decrypt("", 12) & ItemName) Is Nothing Then
                                    AddItem([Module].Decrypt("", 12), SubKeyPath & [Module].Decrypt("", 12) & ItemName, "", "", [Module].Decrypt("", 12))
                                End If
                            Else
                                NextLevelKey = Registry.ClassesRoot.OpenSubKey(SubKeyPath & [Module].Decrypt("", 12) & ItemName)
                                If NextLevelKey IsNot Nothing Then
                                    ' Reuses DefaultValue, so after this loop it holds the last
                                    ' child's default, not this key's; the value scan below does
                                    ' not read it.
                                    DefaultValue = CStr(NextLevelKey.GetValue("", ""))
                                    If DefaultValue = "" Then
                                        AddItem([Module].Decrypt("", 12), SubKeyPath & [Module].Decrypt("", 12) & ItemName, "", "", [Module].Decrypt("", 12))
                                    ElseIf DefaultValue.StartsWith([Module].Decrypt("", 12)) AndAlso DefaultValue.EndsWith([Module].Decrypt("", 12)) AndAlso Registry.ClassesRoot.OpenSubKey([Module].Decrypt("", 12) & DefaultValue) Is Nothing Then
                                        AddItem([Module].Decrypt("", 12), SubKeyPath & [Module].Decrypt("", 12) & ItemName, "", DefaultValue, [Module].Decrypt("", 12))
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Catch my_e As AbortException
                Throw
            Catch my_e As System.Exception
                ErrorLogger.WriteToLog(my_e)
            End Try
            ' Runs whatever the rules above found; a missing key exits with KeyValuesFound
            ' unchanged.
            main_key = Registry.ClassesRoot.OpenSubKey(SubKeyPath)
            If main_key Is Nothing Then Exit Sub
            ValueNames = main_key.GetValueNames
            For i = 0 To ValueNames.Length - 1
                ValueName = ValueNames(i)
                ' Cleared for each value so that a failed or non-String read is skipped rather
                ' than carrying over the previous value.
                main_value = ""
                Try
                    If main_key.GetValueKind(ValueName) = RegistryValueKind.String Then main_value = CStr(main_key.GetValue(ValueName, ""))
                Catch my_e As AbortException
                    Throw
                Catch my_e As System.Exception
                    ErrorLogger.WriteToLog(my_e)
                End Try
                If main_value <> "" Then
                    ' Any non-empty String value anywhere in the walked tree is enough to keep
                    ' ScanRegistryRoots from reporting the top-level key.
                    KeyValuesFound = True
                    If SystemPathChecker.IsProtectedPath(main_value) Then
                        AddItem([Module].Decrypt("", 12), SubKeyPath, ValueName, main_value, Localizator.SG.[Get](2239, [Module].Decrypt("", 12), New Object() {}))
                    End If
                End If
            Next

        Catch my_e As AbortException
            Throw
        Catch my_e As System.Exception
            ErrorLogger.WriteToLog(my_e)
        End Try
    End Sub
#End Region

#Region "Check ClassesRoot Key SubKeys"
    ''' <summary>
    ''' Same depth-first walk as CheckClassesRootSubKeys, but every descendant is passed to
    ''' CheckClassesRootKey; the top key is checked by the caller beforehand.
    ''' </summary>
    Private Sub CheckClassesRootKeySubKeys(ByVal RegistryPath As String)
        Dim key As Microsoft.Win32.RegistryKey
        Dim SubKeys As String()
        Dim i As Integer
        Dim ItemName As String
        Try
            key = Registry.ClassesRoot.OpenSubKey(RegistryPath)
            If key Is Nothing Then Exit Sub
            SubKeys = key.GetSubKeyNames
            For i = 0 To SubKeys.Length - 1
                ItemName = SubKeys(i)
                CheckClassesRootKey(RegistryPath & [Module].Decrypt("", 7) & ItemName)
                CheckClassesRootKeySubKeys(RegistryPath & [Module].Decrypt("", 7) & ItemName)
                UpdateProgress()
            Next
        Catch my_e As AbortException
            Throw
        Catch my_e As System.Exception
            ErrorLogger.WriteToLog(my_e)
        End Try
    End Sub
#End Region

#Region "Scan"
    ''' <summary>
    ''' Scans the registry
    ''' </summary>
    Protected Overrides Sub ScanRegistry()
        ' ScanRegistryRoots returns early when its CurrentUser key is missing, but that only ends
        ' that method, so ScanUserRegistry still runs.
        ScanRegistryRoots()
        ScanUserRegistry()
    End Sub

#Region "ScanRegistryRoots"
    ''' <summary>
    ''' First phase covers ClassesRoot top-level keys; second phase covers children of one
    ''' CurrentUser key. Each key has its own Try, so one failing key is logged and the loop moves
    ''' on to the next.
    ''' </summary>
    Public Sub ScanRegistryRoots()
        Dim Keys As String()
        Dim UserKeys As String()
        Dim i As Integer
        Dim key As Microsoft.Win32.RegistryKey
        AddTrace([Module].Decrypt("", 13))
        UpdateProgress()
        Try
            Keys = Registry.ClassesRoot.GetSubKeyNames
            For i = 0 To Keys.Length - 1
                CurrentKeyName = Keys(i)
                Try
                    ' Seven key names are skipped by exact match after lowercasing the key name.
                    If CurrentKeyName.ToLower = [Module].Decrypt("", 13) Then Continue For
                    If CurrentKeyName.ToLower = [Module].Decrypt("", 13) Then Continue For
                    If CurrentKeyName.ToLower = [Module].Decrypt("", 13) Then Continue For
                    If CurrentKeyName.ToLower = [Module].Decrypt("", 13) Then Continue For
                    If CurrentKeyName.ToLower = [Module].Decrypt("", 13) Then Continue For
                    If CurrentKeyName.ToLower = [Module].Decrypt("", 13) Then Continue For
                    If CurrentKeyName.ToLower = [Module].Decrypt("", 13) Then Continue For
                    AddTrace([Module].Decrypt("", 13) & CurrentKeyName)
                    UpdateProgress()
                    ' Three-way choice: an empty key is reported outright; a key whose name starts
                    ' with the decoded prefix is judged by its default or its values; every other
                    ' key goes through the key walk.
                    If IsKeyEmpty(Registry.ClassesRoot, CurrentKeyName) Then
                        AddItem([Module].Decrypt("", 13), CurrentKeyName, "", "", [Module].Decrypt("", 13))
                    ElseIf CurrentKeyName.StartsWith([Module].Decrypt("", 13)) Then
                        main_key = Registry.ClassesRoot.OpenSubKey(CurrentKeyName)
                        If main_key IsNot Nothing Then
                            ' The default is compared as text. When it is non-empty the key is
                            ' judged only by whether that default exists as a ClassesRoot path,
                            ' and its values and subkeys are not walked.
                            If main_key.GetValue("", "") <> "" Then
                                If Registry.ClassesRoot.OpenSubKey(CStr(main_key.GetValue("", ""))) Is Nothing Then
                                    AddItem([Module].Decrypt("", 13), CurrentKeyName, "", CStr(main_key.GetValue("", "")), [Module].Decrypt("", 13))
                                End If
                            Else
                                ' Cleared before the walk so that only this key's tree can set it;
                                ' for example, a key whose only value, anywhere in its tree, is a
                                ' blank String is reported with message 2240.
                                ValuesFound = False
                                CheckClassesRootValues(CurrentKeyName)
                                CheckClassesRootSubKeys(CurrentKeyName)
                                If Not ValuesFound Then
                                    AddItem([Module].Decrypt("", 13), CurrentKeyName, "", "", Localizator.SG.[Get](2240, [Module].Decrypt("", 13), New Object() {}))
                                End If
                            End If
                        End If
                    Else
                        ' Cleared before the key walk; message 2241 is added when no non-empty
                        ' String value exists in the key or any descendant.
                        KeyValuesFound = False
                        CheckClassesRootKey(CurrentKeyName)
                        CheckClassesRootKeySubKeys(CurrentKeyName)
                        If Not KeyValuesFound Then
                            AddItem([Module].Decrypt("", 13), CurrentKeyName, "", "", Localizator.SG.[Get](2241, [Module].Decrypt("", 13), New Object() {}))
                        End If
                    End If
                Catch my_e As AbortException
                    Throw
                Catch my_e As System.Exception
                    ErrorLogger.WriteToLog(my_e)
                End Try
            Next
        Catch my_e As AbortException
            Throw
        Catch my_e As System.Exception
            ErrorLogger.WriteToLog(my_e)
        End Try
        AddTrace([Module].Decrypt("", 13))
        UpdateProgress()
        Try
            key = Registry.CurrentUser.OpenSubKey([Module].Decrypt("", 13))
            ' Exit Sub here skips only the rest of this method.
            If key Is Nothing Then Exit Sub
            UserKeys = key.GetSubKeyNames
            For i = 0 To UserKeys.Length - 1
                CurrentKeyName = UserKeys(i)
                Try
                    AddTrace([Module].Decrypt("", 13) & CurrentKeyName)
                    UpdateProgress()
                    ' An empty key is reported; a key with subkeys is walked and reported if
                    ' SubKeysFound survives as True; a key with values but no subkeys is neither
                    ' walked nor reported.
                    If IsKeyEmpty(Registry.CurrentUser, [Module].Decrypt("", 13) & CurrentKeyName) Then
                        AddItem([Module].Decrypt("", 13), [Module].Decrypt("", 13) & CurrentKeyName, "", "", [Module].Decrypt("", 13))
                    ElseIf HasSubKeys(Registry.CurrentUser, [Module].Decrypt("", 13) & CurrentKeyName) Then
                        ' Must be True before the walk, because CheckCurrentUserSubKeys stops as
                        ' soon as it sees False.
                        SubKeysFound = True
                        CheckCurrentUserSubKeys([Module].Decrypt("", 13) & CurrentKeyName)
                        If SubKeysFound Then
                            AddItem([Module].Decrypt("", 13), [Module].Decrypt("", 13) & CurrentKeyName, "", "", [Module].Decrypt("", 13))
                        End If
                    End If
                Catch my_e As AbortException
                    Throw
                Catch my_e As System.Exception
                    ErrorLogger.WriteToLog(my_e)
                End Try
            Next
        Catch my_e As AbortException
            Throw
        Catch my_e As System.Exception
            ErrorLogger.WriteToLog(my_e)
        End Try
    End Sub
#End Region

#Region "ScanUserRegistry"
    ''' <summary>
    ''' For each child of one CurrentUser key, two sub-paths under it are examined. In the first,
    ''' each value's data is looked up in ClassesRoot under a prefix, and blank or unresolved data
    ''' is reported. In the second, each value's name is looked up directly. If neither sub-path
    ''' both exists and has no subkeys, the child itself is reported.
    ''' </summary>
    Public Sub ScanUserRegistry()
        Dim keys As String()
        Dim i As Integer
        Dim FirstKeyChecked, SecondKeyChecked As Boolean
        Dim item_name, item_value, other_name As String
        Dim value_names As String()
        Dim j As Integer
        Dim other_names As String()
        Dim n As Integer
        Dim key As Microsoft.Win32.RegistryKey
        AddTrace([Module].Decrypt("", 2))
        UpdateProgress()
        Try
            main_key = Registry.CurrentUser.OpenSubKey([Module].Decrypt("", 2))
            If main_key Is Nothing Then Exit Sub
            keys = main_key.GetSubKeyNames
            For i = 0 To keys.Length - 1
                ' Reset for each child so a qualifying sub-path of one child cannot prevent the
                ' report at the end for the next.
                FirstKeyChecked = False
                SecondKeyChecked = False
                CurrentKeyName = keys(i)
                AddTrace([Module].Decrypt("", 2) & CurrentKeyName)
                UpdateProgress()
                Try
                    key = Registry.CurrentUser.OpenSubKey([Module].Decrypt("", 2) & CurrentKeyName & [Module].Decrypt("", 2))
                    ' The sub-path counts only when it opens and has no subkeys; otherwise its
                    ' values are ignored and FirstKeyChecked stays False.
                    If key IsNot Nothing AndAlso Not HasSubKeys(Registry.CurrentUser, [Module].Decrypt("", 2) & CurrentKeyName & [Module].Decrypt("", 2)) Then
                        FirstKeyChecked = True
                        value_names = key.GetValueNames
                        For j = 0 To value_names.Length - 1
                            item_name = value_names(j)
                            Try
                                ' One value name, compared after lowercasing, is never examined.
                                If item_name.ToLower <> [Module].Decrypt("", 2) Then
                                    ' CStr converts non-string data; a conversion failure is
                                    ' caught by the inner handler, so only that value is skipped.
                                    item_value = CStr(key.GetValue(item_name, ""))
                                    If item_value = "" Then
                                        AddItem([Module].Decrypt("", 2), [Module].Decrypt("", 2) & CurrentKeyName & [Module].Decrypt("", 2), item_name, "", [Module].Decrypt("", 2))
                                    ElseIf Registry.ClassesRoot.OpenSubKey([Module].Decrypt("", 2) & item_value) Is Nothing Then
                                        AddItem([Module].Decrypt("", 2), [Module].Decrypt("", 2) & CurrentKeyName & [Module].Decrypt("", 2), item_name, item_value, [Module].Decrypt("", 2))
                                    End If
                                End If
                            Catch my_e As AbortException
                                Throw
                            Catch my_e As System.Exception
                                ErrorLogger.WriteToLog(my_e)
                            End Try
                        Next
                    End If
                Catch my_e As AbortException
                    Throw
                Catch my_e As System.Exception
                    ErrorLogger.WriteToLog(my_e)
                End Try
                Try
                    key = Registry.CurrentUser.OpenSubKey([Module].Decrypt("", 2) & CurrentKeyName & [Module].Decrypt("", 2))
                    If key IsNot Nothing AndAlso Not HasSubKeys(Registry.CurrentUser, [Module].Decrypt("", 2) & CurrentKeyName & [Module].Decrypt("", 2)) Then
                        SecondKeyChecked = True
                        other_names = key.GetValueNames
                        For n = 0 To other_names.Length - 1
                            other_name = other_names(n)
                            Try
                                ' Only the value name is tested, as a ClassesRoot key path; the
                                ' value's data is never read here.
                                If Registry.ClassesRoot.OpenSubKey(other_name) Is Nothing Then
                                    AddItem([Module].Decrypt("", 2), [Module].Decrypt("", 2) & CurrentKeyName & [Module].Decrypt("", 2), other_name, "", [Module].Decrypt("", 2))
                                End If
                            Catch my_e As AbortException
                                Throw
                            Catch my_e As System.Exception
                                ErrorLogger.WriteToLog(my_e)
                            End Try
                        Next
                    End If
                Catch my_e As AbortException
                    Throw
                Catch my_e As System.Exception
                    ErrorLogger.WriteToLog(my_e)
                End Try
                ' Reached even if both Try blocks failed before setting their flags, so a child
                ' whose sub-paths could not be read is reported as well.
                If Not FirstKeyChecked AndAlso Not SecondKeyChecked Then
                    AddItem([Module].Decrypt("", 2), [Module].Decrypt("", 2) & CurrentKeyName, "", "", [Module].Decrypt("", 2))
                End If
            Next
        Catch my_e As AbortException
            Throw
        Catch my_e As System.Exception
            ErrorLogger.WriteToLog(my_e)
        End Try
    End Sub
#End Region

#End Region

#End Region
End Class
