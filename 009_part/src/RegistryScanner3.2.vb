' Looks for problems in the registry by walking HKEY_CLASSES_ROOT and parts of HKEY_CURRENT_USER,
' calling a with each key path, value name and data the checks pick out. RunScan runs
' ScanUserSettings and then ScanUserValues. ScanUserSettings sends each top-level ClassesRoot
' entry down one of three routes: a single check, a recursive walk through ScanKeyValues and
' ScanSubKeys, or one through CheckClassKey and ScanClassSubKeys. The recursive helpers share
' inherited fields with their caller: ag, af and ae hold the current key, value and name. The
' flags cs, ct and cu carry results back up, so each one must be set before its walk starts and
' read after it ends.
Imports Microsoft.Win32
Imports Localizator

Public Class RegistryScanner3
    Inherits ScannerBase

    ''' <summary>
    ''' Returns True only when OpenSubKey finds the ClassesRoot key; a missing key and any exception
    ''' both give False, so callers can't tell the two apart.
    ''' </summary>
    Private Shared Function HasClassKey(ByVal okl As String) As Boolean
        Const KLsof1 = 12
        Try
            If Registry.ClassesRoot.OpenSubKey(Module1.a("", KLsof1) & okl) Is Nothing Then
                Return False
            End If
            Return True
        Catch ex As Exception
            ErrorLogger.c(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads each value of one ClassesRoot key and hands every non-empty string value to
    ''' ValueChecker.c. ScanSubKeys calls this for each descendant key, and ScanUserSettings calls
    ''' it for the top key.
    ''' </summary>
    Private Sub ScanKeyValues(ByVal okl As String)
        Const KLsof1 = 9
        q(Module1.a("", KLsof1) & okl)
        k()

        Try
            Dim namestr As String
            ' ag is a shared field, so this overwrites whatever key a caller had left in it.
            ag = Registry.ClassesRoot.OpenSubKey(okl)
            If Not ag Is Nothing Then
                Dim arstring As String() = ag.GetValueNames()
                Dim IX As Integer = 0
                While IX < arstring.Length
                    namestr = arstring(IX)
                    ' af is cleared for each value, so a value whose kind or data can't be read
                    ' stays empty and is skipped below.
                    af = ""
                    Try
                        ' Only RegistryValueKind.String is read, so ExpandString, MultiString,
                        ' DWORD and binary values never reach the check.
                        If (ag.GetValueKind(namestr) = RegistryValueKind.String) Then
                            af = CStr(ag.GetValue(namestr, ""))
                        End If

                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try

                    If af <> "" Then
                        ' Setting cs here for any non-empty string, whether it passes
                        ' ValueChecker.c or not, lets ScanUserSettings see that the subtree held
                        ' at least one such value.
                        cs = True
                        If ValueChecker.c(af) Then
                            a(Module1.a("", KLsof1), okl, namestr, af, _
                                SG.Tr(Module1.a("", KLsof1), 2229))
                        End If
                    End If

                    IX += 1
                End While
            End If

        Catch ex As Exception
            ErrorLogger.c(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Depth-first walk of a ClassesRoot subtree. For a key with children A and B, the order is:
    ''' values of A, the whole subtree of A, values of B, then the subtree of B.
    ''' </summary>
    Private Sub ScanSubKeys(ByVal okl As String)
        Const KLsof1 = 10
        ' One Try spans the whole loop, so an exception stops the remaining siblings at this level
        ' only, and the caller's loop carries on.
        Try
            Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(okl)
            If Not key Is Nothing Then
                Dim arstring As String() = key.GetSubKeyNames()
                Dim IX As Integer = 0
                While IX < arstring.Length
                    Dim namestr As String = arstring(IX)
                    ScanKeyValues(okl & Module1.a("", KLsof1) & namestr)
                    ScanSubKeys(okl & Module1.a("", KLsof1) & namestr)

                    k()

                    IX += 1
                End While
            End If
        Catch ex As Exception
            ErrorLogger.c(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Replaces cu with the result of i for this key; ScanUserSubKeys reads cu to decide whether to
    ''' go on.
    ''' </summary>
    Private Sub CheckUserKey(ByVal okl As String)
        cu = i(Registry.CurrentUser, okl)
    End Sub

    ''' <summary>
    ''' Recursive walk of a CurrentUser subtree that stops once cu turns False. A missing key
    ''' returns at once.
    ''' </summary>
    Private Sub ScanUserSubKeys(ByVal okl As String)
        Const KLsof1 = 4
        Try
            Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey(okl)
            If key Is Nothing Then
                Exit Sub
            End If

            Dim arst As String() = key.GetSubKeyNames()
            Dim co As Integer = 0
            Dim namestr As String
            While co < arst.Length

                namestr = arst(co)

                ' CheckUserKey runs before the recursive call, so if it sets cu to False the child
                ' walk exits at its first subkey. Each parent level then exits at its next
                ' sibling, and the whole walk unwinds. If cu is already False on entry, nothing is
                ' checked.
                If (cu) Then
                    CheckUserKey(okl & Module1.a("", KLsof1) & namestr)
                    ScanUserSubKeys(okl & Module1.a("", KLsof1) & namestr)
                    k()
                Else
                    Exit Sub
                End If

                co += 1
            End While
        Catch ex As Exception
            ErrorLogger.c(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Checks one ClassesRoot key: its default value against several path endings, its subkeys, and
    ''' then its string values. ScanClassSubKeys calls it for every descendant, and ScanUserSettings
    ''' calls it for the top key.
    ''' </summary>
    Private Sub CheckClassKey(ByVal okl As String)
        Const KLsof1 = 9
        Dim st1 As String
        q(Module1.a("", KLsof1) & okl)
        k()

        Try
            ' st1 holds the key's default value (the unnamed value, read with the empty name), or
            ' "" when the key is missing or the read throws.
            st1 = ""
            Try
                Dim key1 As RegistryKey = Registry.ClassesRoot.OpenSubKey(okl)
                If Not key1 Is Nothing Then
                    st1 = CStr(key1.GetValue("", ""))
                End If
            Catch ex As Exception
                ErrorLogger.c(ex)
            End Try

            ' Each ending test is a separate If, so a path that matches several of them is checked
            ' by each. An exception here skips the remaining tests, but the value scan below still
            ' runs.
            Try
                If okl.ToLower().EndsWith(Module1.a("", KLsof1)) Then
                    If st1 = "" Then
                        a(Module1.a("", KLsof1), okl, "", "", SG.Tr(Module1.a("", KLsof1), 2210))
                    End If
                End If

                If okl.ToLower().EndsWith(Module1.a("", KLsof1)) Then
                    If st1 = "" Then
                        a(Module1.a("", KLsof1), okl, "", "", SG.Tr(Module1.a("", KLsof1), 2230))
                    End If
                End If

                If okl.ToLower().EndsWith(Module1.a("", KLsof1)) Then
                    If st1 = "" Then
                        a(Module1.a("", KLsof1), okl, "", "", SG.Tr(Module1.a("", KLsof1), 2231))
                    ElseIf st1.StartsWith(Module1.a("", KLsof1)) AndAlso st1.EndsWith(Module1.a("", KLsof1)) Then
                        If Not HasClassKey(st1) Then
                            a(Module1.a("", KLsof1), okl, "", "", SG.Tr(Module1.a("", KLsof1), 2232))
                        End If
                    End If
                End If

                If okl.ToLower().EndsWith(Module1.a("", KLsof1)) Then
                    If st1 = "" Then
                        a(Module1.a("", KLsof1), okl, "", "", SG.Tr(Module1.a("", KLsof1), 2233))
                    ElseIf Registry.ClassesRoot.OpenSubKey(st1) Is Nothing Then
                        a(Module1.a("", KLsof1), okl, "", st1, SG.Tr(Module1.a("", KLsof1), 2234))
                    End If
                End If

                If okl.ToLower().EndsWith(Module1.a("", KLsof1)) Then
                    If j(Registry.ClassesRoot, okl) Then
                        a(Module1.a("", KLsof1), okl, "", "", SG.Tr(Module1.a("", KLsof1), 2235))
                    End If
                End If

                If okl.ToLower().EndsWith(Module1.a("", KLsof1)) Then
                    If j(Registry.ClassesRoot, okl) Then
                        a(Module1.a("", KLsof1), okl, "", "", SG.Tr(Module1.a("", KLsof1), 2236))
                    End If
                End If

                If okl.ToLower().EndsWith(Module1.a("", KLsof1)) Then
                    If j(Registry.ClassesRoot, okl) Then
                        a(Module1.a("", KLsof1), okl, "", "", SG.Tr(Module1.a("", KLsof1), 2237))
                    End If
                End If

                If okl.ToLower().EndsWith(Module1.a("", KLsof1)) Then
                    If j(Registry.ClassesRoot, okl) Then
                        a(Module1.a("", KLsof1), okl, "", "", SG.Tr(Module1.a("", KLsof1), 2238))
                    End If
                End If

                ' Child names with the expected start and end are looked up under ClassesRoot
                ' after a prefix is added. Other children have their own default value read and
                ' checked the same way.
                If okl.ToLower().EndsWith(Module1.a("", KLsof1)) Then
                    Dim key2 As RegistryKey = Registry.ClassesRoot.OpenSubKey(okl)
                    If Not key2 Is Nothing Then
                        Dim arstring As String() = key2.GetSubKeyNames()
                        Dim IX As Integer = 0
                        Dim namestr As String
                        While IX < arstring.Length
                            namestr = arstring(IX)
                            If namestr.StartsWith(Module1.a("", KLsof1)) AndAlso namestr.EndsWith(Module1.a("", KLsof1)) Then
                                If Registry.ClassesRoot.OpenSubKey(Module1.a("", KLsof1) & namestr) Is Nothing Then
                                    a(Module1.a("", KLsof1), okl & Module1.a("", KLsof1) & namestr, "", "", Module1.a("", KLsof1))
                                End If
                            Else
                                Dim subKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(okl & Module1.a("", KLsof1) & namestr)
                                If Not subKey Is Nothing Then
                                    ' This reuses st1, so after the loop it no longer holds the
                                    ' parent's default value; nothing below reads it.
                                    st1 = CStr(subKey.GetValue("", ""))
                                    If st1 = "" Then
                                        a(Module1.a("", KLsof1), okl & Module1.a("", KLsof1) & namestr, "", "", Module1.a("", KLsof1))
                                    ElseIf st1.StartsWith(Module1.a("", KLsof1)) AndAlso st1.EndsWith(Module1.a("", KLsof1)) Then
                                        If Registry.ClassesRoot.OpenSubKey(Module1.a("", KLsof1) & st1) Is Nothing Then
                                            a(Module1.a("", KLsof1), okl & Module1.a("", KLsof1) & namestr, "", st1, Module1.a("", KLsof1))
                                        End If
                                    End If
                                End If
                            End If
                            IX += 1
                        End While
                    End If
                End If
            Catch ex As Exception
                ErrorLogger.c(ex)
            End Try

            ' The value scan sits outside the inner Try, so it runs even when the ending checks
            ' failed.
            ag = Registry.ClassesRoot.OpenSubKey(okl)
            If Not ag Is Nothing Then
                Dim arvalues As String() = ag.GetValueNames()
                Dim co As Integer = 0
                Dim valname As String
                While co < arvalues.Length
                    valname = arvalues(co)
                    af = ""
                    Try
                        If (ag.GetValueKind(valname) = RegistryValueKind.String) Then
                            af = CStr(ag.GetValue(valname, ""))
                        End If
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try

                    If af <> "" Then
                        ' ct is set for any non-empty string value, the same way cs is set in
                        ' ScanKeyValues; ScanUserSettings reads it after ScanClassSubKeys returns.
                        ct = True
                        If ValueChecker.c(af) Then
                            a(Module1.a("", KLsof1), okl, valname, af, SG.Tr(Module1.a("", KLsof1), 2239))
                        End If
                    End If

                    co += 1
                End While
            End If

        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same depth-first pattern as ScanSubKeys, but each descendant goes through CheckClassKey, so
    ''' ct can be set anywhere in the subtree.
    ''' </summary>
    Private Sub ScanClassSubKeys(ByVal okl As String)
        Const KLsof1 = 3
        Try
            Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(okl)
            If key Is Nothing Then
                Exit Sub
            End If

            Dim namestr As String

            Dim arstring As String() = key.GetSubKeyNames()
            Dim IX As Integer = 0
            While IX < arstring.Length
                namestr = arstring(IX)

                Me.CheckClassKey(okl & Module1.a("", KLsof1) & namestr)
                Me.ScanClassSubKeys(okl & Module1.a("", KLsof1) & namestr)

                k()

                IX += 1
            End While

        Catch ex As Exception
            ErrorLogger.c(ex)

        End Try

    End Sub


    ''' <summary>
    ''' ScanUserSettings runs first; ScanUserValues reuses the shared fields ag and ae and does not
    ''' depend on anything it left behind.
    ''' </summary>
    Protected Overrides Sub RunScan()
        ScanUserSettings()

        ScanUserValues()
    End Sub

    ''' <summary>
    ''' Two passes. The first runs over the top-level ClassesRoot names, apart from eight excluded
    ''' ones. The second runs over the subkeys of one CurrentUser key.
    ''' </summary>
    Public Sub ScanUserSettings()

        Const KLsof1 = 12
        q(Module1.a("", KLsof1))
        k()

        Try
            Dim arstring As String() = Registry.ClassesRoot.GetSubKeyNames()
            Dim co As Integer = 0
            While co < arstring.Length
                ' ae is the shared field for the current entry; it is overwritten on every
                ' iteration.
                ae = arstring(co)
                ' The Try is per entry, so one unreadable ClassesRoot entry is logged and the loop
                ' moves on to the next.
                Try
                    ' The name is lowercased before the eight comparisons, so an entry is skipped
                    ' when its lowercased form equals any one of them.
                    If ae.ToLower() <> Module1.a("", KLsof1) AndAlso _
                        ae.ToLower() <> Module1.a("", KLsof1) AndAlso _
                        ae.ToLower() <> Module1.a("", KLsof1) AndAlso _
                        ae.ToLower() <> Module1.a("", KLsof1) AndAlso _
                        ae.ToLower() <> Module1.a("", KLsof1) AndAlso _
                        ae.ToLower() <> Module1.a("", KLsof1) AndAlso _
                        ae.ToLower() <> Module1.a("", KLsof1) AndAlso _
                        ae.ToLower() <> Module1.a("", KLsof1) Then

                        q(Module1.a("", KLsof1) & ae)
                        k()

                        ' The branches don't overlap. An entry where j is True is passed straight
                        ' to a. Otherwise the name's start picks the default-value route or the
                        ' CheckClassKey route.
                        If j(Registry.ClassesRoot, ae) Then
                            a(Module1.a("", KLsof1), ae, "", "", Module1.a("", KLsof1))
                        ElseIf ae.StartsWith(Module1.a("", KLsof1)) Then
                            ag = Registry.ClassesRoot.OpenSubKey(ae)
                            If Not ag Is Nothing Then
                                ' A non-empty default value is treated as the name of another
                                ' ClassesRoot key, and a is called when that key doesn't exist.
                                If ag.GetValue("", "") <> "" Then
                                    If Registry.ClassesRoot.OpenSubKey(CStr(ag.GetValue("", ""))) Is Nothing Then
                                        a(Module1.a("", KLsof1), ae, "", CStr(ag.GetValue("", "")), Module1.a("", KLsof1))
                                    End If
                                Else
                                    ' cs must be cleared before the walk, because the helpers only
                                    ' ever set it to True. If it is still False afterwards, the
                                    ' subtree had no non-empty string value.
                                    cs = False
                                    ScanKeyValues(ae)
                                    ScanSubKeys(ae)
                                    If Not cs Then
                                        a(Module1.a("", KLsof1), ae, "", "", SG.Tr(Module1.a("", KLsof1), 2240))
                                    End If
                                End If
                            End If
                        Else
                            ' ct works like cs here: it is cleared before the walk and read
                            ' afterwards.
                            ct = False
                            CheckClassKey(ae)
                            ScanClassSubKeys(ae)
                            If Not ct Then
                                a(Module1.a("", KLsof1), ae, "", "", SG.Tr(Module1.a("", KLsof1), 2241))
                            End If
                        End If
                    End If

                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

                co += 1
            End While
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        ' Second pass: subkeys of a CurrentUser key are handled with i, j and the cu-driven walk.
        q(Module1.a("", KLsof1))
        k()

        Dim key As RegistryKey
        Try
            key = Registry.CurrentUser.OpenSubKey(Module1.a("", KLsof1))
            If Not key Is Nothing Then
                Dim arstring1 As String() = key.GetSubKeyNames()
                Dim co1 As Integer = 0
                While co1 < arstring1.Length
                    ae = arstring1(co1)
                    Try
                        q(Module1.a("", KLsof1) & ae)
                        k()

                        If j(Registry.CurrentUser, Module1.a("", KLsof1) & ae) Then
                            a(Module1.a("", KLsof1), Module1.a("", KLsof1) & ae, "", "", Module1.a("", KLsof1))
                        ElseIf i(Registry.CurrentUser, Module1.a("", KLsof1) & ae) Then
                            ScanUserSubKeys(Module1.a("", KLsof1) & ae)
                            If cu Then
                                a(Module1.a("", KLsof1), Module1.a("", KLsof1) & ae, "", "", Module1.a("", KLsof1))
                            End If
                            ' cu is set back to True after each such entry, so one entry's False
                            ' result doesn't stop the next entry's walk.
                            cu = True
                        End If

                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try

                    co1 += 1
                End While
            End If
        Catch ex As Exception
            ErrorLogger.c(ex)
            ' A failure opening or listing the root key ends the pass; per-entry failures are
            ' caught inside the loop instead.
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' For each subkey of one CurrentUser key, checks two nested keys built from ae. If neither of
    ''' them was examined, a is called for the entry itself.
    ''' </summary>
    Public Sub ScanUserValues()
        Const KLsof1 = 16
        q(Module1.a("", KLsof1))
        k()

        Try
            ag = Registry.CurrentUser.OpenSubKey(Module1.a("", KLsof1))
            If ag Is Nothing Then
                ' When the root key is missing the pass ends with nothing reported.
                Exit Sub
            End If

            Dim arstring As String() = ag.GetSubKeyNames()
            Dim co As Integer = 0
            While co < arstring.Length
                ' Both flags are declared inside the loop, so they start False for every entry.
                Dim ZMNSKKK As Boolean = False
                Dim ZNKNFIND As Boolean = False
                ae = arstring(co)

                q(Module1.a("", KLsof1) & ae)
                k()

                Dim kprrrrr As RegistryKey
                Try
                    kprrrrr = Registry.CurrentUser.OpenSubKey(Module1.a("", KLsof1) & ae & Module1.a("", KLsof1))
                    If Not kprrrrr Is Nothing Then
                        ' The first nested key is examined only when it opens and i is False; a
                        ' key that opens but gets True from i leaves ZMNSKKK False.
                        If Not i(Registry.CurrentUser, Module1.a("", KLsof1) & ae & Module1.a("", KLsof1)) Then
                            ZMNSKKK = True

                            Dim arstring1 As String() = kprrrrr.GetValueNames()
                            Dim co1 As Integer = 0
                            Dim strrep As String
                            While co1 < arstring1.Length
                                strrep = arstring1(co1)

                                Dim rrrrr As String
                                Try
                                    ' One value name is skipped, compared in lowercase. For the
                                    ' others, empty data is passed to a, and non-empty data is
                                    ' looked up as a ClassesRoot key after a prefix is added.
                                    If strrep.ToLower() <> Module1.a("", KLsof1) Then
                                        ' A value CStr can't convert throws here and is skipped by
                                        ' the inner Catch, so the remaining values are still read.
                                        rrrrr = CStr(kprrrrr.GetValue(strrep, ""))
                                        If rrrrr = "" Then
                                            a(Module1.a("", KLsof1), Module1.a("", KLsof1) & ae & _
                                                Module1.a("", KLsof1), strrep, "", Module1.a("", KLsof1))
                                        ElseIf Registry.ClassesRoot.OpenSubKey(Module1.a("", KLsof1) & rrrrr) Is Nothing Then
                                            a(Module1.a("", KLsof1), Module1.a("", KLsof1) & ae & _
                                                Module1.a("", KLsof1), strrep, rrrrr, Module1.a("", KLsof1))
                                        End If
                                    End If
                                Catch ex As Exception
                                    ErrorLogger.c(ex)
                                End Try

                                co1 += 1

                            End While
                        End If
                    End If

                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

                Try
                    ' The second nested key uses the same open-and-i test. Its value names, not
                    ' their data, are looked up as ClassesRoot keys.
                    kprrrrr = Registry.CurrentUser.OpenSubKey(Module1.a("", KLsof1) & ae & Module1.a("", KLsof1))
                    If Not kprrrrr Is Nothing Then
                        If Not i(Registry.CurrentUser, Module1.a("", KLsof1) & ae & Module1.a("", KLsof1)) Then
                            ZNKNFIND = True

                            Dim arstring2 As String() = kprrrrr.GetValueNames()
                            Dim co2 As Integer = 0
                            Dim st1 As String
                            While co2 < arstring2.Length
                                st1 = arstring2(co2)
                                Try
                                    If Registry.ClassesRoot.OpenSubKey(st1) Is Nothing Then
                                        a(Module1.a("", KLsof1), Module1.a("", KLsof1) & ae & Module1.a("", KLsof1), _
                                            st1, "", Module1.a("", KLsof1))
                                    End If
                                Catch ex As Exception
                                    ErrorLogger.c(ex)
                                End Try
                                co2 += 1
                            End While
                        End If
                    End If

                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

                ' Example: the first key opens but i returns True, and the second key doesn't
                ' open. Both flags stay False, so the entry itself is passed to a. If either key
                ' was examined, nothing is reported here even when its values raised errors.
                If Not ZMNSKKK Then
                    If Not ZNKNFIND Then
                        a(Module1.a("", KLsof1), Module1.a("", KLsof1) & ae, "", "", Module1.a("", KLsof1))
                    End If
                End If

                co += 1
            End While
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub


End Class
