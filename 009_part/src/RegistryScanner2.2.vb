' Walks HKEY_CLASSES_ROOT and two HKEY_CURRENT_USER branches. It checks each key's default value,
' String values and subkeys against the registry itself and passes findings to SendReport. Execute
' first runs ScanCurrentUser, which sorts each top-level ClassesRoot key into a check and then
' walks one CurrentUser branch. It then runs ScanCurrentUserValues, which checks value data and
' value names under a second CurrentUser branch. The recursive walkers pass results back through
' the fields cr, cs and ct, which callers reset before a walk and read after it, while af and ah
' hold the current key name and opened key between calls. Most handlers rethrow StopScanException
' to the caller and log any other exception through ErrorLog.c, then move on to the next key or
' value.
Imports Microsoft.Win32

Public Class RegistryScanner2
    Inherits ErrorReporterBase

    ''' <summary>
    ''' Returns True when ClassesRoot has a key at the prefixed keyName. It returns False when there
    ''' is none or when opening it throws anything other than StopScanException, which propagates.
    ''' </summary>
    Private Shared Function ClassKeyExists(ByVal keyName As String) As Boolean
        Dim result As Boolean

        Try
            If Registry.ClassesRoot.OpenSubKey(Module1.a("", 7) + keyName) Is Nothing Then Return False

            result = True
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
            result = False
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Reads every String-kind value of the ClassesRoot key keyName into ag. Each time ag is
    ''' non-empty it sets cr, so the caller knows the tree held data, and it reports the value with
    ''' message 2229 when KeyNameValidator.c accepts it.
    ''' </summary>
    Private Sub ScanClassValues(ByVal keyName As String)
        Me.q(Module1.a("", 7) + keyName)
        Me.k()
        Try
            Me.ah = Registry.ClassesRoot.OpenSubKey(keyName)

            If Me.ah IsNot Nothing Then
                Dim valueNames As String() = Me.ah.GetValueNames()

                Dim i As Integer = 0
                While i < valueNames.Length
                    Dim text As String = valueNames(i)
                    ' Each value is read in its own Try, so one unreadable value is logged and the
                    ' loop carries on with the next name.
                    Try
                        If Me.ah.GetValueKind(text) = RegistryValueKind.[String] Then
                            Me.ag = CStr(Me.ah.GetValue(text, ""))
                        End If
                    Catch ex As StopScanException
                        Throw
                    Catch ex As Exception
                        ErrorLog.c(ex)
                    End Try

                    If Me.ag <> "" Then
                        Me.cr = True
                        If KeyNameValidator.c(Me.ag) Then
                            Me.SendReport(Module1.a("", 7), keyName, text, Me.ag, Localizator.SG.Tr(Module1.a("", 7), 2229))
                        End If
                    End If
                    i += 1
                End While
            End If
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Visits every descendant of keyName in pre-order: each child path goes through
    ''' ScanClassValues and is then recursed into before the next sibling. For children B and C of
    ''' A, the order is A+B, B's subtree, A+C, then C's subtree. A missing key ends that branch
    ''' without a report.
    ''' </summary>
    Private Sub ScanClassSubKeys(ByVal keyName As String)
        Try
            Dim registryKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyName)

            If registryKey IsNot Nothing Then
                Dim subKeyNames As String() = registryKey.GetSubKeyNames()

                Dim i As Integer = 0
                While i < subKeyNames.Length
                    Dim text As String = subKeyNames(i)
                    Me.ScanClassValues(keyName + Module1.a("", 13) + text)
                    Me.ScanClassSubKeys(keyName + Module1.a("", 13) + text)
                    Me.k()
                    i += 1
                End While
            End If
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stores in ct whether HasNoValues reports the CurrentUser key as having none; ScanUserSubKeys
    ''' reads ct to decide whether to keep walking.
    ''' </summary>
    Private Sub CheckUserKeyValues(ByVal keyName As String)
        Me.ct = Me.HasNoValues(Registry.CurrentUser, keyName)
    End Sub

    ''' <summary>
    ''' Walks the CurrentUser subtree under keyName only while ct stays True, so ct must be True on
    ''' entry or the loop exits at once. Example: A has children B and C, and B has values. ct turns
    ''' False, B's own loop exits before its first child, A's loop exits before reaching C, and the
    ''' caller sees ct False.
    ''' </summary>
    Private Sub ScanUserSubKeys(ByVal keyName As String)
        Try
            Dim registryKey As RegistryKey = Registry.CurrentUser.OpenSubKey(keyName)

            If registryKey IsNot Nothing Then
                For Each text As String In registryKey.GetSubKeyNames()
                    ' Checked before each child, so the first key found with values stops every
                    ' enclosing loop of the recursion as well.
                    If Not Me.ct Then Exit For
                    Me.CheckUserKeyValues(keyName + Module1.a("", 7) + text)
                    Me.ScanUserSubKeys(keyName + Module1.a("", 7) + text)
                    Me.k()
                Next
            End If
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Checks one ClassesRoot key, with a separate message number for each finding. The
    ''' default-value, emptiness and subkey checks run only when the lowercased keyName ends with
    ''' the Module1.a string. The String-value pass at the end runs for every keyName.
    ''' </summary>
    Private Sub ScanClassKey(ByVal keyName As String)
        Me.q(Module1.a("", 15) + keyName)
        Me.k()

        Try
            ' text stays empty when the key is missing or its default value cannot be read, so the
            ' checks below treat both cases like an empty default.
            Dim text As String = ""

            Try
                Dim registryKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyName)
                If registryKey IsNot Nothing Then
                    text = CStr(registryKey.GetValue("", ""))
                End If
            Catch ex As Exception
                ErrorLog.c(ex)
            End Try

            Try
                If keyName.ToLower().EndsWith(Module1.a("", 15)) AndAlso text = "" Then
                    Me.SendReport(Module1.a("", 15), keyName, "", "", Localizator.SG.Tr(Module1.a("", 15), 2210))
                End If

                If keyName.ToLower().EndsWith(Module1.a("", 15)) AndAlso text = "" Then
                    Me.SendReport(Module1.a("", 15), keyName, "", "", Localizator.SG.Tr(Module1.a("", 15), 2230))
                End If

                If keyName.ToLower().EndsWith(Module1.a("", 15)) Then
                    If text = "" Then
                        Me.SendReport(Module1.a("", 15), keyName, "", "", Localizator.SG.Tr(Module1.a("", 15), 2231))
                    ElseIf text.StartsWith(Module1.a("", 15)) AndAlso text.EndsWith(Module1.a("", 15)) AndAlso Not ClassKeyExists(text) Then
                        Me.SendReport(Module1.a("", 15), keyName, "", "", Localizator.SG.Tr(Module1.a("", 15), 2232))
                    End If
                End If

                If keyName.ToLower().EndsWith(Module1.a("", 15)) Then
                    If text = "" Then
                        Me.SendReport(Module1.a("", 15), keyName, "", "", Localizator.SG.Tr(Module1.a("", 15), 2233))
                    ElseIf Registry.ClassesRoot.OpenSubKey(text) Is Nothing Then
                        Me.SendReport(Module1.a("", 15), keyName, "", text, Localizator.SG.Tr(Module1.a("", 15), 2234))
                    End If
                End If

                If keyName.ToLower().EndsWith(Module1.a("", 15)) AndAlso Me.IsRegistryKeyEmpty(Registry.ClassesRoot, keyName) Then
                    Me.SendReport(Module1.a("", 15), keyName, "", "", Localizator.SG.Tr(Module1.a("", 15), 2235))
                End If

                If keyName.ToLower().EndsWith(Module1.a("", 15)) AndAlso Me.IsRegistryKeyEmpty(Registry.ClassesRoot, keyName) Then
                    Me.SendReport(Module1.a("", 15), keyName, "", "", Localizator.SG.Tr(Module1.a("", 15), 2236))
                End If

                If keyName.ToLower().EndsWith(Module1.a("", 15)) AndAlso Me.IsRegistryKeyEmpty(Registry.ClassesRoot, keyName) Then
                    Me.SendReport(Module1.a("", 15), keyName, "", "", Localizator.SG.Tr(Module1.a("", 15), 2237))
                End If

                If keyName.ToLower().EndsWith(Module1.a("", 15)) AndAlso Me.IsRegistryKeyEmpty(Registry.ClassesRoot, keyName) Then
                    Me.SendReport(Module1.a("", 15), keyName, "", "", Localizator.SG.Tr(Module1.a("", 15), 2238))
                End If

                ' Each subkey is checked one of two ways. A name that starts and ends with the
                ' Module1.a strings must exist as a prefixed ClassesRoot key. Any other subkey
                ' must have a default value, and that value, if delimited the same way, must also
                ' exist as a prefixed key.
                If keyName.ToLower().EndsWith(Module1.a("", 15)) Then
                    Dim classKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyName)

                    If classKey IsNot Nothing Then
                        For Each subKeyName As String In classKey.GetSubKeyNames()
                            If subKeyName.StartsWith(Module1.a("", 15)) AndAlso subKeyName.EndsWith(Module1.a("", 15)) Then
                                If Registry.ClassesRoot.OpenSubKey(Module1.a("", 15) + subKeyName) Is Nothing Then
                                    Me.SendReport(Module1.a("", 15), keyName + Module1.a("", 15) + subKeyName, "", "", Module1.a("", 15))
                                End If
                            Else
                                Dim subKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyName + Module1.a("", 15) + subKeyName)

                                If subKey IsNot Nothing Then
                                    ' text is reused here and no longer holds the parent's default
                                    ' value; nothing after this loop reads it.
                                    text = CStr(subKey.GetValue("", ""))

                                    If text = "" Then
                                        Me.SendReport(Module1.a("", 15), keyName + Module1.a("", 15) + subKeyName, "", "", Module1.a("", 15))
                                    ElseIf text.StartsWith(Module1.a("", 15)) AndAlso text.EndsWith(Module1.a("", 15)) AndAlso Registry.ClassesRoot.OpenSubKey(Module1.a("", 15) + text) Is Nothing Then
                                        Me.SendReport(Module1.a("", 15), keyName + Module1.a("", 15) + subKeyName, "", text, Module1.a("", 15))
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Catch ex As StopScanException
                Throw
            Catch ex As Exception
                ErrorLog.c(ex)
            End Try

            ' This pass mirrors ScanClassValues over the same shared ah and ag fields, but it sets
            ' cs instead of cr and reports with message 2239.
            Me.ah = Registry.ClassesRoot.OpenSubKey(keyName)

            If Me.ah IsNot Nothing Then
                For Each valueName As String In Me.ah.GetValueNames()
                    Try
                        If Me.ah.GetValueKind(valueName) = RegistryValueKind.[String] Then
                            Me.ag = CStr(Me.ah.GetValue(valueName, ""))
                        End If
                    Catch ex As StopScanException
                        Throw
                    Catch ex As Exception
                        ErrorLog.c(ex)
                    End Try

                    If Me.ag <> "" Then
                        Me.cs = True
                        If KeyNameValidator.c(Me.ag) Then
                            Me.SendReport(Module1.a("", 15), keyName, valueName, Me.ag, Localizator.SG.Tr(Module1.a("", 15), 2239))
                        End If
                    End If
                Next
            End If
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same pre-order walk as ScanClassSubKeys, but each descendant goes through ScanClassKey, so
    ''' cs ends True if any key in the tree had a non-empty String value.
    ''' </summary>
    Private Sub ScanClassKeyTree(ByVal keyName As String)
        Try
            Dim registryKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyName)

            If registryKey IsNot Nothing Then
                Dim subKeyNames As String() = registryKey.GetSubKeyNames()

                Dim i As Integer = 0
                While i < subKeyNames.Length
                    Dim text As String = subKeyNames(i)
                    Me.ScanClassKey(keyName + Module1.a("", 13) + text)
                    Me.ScanClassKeyTree(keyName + Module1.a("", 13) + text)
                    Me.k()
                    i += 1
                End While
            End If
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The two passes run one after the other, and both overwrite the shared fields af and ah as
    ''' they go.
    ''' </summary>
    Protected Overrides Sub Execute()
        Me.ScanCurrentUser()
        Me.ScanCurrentUserValues()
    End Sub

    ''' <summary>
    ''' Runs two passes. The first classifies every top-level ClassesRoot key; the second checks
    ''' each child of one CurrentUser key for emptiness or for a subtree with no values.
    ''' </summary>
    Public Sub ScanCurrentUser()
        Me.q(Module1.a("", 16))
        Me.k()

        Try
            ' Each key is handled inside its own Try, so a failure on one top-level key is logged
            ' and the loop moves on to the next.
            For Each text As String In Registry.ClassesRoot.GetSubKeyNames()
                Me.af = text

                Try
                    ' The eight lowercased comparisons exclude matching key names from the scan
                    ' entirely; such a key gets no check and no report.
                    If Me.af.ToLower() <> Module1.a("", 16) AndAlso Me.af.ToLower() <> Module1.a("", 16) AndAlso Me.af.ToLower() <> Module1.a("", 16) AndAlso Me.af.ToLower() <> Module1.a("", 16) AndAlso Me.af.ToLower() <> Module1.a("", 16) AndAlso Me.af.ToLower() <> Module1.a("", 16) AndAlso Me.af.ToLower() <> Module1.a("", 16) AndAlso Me.af.ToLower() <> Module1.a("", 16) Then
                        Me.q(Module1.a("", 16) + Me.af)
                        Me.k()

                        ' There are three outcomes. An empty key is reported. A key whose name
                        ' starts with the Module1.a string has its default value or its value tree
                        ' checked. Any other key goes through ScanClassKey and ScanClassKeyTree.
                        If Me.IsRegistryKeyEmpty(Registry.ClassesRoot, Me.af) Then
                            Me.SendReport(Module1.a("", 16), Me.af, "", "", Module1.a("", 16))
                        ElseIf Me.af.StartsWith(Module1.a("", 16)) Then
                            Me.ah = Registry.ClassesRoot.OpenSubKey(Me.af)

                            If Me.ah IsNot Nothing Then
                                ' A non-empty default is treated as a ClassesRoot key name and
                                ' reported when no such key exists; an empty default instead
                                ' triggers a walk of the key's values.
                                If Me.ah.GetValue("", "") <> "" Then
                                    If Registry.ClassesRoot.OpenSubKey(CStr(Me.ah.GetValue("", ""))) Is Nothing Then
                                        Me.SendReport(Module1.a("", 16), Me.af, "", CStr(Me.ah.GetValue("", "")), Module1.a("", 16))
                                    End If
                                Else
                                    ' cr is cleared before the walk so that only values found in
                                    ' this key's tree can set it. If it is still False afterwards,
                                    ' no non-empty String value was found and message 2240 is
                                    ' sent.
                                    Me.cr = False
                                    Me.ScanClassValues(Me.af)
                                    Me.ScanClassSubKeys(Me.af)

                                    If Not Me.cr Then
                                        Me.SendReport(Module1.a("", 16), Me.af, "", "", Localizator.SG.Tr(Module1.a("", 16), 2240))
                                    End If
                                End If
                            End If
                        Else
                            ' cs works the same way for ScanClassKey and ScanClassKeyTree, with
                            ' message 2241 when it stays False.
                            Me.cs = False
                            Me.ScanClassKey(Me.af)
                            Me.ScanClassKeyTree(Me.af)

                            If Not Me.cs Then
                                Me.SendReport(Module1.a("", 16), Me.af, "", "", Localizator.SG.Tr(Module1.a("", 16), 2241))
                            End If
                        End If
                    End If
                Catch ex As StopScanException
                    Throw
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try
            Next
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try

        Me.q(Module1.a("", 16))
        Me.k()

        Try
            Dim registryKey As RegistryKey = Registry.CurrentUser.OpenSubKey(Module1.a("", 16))

            If registryKey IsNot Nothing Then
                For Each text As String In registryKey.GetSubKeyNames()
                    Me.af = text

                    Try
                        Me.q(Module1.a("", 16) + Me.af)
                        Me.k()

                        ' Empty children are reported at once. Non-empty children with no values
                        ' of their own are walked by ScanUserSubKeys and reported only if no
                        ' descendant had values.
                        If Me.IsRegistryKeyEmpty(Registry.CurrentUser, Module1.a("", 16) + Me.af) Then
                            Me.SendReport(Module1.a("", 16), Module1.a("", 16) + Me.af, "", "", Module1.a("", 16))
                        ElseIf Me.HasNoValues(Registry.CurrentUser, Module1.a("", 16) + Me.af) Then
                            Me.ScanUserSubKeys(Module1.a("", 16) + Me.af)

                            If Me.ct Then
                                Me.SendReport(Module1.a("", 16), Module1.a("", 16) + Me.af, "", "", Module1.a("", 16))
                            End If

                            ' Restores ct to True, which ScanUserSubKeys needs on entry for the
                            ' next child.
                            Me.ct = True
                        End If
                    Catch ex As StopScanException
                        Throw
                    Catch ex As Exception
                        ErrorLog.c(ex)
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
    ''' For each child of one CurrentUser key, two subkeys under it are checked: the first subkey's
    ''' value data and the second subkey's value names must match ClassesRoot keys. A child where
    ''' neither subkey exists with values is reported itself.
    ''' </summary>
    Public Sub ScanCurrentUserValues()
        Me.q(Module1.a("", 13))
        Me.k()

        Try
            Me.ah = Registry.CurrentUser.OpenSubKey(Module1.a("", 13))
            ' When the key is missing, the method returns after only the q and k calls and sends
            ' no report.
            If Me.ah Is Nothing Then Return

            Dim subKeyNames As String() = Me.ah.GetSubKeyNames()
            Dim i As Integer = 0
            While i < subKeyNames.Length
                ' flag and flag2 start False for every child and record whether each of the two
                ' subkeys was found with values.
                Dim flag As Boolean = False
                Dim flag2 As Boolean = False
                Me.af = subKeyNames(i)
                Me.q(Module1.a("", 13) + Me.af)
                Me.k()

                Dim registryKey As RegistryKey

                Try
                    registryKey = Registry.CurrentUser.OpenSubKey(Module1.a("", 13) + Me.af + Module1.a("", 13))

                    If registryKey IsNot Nothing AndAlso Not Me.HasNoValues(Registry.CurrentUser, Module1.a("", 13) + Me.af + Module1.a("", 13)) Then
                        flag = True

                        For Each text As String In registryKey.GetValueNames()
                            Try
                                ' One value name, compared lowercased, is skipped. Every other
                                ' value's data is read as a string, reported when empty, and
                                ' otherwise looked up as a prefixed ClassesRoot key.
                                If text.ToLower() <> Module1.a("", 13) Then
                                    ' CStr turns numeric data into text, while data it cannot
                                    ' convert throws and is logged by the per-value handler,
                                    ' leaving that value unreported.
                                    Dim value As String = CStr(registryKey.GetValue(text, ""))

                                    If value = "" Then
                                        Me.SendReport(Module1.a("", 13), Module1.a("", 13) + Me.af + Module1.a("", 13), text, "", Module1.a("", 13))
                                    ElseIf Registry.ClassesRoot.OpenSubKey(Module1.a("", 13) + value) Is Nothing Then
                                        Me.SendReport(Module1.a("", 13), Module1.a("", 13) + Me.af + Module1.a("", 13), text, value, Module1.a("", 13))
                                    End If
                                End If
                            Catch ex As StopScanException
                                Throw
                            Catch ex As Exception
                                ErrorLog.c(ex)
                            End Try
                        Next
                    End If
                Catch ex As StopScanException
                    Throw
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try

                Try
                    registryKey = Registry.CurrentUser.OpenSubKey(Module1.a("", 13) + Me.af + Module1.a("", 13))

                    If registryKey IsNot Nothing AndAlso Not Me.HasNoValues(Registry.CurrentUser, Module1.a("", 13) + Me.af + Module1.a("", 13)) Then
                        flag2 = True

                        For Each text2 As String In registryKey.GetValueNames()
                            Try
                                ' Here the value names, not their data, are opened directly as
                                ' ClassesRoot keys, and a name with no matching key is reported
                                ' with empty data.
                                If Registry.ClassesRoot.OpenSubKey(text2) Is Nothing Then
                                    Me.SendReport(Module1.a("", 13), Module1.a("", 13) + Me.af + Module1.a("", 13), text2, "", Module1.a("", 13))
                                End If
                            Catch ex As StopScanException
                                Throw
                            Catch ex As Exception
                                ErrorLog.c(ex)
                            End Try
                        Next
                    End If
                Catch ex As StopScanException
                    Throw
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try

                ' Example: the first subkey is missing and the second exists but HasNoValues
                ' reports it as having none. Both flags stay False, so the child path itself is
                ' reported once.
                If Not flag AndAlso Not flag2 Then
                    Me.SendReport(Module1.a("", 13), Module1.a("", 13) + Me.af, "", "", Module1.a("", 13))
                End If

                i += 1
            End While
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    Public Sub New()
    End Sub
End Class
