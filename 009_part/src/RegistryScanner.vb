' Walks the classes-root and current-user registry hives, checks that keys, default values and
' value data point at class keys that exist, and reports each problem or launchable command string
' through Notify. Run calls ScanCurrentUserRoot and then ScanCurrentUserValues. The first picks
' one check per top-level class key and, for the deeper checks, recurses through
' ScanClassValuesTree, ScanClassKeyTree or ScanCurrentUserTree. Those recursive helpers pass
' results back only through the shared flags cs, ct and cu, which the caller resets before a walk
' and reads after it, so that order must be kept. Catch blocks mostly rethrow RetryableException
' and hand other exceptions to ErrorLogger.c, then carry on with the next key or value.
Imports Microsoft.Win32
Imports Localizator

Public Class RegistryScanner
    Inherits RegistryProbeBase

    Public Sub New()
        MyBase.New()
    End Sub

    ' Methods
    Private Shared Function ClassKeyExists(ByVal name As String) As Boolean
        Try
            If Registry.ClassesRoot.OpenSubKey("" & name) Is Nothing Then
                Return False
            End If
            ClassKeyExists = True
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
            ClassKeyExists = False
        End Try
    End Function

    ''' <summary>
    ''' Reads every value of one classes-root key. Each value whose kind is String and whose data is
    ''' not empty sets cs, which tells the caller that a string value was found somewhere in the
    ''' tree. Strings that CommandPathResolver.IsLaunchableTarget accepts are also reported with
    ''' text 2229. A key with only DWORD values, for example, leaves ag empty for each value and cs
    ''' unchanged.
    ''' </summary>
    Private Sub ScanClassValues(ByVal keyPath As String)
        q("" & keyPath)
        k()
        Try
            ah = Registry.ClassesRoot.OpenSubKey(keyPath)
            If ah IsNot Nothing Then
                For Each valueName As String In ah.GetValueNames()
                    ' Cleared for each value, so a non-string or unreadable value never inherits
                    ' the previous value's data.
                    ag = ""
                    Try
                        If ah.GetValueKind(valueName) = RegistryValueKind.String Then
                            ag = CStr(ah.GetValue(valueName, ""))
                        End If
                    Catch ex As RetryableException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                    If ag <> "" Then
                        cs = True
                        If CommandPathResolver.IsLaunchableTarget(ag) Then
                            Notify("", keyPath, valueName, ag, Translator.Tr("", 2229))
                        End If
                    End If
                Next
            End If
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first walk below keyPath: each child is scanned with ScanClassValues and then
    ''' descended into. For a key K with child A and grandchild A\B, the order is A, then A\B. K
    ''' itself is not scanned here, which is why ScanCurrentUserRoot calls ScanClassValues on it
    ''' first.
    ''' </summary>
    Private Sub ScanClassValuesTree(ByVal keyPath As String)
        Dim key As RegistryKey
        Try
            key = Registry.ClassesRoot.OpenSubKey(keyPath)
            If key IsNot Nothing Then
                For Each subKeyName As String In key.GetSubKeyNames()
                    ScanClassValues(keyPath & "" & subKeyName)
                    ScanClassValuesTree(keyPath & "" & subKeyName)
                    k()
                Next
            End If
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the HasDefaultValue result for this current-user key in cu, which ScanCurrentUserTree
    ''' reads to decide whether to keep walking.
    ''' </summary>
    Private Sub CheckUserDefaultValue(ByVal keyPath As String)
        cu = HasDefaultValue(Registry.CurrentUser, keyPath)
    End Sub

    ''' <summary>
    ''' Walks current-user subkeys depth first, storing each child's HasDefaultValue result in cu.
    ''' Once any key gives False, the walk stops and every enclosing level exits on its next
    ''' iteration. cu still True afterwards means each checked key had a default value. With no
    ''' subkeys, cu keeps whatever it held on entry.
    ''' </summary>
    Private Sub ScanCurrentUserTree(ByVal keyPath As String)
        Dim key As RegistryKey
        Try
            key = Registry.CurrentUser.OpenSubKey(keyPath)
            If key IsNot Nothing Then
                For Each subKeyName As String In key.GetSubKeyNames()
                    ' Tested before the next child, so a False from the previous child or from
                    ' anywhere inside its subtree ends this level.
                    If Not cu Then
                        Exit For
                    End If
                    CheckUserDefaultValue(keyPath & "" & subKeyName)
                    ScanCurrentUserTree(keyPath & "" & subKeyName)
                    k()
                Next
            End If
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Checks one classes-root key by the suffix of its lowercased path. Some suffixes require a
    ''' non-empty default value, some also require that value to name an existing class key, some
    ''' are reported whenever HasNamedValue is true, and one marks a list whose subkeys are checked
    ''' one by one. Afterwards each non-empty String value sets ct and launchable ones are reported
    ''' with text 2239, the same value pass that ScanClassValues makes with cs.
    ''' </summary>
    Private Sub ScanClassKey(ByVal keyPath As String)
        Dim classKey As RegistryKey
        Dim defaultValue As String
        Dim listKey As RegistryKey
        Dim entryKey As RegistryKey

        q("" & keyPath)
        k()
        Try
            ' Stays empty when the key is missing or unreadable, so the suffix checks below then
            ' report the key as lacking a default value.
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
                If keyPath.ToLower.EndsWith("") Then
                    If defaultValue = "" Then
                        Notify("", keyPath, "", "", Translator.Tr("", 2210))
                    End If
                End If

                If keyPath.ToLower.EndsWith("") Then
                    If defaultValue = "" Then
                        Notify("", keyPath, "", "", Translator.Tr("", 2230))
                    End If
                End If

                If keyPath.ToLower.EndsWith("") Then
                    If defaultValue = "" Then
                        Notify("", keyPath, "", "", Translator.Tr("", 2231))
                    ElseIf defaultValue.StartsWith("") AndAlso defaultValue.EndsWith("") Then
                        If Not ClassKeyExists(defaultValue) Then
                            Notify("", keyPath, "", "", Translator.Tr("", 2232))
                        End If
                    End If
                End If

                If keyPath.ToLower.EndsWith("") Then
                    If defaultValue = "" Then
                        Notify("", keyPath, "", "", Translator.Tr("", 2233))
                    ElseIf Registry.ClassesRoot.OpenSubKey(defaultValue) Is Nothing Then
                        Notify("", keyPath, "", defaultValue, Translator.Tr("", 2234))
                    End If
                End If

                ' These four checks report a key only when its path has the given suffix and
                ' HasNamedValue is true for it.
                If keyPath.ToLower.EndsWith("") AndAlso HasNamedValue(Registry.ClassesRoot, keyPath) Then
                    Notify("", keyPath, "", "", Translator.Tr("", 2235))
                End If

                If keyPath.ToLower.EndsWith("") AndAlso HasNamedValue(Registry.ClassesRoot, keyPath) Then
                    Notify("", keyPath, "", "", Translator.Tr("", 2236))
                End If

                If keyPath.ToLower.EndsWith("") AndAlso HasNamedValue(Registry.ClassesRoot, keyPath) Then
                    Notify("", keyPath, "", "", Translator.Tr("", 2237))
                End If

                If keyPath.ToLower.EndsWith("") AndAlso HasNamedValue(Registry.ClassesRoot, keyPath) Then
                    Notify("", keyPath, "", "", Translator.Tr("", 2238))
                End If

                ' List key: a subkey name with the delimiters is itself treated as a class
                ' reference and must exist. Any other subkey must have a default value, and if
                ' that value has the delimiters it must exist as a class key too.
                If keyPath.ToLower.EndsWith("") Then
                    listKey = Registry.ClassesRoot.OpenSubKey(keyPath)
                    If listKey IsNot Nothing Then
                        For Each subKeyName As String In listKey.GetSubKeyNames()
                            If subKeyName.StartsWith("") AndAlso subKeyName.EndsWith("") Then
                                If Registry.ClassesRoot.OpenSubKey("" & subKeyName) Is Nothing Then
                                    Notify("", keyPath & "" & subKeyName, "", "", "")
                                End If
                            Else
                                entryKey = Registry.ClassesRoot.OpenSubKey(keyPath & "" & subKeyName)
                                If entryKey IsNot Nothing Then
                                    ' Overwrites defaultValue with the entry's own default; the
                                    ' outer key's default is not read again after this point.
                                    defaultValue = CStr(entryKey.GetValue("", ""))
                                    If defaultValue = "" Then
                                        Notify("", keyPath & "" & subKeyName, "", "", "")
                                    ElseIf defaultValue.StartsWith("") AndAlso defaultValue.EndsWith("") Then
                                        If Registry.ClassesRoot.OpenSubKey("" & defaultValue) Is Nothing Then
                                            Notify("", keyPath & "" & subKeyName, "", defaultValue, "")
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Catch ex As RetryableException
                Throw
            Catch ex As Exception
                ErrorLogger.c(ex)
            End Try

            ' Runs even when the suffix checks failed, since their exceptions were caught above.
            ah = Registry.ClassesRoot.OpenSubKey(keyPath)
            If ah IsNot Nothing Then
                For Each valueName As String In ah.GetValueNames()
                    ag = ""
                    Try
                        If ah.GetValueKind(valueName) = RegistryValueKind.String Then
                            ag = CStr(ah.GetValue(valueName, ""))
                        End If
                    Catch ex As RetryableException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                    If ag <> "" Then
                        ' Set for any non-empty string, launchable or not, so the caller's 2241
                        ' report only fires for a tree with no such value at all.
                        ct = True
                        If CommandPathResolver.IsLaunchableTarget(ag) Then
                            Notify("", keyPath, valueName, ag, Translator.Tr("", 2239))
                        End If
                    End If
                Next
            End If
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same depth-first order as ScanClassValuesTree, but applies ScanClassKey to each descendant.
    ''' A missing start key returns without touching ct.
    ''' </summary>
    Private Sub ScanClassKeyTree(ByVal keyPath As String)
        Dim key As RegistryKey
        Try
            key = Registry.ClassesRoot.OpenSubKey(keyPath)
            If key Is Nothing Then
                Return
            End If
            For Each subKeyName As String In key.GetSubKeyNames()
                ScanClassKey(keyPath & "" & subKeyName)
                ScanClassKeyTree(keyPath & "" & subKeyName)
                k()
            Next
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Classes-root checks run before the per-subkey current-user value checks. Both methods reuse
    ''' ah, but neither reads a result the other leaves behind.
    ''' </summary>
    Protected Overrides Sub Run()
        ScanCurrentUserRoot()
        ScanCurrentUserValues()
    End Sub

    ''' <summary>
    ''' Runs two passes. The first visits each top-level classes-root key whose lowercased name is
    ''' none of eight excluded names. The second visits each subkey of a fixed current-user key and
    ''' reports it when HasNamedValue holds, or when it has a default value and so does every
    ''' descendant the walk checks.
    ''' </summary>
    Public Sub ScanCurrentUserRoot()
        Dim userKey As RegistryKey

        q("")
        k()
        Try
            For Each af In Registry.ClassesRoot.GetSubKeyNames()
                Try
                    If af.ToLower <> "" AndAlso
                       af.ToLower <> "" AndAlso
                       af.ToLower <> "" AndAlso
                       af.ToLower <> "" AndAlso
                       af.ToLower <> "" AndAlso
                       af.ToLower <> "" AndAlso
                       af.ToLower <> "" AndAlso
                       af.ToLower <> "" Then
                        q("" & af)
                        k()
                        ' Three cases, tried in order. If HasNamedValue is true, the key is
                        ' reported at once. A name with the checked prefix must either have a
                        ' default value naming an existing class key or, with no default value, at
                        ' least one non-empty string value somewhere in its tree. Any other name
                        ' gets the full ScanClassKey check over its tree and is reported with 2241
                        ' if no non-empty string value turned up.
                        If HasNamedValue(Registry.ClassesRoot, af) Then
                            Notify("", af, "", "", "")
                        ElseIf af.StartsWith("") Then
                            ah = Registry.ClassesRoot.OpenSubKey(af)
                            If ah IsNot Nothing Then
                                If ah.GetValue("", "") <> "" Then
                                    If Registry.ClassesRoot.OpenSubKey(CStr(ah.GetValue("", ""))) Is Nothing Then
                                        Notify("", af, "", CStr(ah.GetValue("", "")), "")
                                    End If
                                Else
                                    ' Reset before the walk because ScanClassValues only ever sets
                                    ' cs to True; without this, a value found under an earlier key
                                    ' would hide the lack of one here.
                                    cs = False
                                    ScanClassValues(af)
                                    ScanClassValuesTree(af)
                                    If Not cs Then
                                        Notify("", af, "", "", Translator.Tr("", 2240))
                                    End If
                                End If
                            End If
                        Else
                            ' Same reset for ct, which only ScanClassKey sets.
                            ct = False
                            ScanClassKey(af)
                            ScanClassKeyTree(af)
                            If Not ct Then
                                Notify("", af, "", "", Translator.Tr("", 2241))
                            End If
                        End If
                    End If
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

        q("")
        k()
        Try
            userKey = Registry.CurrentUser.OpenSubKey("")
            If userKey Is Nothing Then
                Return
            End If
            For Each af In userKey.GetSubKeyNames()
                Try
                    q("" & af)
                    k()
                    If HasNamedValue(Registry.CurrentUser, "" & af) Then
                        Notify("", "" & af, "", "", "")
                    ElseIf HasDefaultValue(Registry.CurrentUser, "" & af) Then
                        ScanCurrentUserTree("" & af)
                        If cu Then
                            Notify("", "" & af, "", "", "")
                        End If
                        ' Restores cu after the walk, which may have left it False; otherwise the
                        ' next subkey's walk would stop at its first child.
                        cu = True
                    End If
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
    ''' For each subkey af of a fixed current-user key, runs two checks on two fixed child keys of
    ''' af, each only when the child opens and HasDefaultValue is false for it. The first requires
    ''' each value, apart from one excluded name, to have data naming an existing class key. The
    ''' second requires each value name itself to be an existing class key. If neither check ran, af
    ''' is reported, for example when both child keys are missing.
    ''' </summary>
    Public Sub ScanCurrentUserValues()
        Dim checkedNamedValues As Boolean
        Dim checkedClassValues As Boolean
        Dim valueData As String
        Dim valueKey As RegistryKey

        q("")
        k()
        Try
            ah = Registry.CurrentUser.OpenSubKey("")
            If ah Is Nothing Then
                Return
            End If
            For Each af In ah.GetSubKeyNames()
                ' Reset for each subkey, so one subkey's checks never count for the next.
                checkedNamedValues = False
                checkedClassValues = False
                q("" & af)
                k()

                Try
                    valueKey = Registry.CurrentUser.OpenSubKey("" & af & "")
                    If valueKey IsNot Nothing Then
                        If Not HasDefaultValue(Registry.CurrentUser, "" & af & "") Then
                            checkedNamedValues = True
                            For Each valueName As String In valueKey.GetValueNames()
                                Try
                                    If valueName.ToLower <> "" Then
                                        valueData = CStr(valueKey.GetValue(valueName, ""))
                                        ' Empty data is reported without a target; non-empty data
                                        ' that does not open as a class key is reported together
                                        ' with the data.
                                        If valueData = "" Then
                                            Notify("", "" & af & "", valueName, "", "")
                                        ElseIf Registry.ClassesRoot.OpenSubKey("" & valueData) Is Nothing Then
                                            Notify("", "" & af & "", valueName, valueData, "")
                                        End If
                                    End If
                                Catch ex As RetryableException
                                    Throw
                                Catch ex As Exception
                                    ErrorLogger.c(ex)
                                End Try
                            Next
                        End If
                    End If
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

                Try
                    valueKey = Registry.CurrentUser.OpenSubKey("" & af & "")
                    If valueKey IsNot Nothing Then
                        If Not HasDefaultValue(Registry.CurrentUser, "" & af & "") Then
                            checkedClassValues = True
                            For Each valueName As String In valueKey.GetValueNames()
                                Try
                                    ' Here the value name, not its data, is looked up in the
                                    ' classes root, with no literal prepended.
                                    If Registry.ClassesRoot.OpenSubKey(valueName) Is Nothing Then
                                        Notify("", "" & af & "", valueName, "", "")
                                    End If
                                Catch ex As RetryableException
                                    Throw
                                Catch ex As Exception
                                    ErrorLogger.c(ex)
                                End Try
                            Next
                        End If
                    End If
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

                ' A check counts as run even if its value loop later logged an error, because each
                ' flag is set before the values are read.
                If Not checkedNamedValues AndAlso Not checkedClassValues Then
                    Notify("", "" & af, "", "", "")
                End If
            Next
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub
End Class
