' Scans HKEY_CLASSES_ROOT for COM registration entries whose referenced class, interface, type
' library, registry key or file cannot be found, and queues each finding through QueueTweak. Run
' starts ScanCurUserClassesRoot, which walks the top-level CLSID, TypeLib and Interface keys in
' that order and reports each entry name through AddKeyResult. For every entry a recursive walker
' (CheckCLSID, CheckTypeLib or CheckInterface) visits each descendant key and passes its path to
' the matching SubKey checker, which picks a rule from the key name's suffix. GUID-valued
' references are resolved through ValidCLSID, and path-valued ones through
' FileChecker.IsInvalidFile. AbortSignal is rethrown at every level, while any other exception is
' logged and scanning moves on to the next key.
Imports Microsoft.Win32

Public Class ComRegistryCleaner : Inherits TweakBase


#Region "ClassesRoot检测section"

    ''' <summary>
    ''' Runs the three passes one after another, each inside its own Try, so an ordinary exception
    ''' in one pass is logged and the next pass still runs; only AbortSignal leaves the method
    ''' early.
    ''' </summary>
    Private Sub ScanCurUserClassesRoot()

        '检测CLSID，Interface，TypeLib下的内容   

        '参考http://msdn.microsoft.com/en-us/library/ms970133.aspx

        AddKeyResult("CLSID:ClassesRoot")

        ' DoActionTime is called after each report and after each entry's check, so it runs many
        ' times throughout a long scan.
        DoActionTime()


        '检测CLSID
        Try
            Dim j2 As RegistryKey = Registry.ClassesRoot.OpenSubKey("CLSID")
            ' When HKEY_CLASSES_ROOT has no CLSID key, Exit Sub returns from the whole scan, so
            ' the TypeLib and Interface passes do not run either.
            If j2 Is Nothing Then Exit Sub

            Dim k2 As String() = j2.GetSubKeyNames
            Dim l As Integer = 0
            While (l < k2.Length)
                ' objectName is inherited state that holds the current entry name; it is set
                ' before the report and is also passed to CheckCLSID as the top-level class name.
                objectName = k2(l)
                AddKeyResult("CLSID:" & objectName)
                DoActionTime()

                Try
                    ' The path is relative to ClassesRoot, for example "CLSID\{X}", and CheckCLSID
                    ' walks every key beneath it.
                    CheckCLSID(objectName, "CLSID\" & objectName)
                    DoActionTime()
                Catch ex As AbortSignal
                    ' AbortSignal is rethrown so it reaches Run; any other exception only skips
                    ' this one entry and the loop continues with the next.
                    Throw
                Catch ex As Exception
                    ErrorLogger.SaveErrorMsg(ex)
                End Try
                l += 1
            End While
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.SaveErrorMsg(ex)
        End Try

        '检测TypeLib
        Try
            Dim m As RegistryKey = Registry.ClassesRoot.OpenSubKey("TypeLib")
            ' As in the CLSID pass, a missing TypeLib key returns from the whole method, so the
            ' Interface pass that follows is skipped.
            If m Is Nothing Then Exit Sub

            Dim n As String() = m.GetSubKeyNames
            Dim o As Integer = 0

            While (o < n.Length)
                objectName = n(o)
                AddKeyResult("TypeLib:" & objectName)
                DoActionTime()

                Try
                    ' Only the path is passed, because the TypeLib checks below queue findings
                    ' against the key they inspect and never against the top-level entry.
                    CheckTypeLib("TypeLib\" & objectName)
                    DoActionTime()
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.SaveErrorMsg(ex)
                End Try
                o += 1
            End While
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.SaveErrorMsg(ex)
        End Try

        '检测Interfaces
        Try
            Dim i As RegistryKey = Registry.ClassesRoot.OpenSubKey("Interface")

            ' Unlike the two passes above, a missing Interface key just skips this block instead
            ' of calling Exit Sub.
            If Not i Is Nothing Then
                Dim j As String() = i.GetSubKeyNames
                Dim k As Integer = 0

                While (k < j.Length)
                    objectName = j(k)

                    AddKeyResult("Interface:" & objectName)

                    DoActionTime()

                    Try
                        ' CheckInterface recursively walks every key below this interface entry
                        ' and runs the TypeLib and ProxyStubClsid32 checks on each one.
                        CheckInterface("Interface\" & objectName)

                        DoActionTime()
                    Catch ex As AbortSignal
                        Throw
                    Catch ex As Exception
                        ErrorLogger.SaveErrorMsg(ex)
                    End Try

                    k += 1
                End While
            End If
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.SaveErrorMsg(ex)
        End Try

    End Sub

#Region "具体扫描子方法"

    ''' <summary>
    ''' 检测CLSID
    ''' </summary>
    ''' <param name="objectName">类名称</param>
    ''' <param name="KeyName">子项地址</param>
    ''' <remarks></remarks>
    Private Sub CheckCLSID(ByVal objectName As String, ByVal KeyName As String)

        Dim subKeyName As String

        Try
            '检测SubKey
            Dim objReg As RegistryKey = Registry.ClassesRoot.OpenSubKey(KeyName)
            If objReg Is Nothing Then Exit Sub

            ' The child names are copied and the key is closed before recursing, so no parent
            ' handle stays open while deeper levels are walked.
            Dim x4 As String() = objReg.GetSubKeyNames()
            objReg.Close()
            Dim x5 As Integer = 0
            While (x5 < x4.Length)
                subKeyName = x4(x5)

                Try
                    ' A failure while checking or walking one child is logged and the loop
                    ' continues with that child's siblings.
                    CheckCLSIDSubKey(objectName, KeyName & "\" & subKeyName)
                    CheckCLSID(objectName, KeyName & "\" & subKeyName)
                    DoActionTime()
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.SaveErrorMsg(ex)
                End Try

                x5 += 1
            End While
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.SaveErrorMsg(ex)
        End Try
    End Sub


    ''' <summary>
    ''' 检测CLSID下的子项
    ''' </summary>
    ''' <param name="objectName">类名称</param>
    ''' <param name="KeyName">子项地址</param>
    ''' <remarks></remarks>
    Private Sub CheckCLSIDSubKey(ByVal objectName As String, ByVal KeyName As String)

        Dim ProxyStubsid32 As String

        Try
            '检测InprocServer32
            If KeyName.ToLower.EndsWith("\inprocserver32") Then

                ' The "Null InprocServer32" finding depends only on CanDeleteKey; the default
                ' value is then read and tested separately below.
                If CanDeleteKey(Registry.ClassesRoot, KeyName) Then
                    QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", "", "Null InprocServer32", "key")
                End If

                Try
                    Dim objReg As RegistryKey = Registry.ClassesRoot.OpenSubKey(KeyName, False)
                    If objReg Is Nothing Then Exit Sub

                    ' GetValue with a default of "" turns a missing default value into an empty
                    ' string, which the tests below treat as empty.
                    ProxyStubsid32 = CStr(objReg.GetValue("", ""))

                    ' An empty InprocServer32 value queues nothing here; only non-empty values are
                    ' tested.
                    If ProxyStubsid32 <> "" Then
                        ' A value wrapped in braces is treated as a GUID reference; any other
                        ' value is treated as a file path.
                        If ProxyStubsid32.StartsWith("{") AndAlso ProxyStubsid32.EndsWith("}") Then
                            If ValidCLSID(ProxyStubsid32) = False Then
                                ' This finding and the one below target the top-level key
                                ' CLSID\objectName rather than KeyName, so a broken InprocServer32
                                ' flags the whole class entry.
                                QueueTweak("HKEY_CLASSES_ROOT", "CLSID\" & objectName, "", ProxyStubsid32, "Invalid InprocServer32", "key")
                            End If
                        ElseIf FileChecker.IsInvalidFile(ProxyStubsid32) Then
                            QueueTweak("HKEY_CLASSES_ROOT", "CLSID\" & objectName, "", ProxyStubsid32, "Invalid InprocServer32", "key")
                        End If
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.SaveErrorMsg(ex)
                End Try
            End If

            '检测ProgID
            If KeyName.ToLower.EndsWith("\progid") Then
                Try
                    Dim objReg As RegistryKey = Registry.ClassesRoot.OpenSubKey(KeyName, False)
                    If objReg Is Nothing Then Exit Sub

                    ProxyStubsid32 = CStr(objReg.GetValue("", ""))

                    ' A ProgID value can take one of three forms: empty queues a Null finding, a
                    ' braced value is resolved through ValidCLSID, and anything else is looked up
                    ' as a key name directly under ClassesRoot.
                    If ProxyStubsid32 = "" Then
                        QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", "", "Null ProgID", "key")
                    ElseIf ProxyStubsid32.StartsWith("{") AndAlso ProxyStubsid32.EndsWith("}") Then
                        If ValidCLSID(ProxyStubsid32) = False Then
                            QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", ProxyStubsid32, "Invalid ProgID", "key")
                        End If
                    Else
                        Try
                            ' For example, the value "Foo.Bar.1" passes only if
                            ' HKEY_CLASSES_ROOT\Foo.Bar.1 exists.
                            If Registry.ClassesRoot.OpenSubKey(ProxyStubsid32, False) Is Nothing Then
                                QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", ProxyStubsid32, "Invalid ProgID", "key")
                            End If
                        Catch ex As AbortSignal
                            Throw
                        Catch ex As Exception
                            ErrorLogger.SaveErrorMsg(ex)
                        End Try
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.SaveErrorMsg(ex)
                End Try
            End If

            '检测VersionIndependentProgID
            If KeyName.ToLower.EndsWith("\versionindependentprogid") Then
                Try
                    Dim objReg As RegistryKey = Registry.ClassesRoot.OpenSubKey(KeyName, False)
                    If objReg Is Nothing Then Exit Sub

                    ProxyStubsid32 = CStr(objReg.GetValue("", ""))

                    ' Uses the same three-way test as ProgID: an empty value, a braced GUID, or a
                    ' key name at the ClassesRoot level.
                    If ProxyStubsid32 = "" Then
                        QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", "", "Null VersionIndependentProgID", "key")
                    ElseIf ProxyStubsid32.StartsWith("{") AndAlso ProxyStubsid32.EndsWith("}") Then
                        If ValidCLSID(ProxyStubsid32) = False Then
                            QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", ProxyStubsid32, "Invalid VersionIndependentProgID", "key")
                        End If
                    Else
                        Try
                            If Registry.ClassesRoot.OpenSubKey(ProxyStubsid32, False) Is Nothing Then
                                QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", ProxyStubsid32, "Invalid VersionIndependentProgID", "key")
                            End If
                        Catch ex As AbortSignal
                            Throw
                        Catch ex As Exception
                            ErrorLogger.SaveErrorMsg(ex)
                        End Try
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.SaveErrorMsg(ex)
                End Try
            End If

            '检测TypeLib
            If KeyName.ToLower.EndsWith("\typelib") Then
                Try
                    Dim objReg As RegistryKey = Registry.ClassesRoot.OpenSubKey(KeyName, False)
                    If objReg Is Nothing Then Exit Sub

                    ProxyStubsid32 = CStr(objReg.GetValue("", ""))

                    ' A non-empty TypeLib value without braces is not tested further here; a
                    ' braced value passes if it exists under CLSID, Interface or TypeLib.
                    If ProxyStubsid32 = "" Then
                        QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", "", "Null TypeLib", "key")
                    ElseIf ProxyStubsid32.StartsWith("{") AndAlso ProxyStubsid32.EndsWith("}") Then
                        If ValidCLSID(ProxyStubsid32) = False Then
                            QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", ProxyStubsid32, "Invalid TypeLib", "key")
                        End If
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.SaveErrorMsg(ex)
                End Try
            End If

            '检测DefaultIcon
            If KeyName.ToLower.EndsWith("\defaulticon") Then
                Try
                    Dim objReg As RegistryKey = Registry.ClassesRoot.OpenSubKey(KeyName, False)
                    If objReg Is Nothing Then Exit Sub

                    ProxyStubsid32 = CStr(objReg.GetValue("", ""))

                    ' DefaultIcon, LocalServer32 and ToolboxBitmap32 hold file references, so a
                    ' non-empty value goes straight to FileChecker.IsInvalidFile with no GUID
                    ' test.
                    If ProxyStubsid32 = "" Then
                        QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", "", "Null DefaultIcon", "key")
                    ElseIf FileChecker.IsInvalidFile(ProxyStubsid32) Then
                        QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", ProxyStubsid32, "Invalid DefaultIcon", "key")
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.SaveErrorMsg(ex)
                End Try
            End If

            '检测LocalServer32 
            If KeyName.ToLower.EndsWith("\localserver32") Then
                Try
                    Dim objReg As RegistryKey = Registry.ClassesRoot.OpenSubKey(KeyName, False)
                    If objReg Is Nothing Then Exit Sub

                    ProxyStubsid32 = CStr(objReg.GetValue("", ""))

                    If ProxyStubsid32 = "" Then
                        QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", "", "Null LocalServer32", "key")
                    ElseIf FileChecker.IsInvalidFile(ProxyStubsid32) Then
                        QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", ProxyStubsid32, "Invalid LocalServer32", "key")
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.SaveErrorMsg(ex)
                End Try
            End If

            '检测ToolboxBitmap32
            If KeyName.ToLower.EndsWith("\toolboxbitmap32") Then
                Try
                    Dim objReg As RegistryKey = Registry.ClassesRoot.OpenSubKey(KeyName, False)
                    If objReg Is Nothing Then Exit Sub

                    ProxyStubsid32 = CStr(objReg.GetValue("", ""))

                    If ProxyStubsid32 = "" Then
                        QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", "", "Null ToolboxBitmap32", "key")
                    ElseIf FileChecker.IsInvalidFile(ProxyStubsid32) Then
                        QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", ProxyStubsid32, "Invalid ToolboxBitmap32", "key")
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.SaveErrorMsg(ex)
                End Try
            End If

            '检测DropHandler
            If KeyName.ToLower.EndsWith("\drophandler") Then
                Try
                    Dim objReg As RegistryKey = Registry.ClassesRoot.OpenSubKey(KeyName, False)
                    If objReg Is Nothing Then Exit Sub

                    ProxyStubsid32 = CStr(objReg.GetValue("", ""))

                    ' DropHandler follows the TypeLib rule: an empty value or an unresolvable
                    ' braced GUID is queued, and any other text is accepted.
                    If ProxyStubsid32 = "" Then
                        QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", "", "Null DropHandler", "key")
                    ElseIf ProxyStubsid32.StartsWith("{") AndAlso ProxyStubsid32.EndsWith("}") Then
                        If ValidCLSID(ProxyStubsid32) = False Then
                            QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", ProxyStubsid32, "Invalid DropHandler", "key")
                        End If
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.SaveErrorMsg(ex)
                End Try
            End If

            '检测InprocServer
            If KeyName.ToLower.EndsWith("\inprocserver") Then
                Try
                    Dim objReg As RegistryKey = Registry.ClassesRoot.OpenSubKey(KeyName, False)
                    If objReg Is Nothing Then Exit Sub

                    ProxyStubsid32 = CStr(objReg.GetValue("", ""))

                    ' Combines both tests: a braced value must resolve as a GUID, and any other
                    ' non-empty value must pass the file check.
                    If ProxyStubsid32 = "" Then
                        QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", "", "Null InprocServer", "key")
                    ElseIf ProxyStubsid32.StartsWith("{") AndAlso ProxyStubsid32.EndsWith("}") Then
                        If ValidCLSID(ProxyStubsid32) = False Then
                            QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", ProxyStubsid32, "Invalid InprocServer", "key")
                        End If
                    ElseIf FileChecker.IsInvalidFile(ProxyStubsid32) Then
                        QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", ProxyStubsid32, "Invalid InprocServer", "key")
                    End If
                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.SaveErrorMsg(ex)
                End Try
            End If
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.SaveErrorMsg(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Walks every key below an Interface entry in the same depth-first order as CheckCLSID. Here a
    ''' failure aborts the rest of this level's loop and is logged, and the caller continues with
    ''' the next entry.
    ''' </summary>
    Private Sub CheckInterface(ByVal KeyName As String)

        Try
            Try
                Dim objReg As RegistryKey = Registry.ClassesRoot.OpenSubKey(KeyName, False)
                If objReg Is Nothing Then Exit Sub

                Dim names As String() = objReg.GetSubKeyNames()
                objReg.Close()
                Dim index As Integer = 0
                While (index < names.Length)
                    Dim subKeyName As String = names(index)
                    CheckInterfaceSubKey(KeyName & "\" & subKeyName)
                    ' Recursion depth follows the depth of the registry tree under the entry.
                    CheckInterface(KeyName & "\" & subKeyName)
                    DoActionTime()
                    index += 1
                End While
            Catch ex As AbortSignal
                Throw
            Catch ex As Exception
                ErrorLogger.SaveErrorMsg(ex)
            End Try
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.SaveErrorMsg(ex)
        End Try
    End Sub


    ''' <summary>
    ''' 检测Interface下的TypeLib与ProxyStubClsid32
    ''' </summary>
    ''' <param name="KeyName"></param>
    ''' <remarks></remarks>
    Private Sub CheckInterfaceSubKey(ByVal KeyName As String)

        Dim ProxyStubsid32 As String

        Try
            '检测TypeLib
            If KeyName.ToLower.EndsWith("\typelib") Then
                Try
                    Dim objReg As RegistryKey = Registry.ClassesRoot.OpenSubKey(KeyName, False)
                    If objReg Is Nothing Then Exit Sub

                    ProxyStubsid32 = CStr(objReg.GetValue("", ""))

                    If ProxyStubsid32 = "" Then
                        QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", "", "Null TypeLib", "key")
                    ElseIf ProxyStubsid32.StartsWith("{") AndAlso ProxyStubsid32.EndsWith("}") Then
                        Try
                            ' Unlike ValidCLSID, the GUID here must exist under TypeLib
                            ' specifically; an entry with the same GUID under CLSID or Interface
                            ' does not count.
                            If Registry.ClassesRoot.OpenSubKey("TypeLib\" & ProxyStubsid32, False) Is Nothing Then
                                QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", ProxyStubsid32, "Invalid TypeLib", "key")
                            End If
                        Catch ex As Exception
                            ErrorLogger.SaveErrorMsg(ex)
                        End Try
                    End If
                Catch ex As Exception
                    ErrorLogger.SaveErrorMsg(ex)
                End Try
            End If

            '检测ProxyStubClsid32
            If KeyName.ToLower.EndsWith("\proxystubclsid32") Then
                Try
                    Dim objReg As RegistryKey = Registry.ClassesRoot.OpenSubKey(KeyName, False)
                    If objReg Is Nothing Then Exit Sub

                    ProxyStubsid32 = CStr(objReg.GetValue("", ""))

                    If ProxyStubsid32 = "" Then
                        QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", "", "Null ProxyStubClsid32", "key")
                    ElseIf ProxyStubsid32.StartsWith("{") AndAlso ProxyStubsid32.EndsWith("}") Then
                        ' A braced value passes if it exists under CLSID, Interface or TypeLib; a
                        ' non-empty value without braces is not tested.
                        If ValidCLSID(ProxyStubsid32) = False Then
                            QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", ProxyStubsid32, "Invalid ProxyStubClsid32", "key")
                        End If
                    End If
                Catch ex As Exception
                    ErrorLogger.SaveErrorMsg(ex)
                End Try
            End If
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.SaveErrorMsg(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Walks every key below a TypeLib entry in the same depth-first order, checking each
    ''' descendant with CheckTypeLibSubKey before descending into it.
    ''' </summary>
    Private Sub CheckTypeLib(ByVal KeyName As String)

        Try
            Dim objReg As RegistryKey = Registry.ClassesRoot.OpenSubKey(KeyName, False)
            If objReg Is Nothing Then Exit Sub

            Dim names As String() = objReg.GetSubKeyNames()
            objReg.Close()
            Dim index As Integer = 0
            While (index < names.Length)
                Dim subKeyName As String = names(index)
                CheckTypeLibSubKey(KeyName & "\" & subKeyName)
                CheckTypeLib(KeyName & "\" & subKeyName)
                DoActionTime()
                index += 1
            End While
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.SaveErrorMsg(ex)
        End Try
    End Sub


    ''' <summary>
    ''' 检测TypeLib下的win32与HELPDIR
    ''' </summary>
    ''' <param name="KeyName"></param>
    ''' <remarks></remarks>
    Private Sub CheckTypeLibSubKey(ByVal KeyName As String)

        Dim ProxyStubsid32 As String

        Try
            '检测win32
            If KeyName.ToLower.EndsWith("\win32") Then
                Try
                    Dim objReg As RegistryKey = Registry.ClassesRoot.OpenSubKey(KeyName, False)
                    If objReg Is Nothing Then Exit Sub

                    ProxyStubsid32 = CStr(objReg.GetValue("", ""))

                    If ProxyStubsid32 = "" Then
                        QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", "", "Null Win32", "key")
                    Else
                        ' A last path segment of a single character is dropped before the file
                        ' check. For example, "C:\Lib\x.tlb\3" has the file name "3", so
                        ' "C:\Lib\x.tlb" is checked, while "C:\Lib\x.tlb" is left as it is.
                        If IO.Path.GetFileName(ProxyStubsid32).Length = 1 Then
                            ProxyStubsid32 = IO.Path.GetDirectoryName(ProxyStubsid32)
                        End If

                        If FileChecker.IsInvalidFile(ProxyStubsid32) Then
                            ' The queued value is the adjusted path, so a trimmed value is
                            ' reported without its final segment.
                            QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", ProxyStubsid32, "Invalid Win32", "key")
                        End If
                    End If
                Catch ex As Exception
                    ErrorLogger.SaveErrorMsg(ex)
                End Try
            End If

            '检测HELPDIR
            If KeyName.ToLower.EndsWith("\helpdir") Then
                Try
                    Dim objReg As RegistryKey = Registry.ClassesRoot.OpenSubKey(KeyName, False)
                    If objReg Is Nothing Then Exit Sub

                    ProxyStubsid32 = CStr(objReg.GetValue("", ""))

                    If ProxyStubsid32 = "" Then
                        QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", "", "Null HELPDIR", "key")
                    ElseIf FileChecker.IsInvalidFile(ProxyStubsid32) Then
                        QueueTweak("HKEY_CLASSES_ROOT", KeyName, "", ProxyStubsid32, "Invalid HELPDIR", "key")
                    End If
                Catch ex As Exception
                    ErrorLogger.SaveErrorMsg(ex)
                End Try
            End If
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.SaveErrorMsg(ex)
        End Try
    End Sub


    ''' <summary>
    ''' 检测CLSID是否存在
    ''' </summary>
    ''' <param name="clsid"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function ValidCLSID(ByVal clsid As String) As Boolean
        Try
            If clsid = "{A96E3DAD-4BF3-47D5-AA31-33A2B66F9CC0}" Then
                Return True
            End If

            ' Each lookup joins the raw value onto the parent path, so the value's own text, with
            ' its braces, must match the key name.
            If KeyExists("CLSID\" & clsid) Then Return True
            If KeyExists("Interface\" & clsid) Then Return True
            If KeyExists("TypeLib\" & clsid) Then Return True

            Return False
        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.SaveErrorMsg(ex)
        End Try

        Return False
    End Function

    ''' <summary>
    ''' OpenSubKey returns Nothing for a key that does not exist, so existence is just a non-Nothing
    ''' result; Using disposes the handle that was opened.
    ''' </summary>
    Private Shared Function KeyExists(ByVal path As String) As Boolean
        Using key As RegistryKey = Registry.ClassesRoot.OpenSubKey(path)
            Return key IsNot Nothing
        End Using
    End Function

#End Region

#End Region

    ''' <summary>
    ''' Entry point of the TweakBase override; the whole scan runs synchronously inside this call,
    ''' and an AbortSignal raised anywhere below passes out of it.
    ''' </summary>
    Protected Overrides Sub Run()
        ScanCurUserClassesRoot()
    End Sub
End Class
