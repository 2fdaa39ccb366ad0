' Walks registry subtrees, flags entries that the base class's checks pick out, and reports each
' one through __Detect. Execute first runs ScanMachineKeys, which makes two passes over the
' subkeys of one LocalMachine key. The first pass ANDs CheckWormBy_CLSID results over each whole
' subtree into the flag bIsWorm, and the second runs the icon check through Recursy_Cleaner.
' Execute then scans one key under CurrentUser and under LocalMachine through ScanRoot, which
' looks for path-like values with __FILE_Detect and recurses with Recursy_Cleaner_Browser. The
' fields RegKey, ValueData and CLSID are overwritten by each step, and failures go to ErrorLogger
' so one bad key does not stop the walk.
Imports Microsoft.Win32
Imports System.Text.RegularExpressions

Public Class RegistryScanner2 : Inherits ScannerBase
    ''' <summary>
    ''' Builds the result one character at a time. Characters that IsSeparatorChar accepts are
    ''' copied unchanged, and every other character goes through chrypt. Any exception is logged and
    ''' the result is an empty string, which ScanValueStrings then passes to ValueChecker.IsPath.
    ''' </summary>
    Private Shared Function DeCrypt(ByVal s As String) As String
        Try
            Dim r As String = ""
            Dim zo As String = s

            For Each o As Char In zo
                If IsSeparatorChar(o) Then
                    r += CStr(o)
                Else
                    r += chrypt(CStr(o))
                End If
            Next

            Return r
        Catch ex As Exception
            ErrorLogger.SendReportToDeveloper(ex)
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' A character counts as a separator when either of the two regex tests below matches it.
    ''' Exceptions are logged and treated as False.
    ''' </summary>
    Public Shared Function IsSeparatorChar(ByVal c As Char) As Boolean
        Try
            If IsUpperRangeChar(c) OrElse IsLowerRangeChar(c) Then Return True
        Catch ex As Exception
            ErrorLogger.SendReportToDeveloper(ex)
        End Try
        Return False
    End Function
    Public Shared Function IsUpperRangeChar(ByVal c As Char) As Boolean
        Const char_upper As Integer = 4
        ' The pattern comes from Decode with key 4, and the single character is matched against it
        ' as a one-character string.
        If Text.RegularExpressions.Regex.IsMatch(c.ToString, Decode("", char_upper)) Then Return True
        Return False
    End Function
    Public Shared Function IsLowerRangeChar(ByVal c As Char) As Boolean
        Const char_lower As Integer = 5
        If Text.RegularExpressions.Regex.IsMatch(c.ToString, Decode("", char_lower)) Then Return True
        Return False
    End Function
    Private Shared Function IsSpiritName(ByVal Name As String) As Boolean
        Const spirit_IsSpiritName As Integer = 5
#Region "delete"
        ' The name is lowercased first, so every comparison below is case-insensitive on the input
        ' side. The decoded strings are compared as they are returned.
        Name = Name.ToLower

        ' A substring match is enough here, so any path that contains this value is excluded
        ' before the exact-match cases run.
        If Name.Contains(Decode("", spirit_IsSpiritName)) Then Return True
        If Name.ToLower = Decode("", spirit_IsSpiritName) Then Return True

        ' The Select Case returns True on the first decoded value equal to the lowercased name. A
        ' name that matches none of them falls through Case Else and gets False.
        Select Case Name
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("«¹¹»¹", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True
            Case Decode("", spirit_IsSpiritName)
                Return True

            Case Else

        End Select
#End Region
        Return False
    End Function
    ''' <summary>
    ''' Applies a 13-place rotation to ASCII letters and keeps case, so applying it twice gives back
    ''' the input. Example: "P" (80) becomes 67 "C", "b" (98) becomes 111 "o", and "z" (122) becomes
    ''' 109 "m", so "Pbz" turns into "Com". Digits, punctuation and non-ASCII characters pass
    ''' through unchanged.
    ''' </summary>
    Private Shared Function chrypt(ByVal s As String) As String
        Try
            Dim r As String = ""

            For i As Integer = 0 To s.Length - 1
                Dim o As Char = Convert.ToChar(s.Substring(i, 1))
                Dim op As Integer = Asc(o)

                If op >= Asc("a") And op <= Asc("m") Then
                    op += 13
                ElseIf op >= Asc("n") And op <= Asc("z") Then
                    op -= 13
                ElseIf op >= Asc("A") And op <= Asc("M") Then
                    op += 13
                ElseIf op >= Asc("N") And op <= Asc("Z") Then
                    op -= 13
                End If

                r += ChrW(op)
            Next

            Return r
        Catch ex As Exception
            ErrorLogger.SendReportToDeveloper(ex)
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Reports Key only when CheckWormByIcon accepts it. Key is a path relative to regK.
    ''' </summary>
    Private Sub __Rec_Scan(ByVal regK As Microsoft.Win32.RegistryKey, ByVal Key As String)
        Const rec2 As Integer = 11
        Try
            If Not (CheckWormByIcon(regK, Key)) Then Exit Sub
            ' The report carries no value name or data, only the key path, with message 2226 from
            ' Localizator.
            __Detect(Decode("", rec2), Key, "", "", Localizator.SG.Tr(Decode("", rec2), 2226), Decode("", rec2))
        Catch ex As Exception
            ErrorLogger.SendReportToDeveloper(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Walks the subtree depth-first and read-only, running the icon check on each subkey before
    ''' going into that subkey's children.
    ''' </summary>
    Private Sub Recursy_Cleaner(ByVal reg_2 As RegistryKey, ByVal Key As String)
        Const dobavka As Integer = 2
        Try
            Dim regKey As Microsoft.Win32.RegistryKey = Nothing
            Dim str As String = Nothing
            If reg_2 Is Nothing Then Exit Sub
            regKey = reg_2.OpenSubKey(Key, False)
            If regKey Is Nothing Then Exit Sub
            For Each str In regKey.GetSubKeyNames
                ' Each subkey gets its own Try, so an error in one branch is logged and the loop
                ' moves on to the next sibling.
                Try
                    __Rec_Scan(reg_2, (Key + Decode("", dobavka) _
                                + str))
                    Recursy_Cleaner(reg_2, (Key + Decode("", dobavka) _
                                + str))
                Catch ex As Exception
                    ErrorLogger.SendReportToDeveloper(ex)
                End Try
            Next

        Catch ex As Exception
            ErrorLogger.SendReportToDeveloper(ex)
        End Try
    End Sub
    Private Sub __CLSID_Detector(ByVal regK As Microsoft.Win32.RegistryKey, ByVal Key As String)
        Try
            ' The AND means one False result keeps bIsWorm False for the rest of the subtree until
            ' ScanMachineKeys sets it back to True.
            bIsWorm = bIsWorm And CheckWormBy_CLSID(regK, Key)
        Catch ex As Exception
            ErrorLogger.SendReportToDeveloper(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same depth-first walk as Recursy_Cleaner, but each descendant feeds __CLSID_Detector. This
    ''' way bIsWorm stays True only when every key in the subtree passes.
    ''' </summary>
    Private Sub Recursy(ByVal reg As RegistryKey, ByVal Key As String)
        Const dobavka As Integer = 1
        Try
            Dim regKey As Microsoft.Win32.RegistryKey = Nothing
            Dim str As String = Nothing
            If reg Is Nothing Then Exit Sub
            regKey = reg.OpenSubKey(Key, False)
            If regKey Is Nothing Then Exit Sub
            For Each str In regKey.GetSubKeyNames
                Try
                    __CLSID_Detector(reg, (Key + Decode("", dobavka) _
                                + str))
                    Me.Recursy(reg, (Key + Decode("", dobavka) _
                                + str))
                Catch ex As Exception
                    ErrorLogger.SendReportToDeveloper(ex)
                End Try
            Next
        Catch ex As Exception
            ErrorLogger.SendReportToDeveloper(ex)
        End Try
    End Sub
    Private Sub __FILE_Detect(ByVal regK As Microsoft.Win32.RegistryKey, ByVal Key As String)
        Const string_n As Integer = 8

        Dim name As String

        Try
            ' The key is logged before it is opened, so keys that fail to open still show up in
            ' the log.
            SendToLogFile(Decode("", string_n) + Key)
            ' This uses the RegKey field, not a local. Callers that read RegKey after this call
            ' see this key.
            RegKey = regK.OpenSubKey(Key, False)
            If RegKey Is Nothing Then Exit Sub

            ' Only String and ExpandString data are kept. Other kinds, or a failure to read the
            ' value, leave ValueData empty, so for those values only the value name is tested as a
            ' path.
            For Each name In RegKey.GetValueNames
                Try
                    If RegKey.GetValueKind(name) = RegistryValueKind.String Then
                        ValueData = CStr(RegKey.GetValue(name))
                    ElseIf RegKey.GetValueKind(name) = RegistryValueKind.ExpandString Then
                        ValueData = CStr(RegKey.GetValue(name))
                    Else
                        ValueData = ""
                    End If
                Catch ex As Exception
                    ErrorLogger.SendReportToDeveloper(ex)
                    ValueData = ""
                End Try

                Try
                    ' The value name is checked first. If the name is a path, the data is reported
                    ' with it and the data is not tested on its own.
                    If ValueChecker.IsPath(name) Then
                        __Detect(regK.Name, Key, name, ValueData, Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr(Decode("", string_n), 2227), 2227), 2227), Decode("", string_n))
                        ShowMessage()
                    ElseIf ValueData <> "" AndAlso ValueChecker.IsPath(ValueData) Then
                        __Detect(regK.Name, Key, name, ValueData, Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr(Decode("", string_n), 2227), 2227), 2227), Decode("", string_n))
                        ShowMessage()
                    End If
                Catch ex As Exception
                    ErrorLogger.SendReportToDeveloper(ex)
                End Try
            Next
        Catch ex As Exception
            ErrorLogger.SendReportToDeveloper(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Recursive walk that opens each key with write access. A key that cannot be opened that way
    ''' ends this branch through the outer Catch.
    ''' </summary>
    Private Sub Recursy_Cleaner_Browser(ByVal reg_2 As Microsoft.Win32.RegistryKey, ByVal Key As String)

        Const recut_clean As Integer = 19

        Try
            Dim str As String = Nothing
            Dim regKey As Microsoft.Win32.RegistryKey = Nothing
            regKey = reg_2.OpenSubKey(Key, True)
            If regKey Is Nothing Then Exit Sub
            For Each str In regKey.GetSubKeyNames
                Try
                    ' Subkeys whose full path IsSpiritName accepts are skipped together with their
                    ' whole subtree.
                    If Not IsSpiritName((Key + Decode("", recut_clean) _
                                + str)) Then
                        SendToLogFile(Decode("", recut_clean) + Key + Decode("", recut_clean) + str)
                        ShowMessage()
                        ' When Key is empty the child path is just the subkey name, so no
                        ' separator is put in front of it.
                        If (Key = "") Then
                            __FILE_Detect(reg_2, str)
                            Me.Recursy_Cleaner_Browser(reg_2, str)
                        Else
                            ' Paths with the decoded suffix have their value names scanned with
                            ' ScanValueStrings instead of __FILE_Detect. Both branches then
                            ' recurse into the child.
                            If (Key + Decode("", recut_clean) _
                                        + str).ToLower.EndsWith(Decode("", recut_clean)) Then
                                ScanValueStrings(reg_2, (Key + Decode("", recut_clean) _
                                            + str))
                            Else
                                __FILE_Detect(reg_2, (Key + Decode("", recut_clean) _
                                            + str))
                            End If
                            Me.Recursy_Cleaner_Browser(reg_2, (Key + Decode("", recut_clean) _
                                        + str))
                        End If
                    End If
                Catch ex As Exception
                    ErrorLogger.SendReportToDeveloper(ex)
                End Try
            Next
        Catch ex As Exception
            ErrorLogger.SendReportToDeveloper(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The order is fixed: the machine-key passes run first, then the two root scans, which use the
    ''' same decoded key path under CurrentUser and LocalMachine.
    ''' </summary>
    Protected Overrides Sub Execute()
        Const SearcherRegister As Integer = 4

        ScanMachineKeys()
        ScanRoot(Registry.CurrentUser, Decode("", SearcherRegister))
        ScanRoot(Registry.LocalMachine, Decode("", SearcherRegister))

    End Sub
    ''' <summary>
    ''' Checks the values of the starting key itself first, because Recursy_Cleaner_Browser only
    ''' visits its subkeys.
    ''' </summary>
    Public Sub ScanRoot(ByVal reg_a As Microsoft.Win32.RegistryKey, ByVal RegKey As String)
        Me.__FILE_Detect(reg_a, RegKey)
        Me.Recursy_Cleaner_Browser(reg_a, RegKey)
    End Sub
    Public Sub ScanMachineKeys()
        Const scan As Integer = 19
        Dim str As String()
        SendToLogFile(Decode("", scan))
        ShowMessage()
        Try
            ' The key is opened with write access, so without that access the open throws and the
            ' method returns from the Catch, skipping the second pass as well.
            Me.RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Decode("", scan), True)
            If Me.RegKey IsNot Nothing Then
                str = Me.RegKey.GetSubKeyNames

                For Each item As String In str

                    CLSID = item
                    SendToLogFile((Decode("", scan) + CLSID))
                    ShowMessage()
                    ' The subkey itself is checked before its descendants, so all of them together
                    ' decide bIsWorm for this item.
                    __CLSID_Detector(Registry.LocalMachine, (Decode("", scan) + CLSID))
                    Recursy(Registry.LocalMachine, (Decode("", scan) + CLSID))

                    ' A report is made only when the subkey and every key below it passed
                    ' CheckWormBy_CLSID.
                    If (bIsWorm = True) Then
                        __Detect(Decode("", scan), (Decode("", scan) + CLSID), "", "", Localizator.SG.Tr(Decode("", scan), 2226), Decode("", scan))

                    End If
                    ' Setting the flag back after each item keeps one subkey's result from
                    ' carrying over to the next.
                    bIsWorm = True
                Next
            End If

        Catch exception As Exception
            ErrorLogger.SendReportToDeveloper(exception)
            Exit Sub

        End Try
        SendToLogFile(Decode("", scan))
        ShowMessage()

        Try
            Me.RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Decode("", scan), True)
            If Me.RegKey IsNot Nothing Then
                str = Me.RegKey.GetSubKeyNames

                For Each item As String In str

                    CLSID = item
                    SendToLogFile((Decode("", scan) + CLSID))
                    ShowMessage()

                    ' The second pass runs only the icon check. It reports each matching
                    ' descendant on its own rather than one result per subkey.
                    Recursy_Cleaner(Registry.LocalMachine, (Decode("", scan) + CLSID))
                Next
            End If

        Catch exception As Exception
            ErrorLogger.SendReportToDeveloper(exception)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Opens the key with write access and tests each value name, not its data, as a path after
    ''' DeCrypt.
    ''' </summary>
    Public Sub ScanValueStrings(ByVal regK As Microsoft.Win32.RegistryKey, ByVal Key As String)
        Const value_scan As Integer = 4
        Try
            Me.RegKey = regK.OpenSubKey(Key, True)
            If Me.RegKey Is Nothing Then Exit Sub

            For Each item As String In Me.RegKey.GetValueNames
                ' CLSID is reused to hold the value name, so after this loop it no longer holds a
                ' subkey name from ScanMachineKeys.
                CLSID = item
                SendToLogFile(Decode("", value_scan) + Key + Decode("", value_scan) + CLSID)
                ShowMessage()
                Try
                    ' ValueData receives the converted name. For example, a name made only of
                    ' letters that IsSeparatorChar rejects, such as "Pbz", becomes "Com" before
                    ' the path test.
                    ValueData = DeCrypt(CLSID)
                    If ValueChecker.IsPath(ValueData) Then
                        ' The report passes the original value name as CLSID and the converted
                        ' text as ValueData, with message 2227 from Localizator.
                        __Detect(regK.Name, Key, CLSID, ValueData, Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr(Decode("", value_scan), 2227), 2227), 2227), Decode("", value_scan))
                    End If
                Catch ex As Exception
                    ErrorLogger.SendReportToDeveloper(ex)
                End Try
            Next
        Catch ex As Exception
            ErrorLogger.SendReportToDeveloper(ex)
        End Try
    End Sub

End Class
