' Scans HKEY_CLASSES_ROOT and the current user's Explorer FileExts key for file extension and file
' type entries, and queues each finding through QueueTweak with the hive, key path, value name,
' value data and a reason text. RunChecks calls ValidateFileExtensions and then
' ValidateOpenWithLists. ValidateFileExtensions sorts each top-level ClassesRoot key into a
' deletable key, an extension or a file type. For extensions and types it recurses through the
' subtree with a paired walker and checker, and afterwards it walks the FileExts entries. The
' methods share fields: ae holds the key being read, ac and ad hold the current name and data, and
' az, ba and bb are flags that a recursive walk sets and the caller reads afterwards, so the
' caller resets each one around its walk. Most Try blocks rethrow AbortSignal and log any other
' exception through ErrorLogger.c, so a failure on one key is logged and the scan moves on.
Imports Microsoft.Win32


Public Class RegistryFileAssociationChecker
    Inherits TweakBase


#Region "Registry"


    ''' <summary>
    ''' Checks whether a CLSID resolves to a key in HKEY_CLASSES_ROOT\CLSID.
    ''' </summary>
    ''' <param name="gsCLSID">The CLSID to look up.</param>
    Private Shared Function IsValidCLSID(ByVal gsCLSID As String) As Boolean

        ' Any failure while opening the key is logged and returned as False, so
        ' CheckClassesRootFileType_Check treats an unreadable CLSID the same as a missing one and
        ' queues it as Null CLSID.
        Try

            ' Only the key's existence matters and nothing is read from it; the Using block
            ' disposes the key before the result is returned.
            Using g_key As RegistryKey = Registry.ClassesRoot.OpenSubKey("CLSID\" & gsCLSID)
                Return g_key IsNot Nothing
            End Using

        Catch ex As AbortSignal
            ' AbortSignal is caught ahead of the general handler so that it reaches the caller
            ' instead of being logged and turned into False.
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Processes the string values of a file type.
    ''' </summary>
    ''' <param name="sPath">Location of file type in registry</param>
    Private Sub CheckClassesRootFileType(ByVal sPath As String)
        Dim g_valueNames As String() = Nothing
        Dim i As Integer
        Dim sValueName As String = Nothing

        k("File Type: " & sPath)
        g()

        Try

            ' ae is a shared field, so this overwrites the extension key that
            ' ValidateFileExtensions opened; the caller reads nothing more from ae after this
            ' call.
            ae = Registry.ClassesRoot.OpenSubKey(sPath)
            If ae Is Nothing Then Exit Sub

            ' GetValueNames includes an empty name for the default value when it is set, so the
            ' default is checked along with the named values.
            g_valueNames = ae.GetValueNames
            For i = 0 To g_valueNames.Length - 1

                sValueName = g_valueNames(i)
                ' ad is cleared for each value, so a non-string value or a read that throws leaves
                ' it empty and that value is skipped instead of being checked with the previous
                ' value's data.
                ad = ""

                Try
                    ' Only REG_SZ values are read; expandable strings, multi-strings, binary and
                    ' numeric values leave ad empty.
                    If ae.GetValueKind(sValueName) = RegistryValueKind.String Then
                        ad = CStr(ae.GetValue(sValueName, ""))
                    End If

                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

                If ad <> "" Then
                    ' az records that the extension's subtree holds at least one non-empty string
                    ' value; ValidateFileExtensions queues Null File Extension when no call sets
                    ' it.
                    az = True
                    ' Data for which FileChecker.c returns True is queued under this key and value
                    ' name, with the data attached.
                    If FileChecker.c(ad) Then
                        QueueTweak("HKEY_CLASSES_ROOT", sPath, sValueName, ad, "Invalid File Type")
                    End If
                End If
            Next

        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Enumerates the ClassesRoot registry keys.
    ''' </summary>
    Private Sub CheckClassesRootKeys(ByVal sPath As String)
        Dim g_sKeyNames As String() = Nothing
        Dim i As Integer

        Try
            Dim g_reg As RegistryKey
            g_reg = Registry.ClassesRoot.OpenSubKey(sPath)
            If g_reg Is Nothing Then Exit Sub

            g_sKeyNames = g_reg.GetSubKeyNames
            ' The key is closed once its subkey names are copied, so no handle stays open while
            ' the recursion below goes deeper.
            g_reg.Close()
            Dim sKeyname As String

            'Now, loop through each key in the directory.
            For i = 0 To g_sKeyNames.Length - 1

                sKeyname = g_sKeyNames(i)

                ' Each child's values are checked before the child is walked, which gives a
                ' depth-first pass. For example, for .abc with child A (holding B) and child C,
                ' the order is .abc\A, then .abc\A\B, then .abc\C. The values of .abc itself are
                ' checked by the caller.
                CheckClassesRootFileType(sPath & "\" & sKeyname)

                'Process children of this key.
                CheckClassesRootKeys(sPath & "\" & sKeyname)
                g()

            Next

        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ' An error in one subtree is logged and ends the loop at this level, but the parent
            ' call continues with its next sibling.
            ErrorLogger.c(ex)
        End Try

    End Sub


    Private Sub CheckCurrentUserValue(ByVal sPath As String)
        ' bb takes the result of HasNoValues for this one key, and CheckCurrentUserKeys reads it
        ' before each following subkey.
        bb = HasNoValues(Registry.CurrentUser, sPath)
    End Sub


    ''' <summary>
    ''' Enumerates HKEY_CURRENT_USER keys below the given path.
    ''' </summary>
    Private Sub CheckCurrentUserKeys(ByVal sPath As String)
        Dim sKeyname As String = Nothing
        Dim g_sKeyNames As String() = Nothing
        Dim i As Integer

        Try
            Dim g_reg As RegistryKey
            g_reg = Registry.CurrentUser.OpenSubKey(sPath)
            If g_reg Is Nothing Then Exit Sub

            g_sKeyNames = g_reg.GetSubKeyNames

            For i = 0 To g_sKeyNames.Length - 1

                sKeyname = g_sKeyNames(i)
                ' Once a key gives False, bb stays False and this Exit Sub unwinds every level in
                ' turn, because each caller's loop checks bb again before its next subkey. The
                ' check comes before the first visit, so the walk needs bb to be True on entry;
                ' ValidateFileExtensions sets it back to True after each entry.
                If Not bb Then Exit Sub

                ' The key is tested before its children, so a False result here makes the
                ' recursive call below exit at its first subkey, and no child of that key is
                ' visited.
                CheckCurrentUserValue(sPath & "\" & sKeyname)
                CheckCurrentUserKeys(sPath & "\" & sKeyname)
                g()

            Next

        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Checks a file type.
    ''' </summary>
    ''' <param name="sPath">Path to the file type.</param>
    Private Sub CheckClassesRootFileType_Check(ByVal sPath As String)
        Dim g_reg As RegistryKey = Nothing
        Dim sKeyName As String = Nothing
        Dim g_reg_subkey As RegistryKey = Nothing
        Dim sValueName As String = Nothing
        Dim g_sSubKeyNames As String() = Nothing
        Dim i As Integer
        Dim g_valueNames As String() = Nothing
        Dim j As Integer

        k("File Type: " & sPath)
        g()

        Try
            Dim sValueData As String = ""
            ' bDefaultRead guards only the DefaultIcon, Command, CLSID and CurVer tests; the
            ' ShellNew, Open, Print, PrintTo and ContextMenuHandlers tests run even when it is
            ' False.
            Dim bDefaultRead As Boolean = True

            'Step 1: Resolve default value.
            Try
                Dim g_reg_type As RegistryKey
                g_reg_type = Registry.ClassesRoot.OpenSubKey(sPath)

                If g_reg_type IsNot Nothing Then
                    ' GetValue("", "") reads the default value. A missing default and an empty
                    ' default both give "". A read that fails leaves out the checks of the default.
                    sValueData = CStr(g_reg_type.GetValue("", ""))
                End If

            Catch ex As Exception
                ErrorLogger.c(ex)
                bDefaultRead = False
            End Try

            'Step 2: check the key by its kind.
            Try

                ' Each test matches the end of the path without regard to case, so
                ' ...\shell\open\command triggers only the Command test. Likewise
                ' ...\shell\printto does not match the \print test, because its last characters
                ' differ.
                If bDefaultRead AndAlso sPath.ToLower.EndsWith("\defaulticon") Then
                    If sValueData = "" Then
                        QueueTweak("HKEY_CLASSES_ROOT", sPath, "", "", "Null DefaultIcon")
                    End If
                End If

                If bDefaultRead AndAlso sPath.ToLower.EndsWith("\command") Then
                    If sValueData = "" Then
                        QueueTweak("HKEY_CLASSES_ROOT", sPath, "", "", "Null Command")
                    End If
                End If

                ' A non-empty CLSID default that is not wrapped in braces is left alone; only a
                ' braced value is looked up through IsValidCLSID.
                If bDefaultRead AndAlso sPath.ToLower.EndsWith("\clsid") Then
                    If sValueData = "" Then
                        QueueTweak("HKEY_CLASSES_ROOT", sPath, "", "", "Null FileType CLSID")
                    ElseIf sValueData.StartsWith("{") AndAlso sValueData.EndsWith("}") Then
                        'If the registry value contained a CLSID, let's see if it resolves.
                        If IsValidCLSID(sValueData) = False Then
                            QueueTweak("HKEY_CLASSES_ROOT", sPath, "", "", "Null CLSID")
                        End If
                    End If
                End If

                If bDefaultRead AndAlso sPath.ToLower.EndsWith("\curver") Then
                    If sValueData = "" Then
                        QueueTweak("HKEY_CLASSES_ROOT", sPath, "", "", "Null CurVer")
                    ElseIf Registry.ClassesRoot.OpenSubKey(sValueData) Is Nothing Then
                        QueueTweak("HKEY_CLASSES_ROOT", sPath, "", sValueData, "Invalid CurVer")
                    End If
                End If

                ' These ShellNew and verb tests do not read the default value; they depend only on
                ' the path suffix and on CanDeleteKey returning True for the key.
                If sPath.ToLower.EndsWith("\shellnew") AndAlso CanDeleteKey(Registry.ClassesRoot, sPath) Then
                    QueueTweak("HKEY_CLASSES_ROOT", sPath, "", "", "Null ShellNew")
                End If

                If sPath.ToLower.EndsWith("\open") AndAlso CanDeleteKey(Registry.ClassesRoot, sPath) Then
                    QueueTweak("HKEY_CLASSES_ROOT", sPath, "", "", "Null Open")
                End If

                If sPath.ToLower.EndsWith("\print") AndAlso CanDeleteKey(Registry.ClassesRoot, sPath) Then
                    QueueTweak("HKEY_CLASSES_ROOT", sPath, "", "", "Null Print")
                End If

                If sPath.ToLower.EndsWith("\printto") AndAlso CanDeleteKey(Registry.ClassesRoot, sPath) Then
                    QueueTweak("HKEY_CLASSES_ROOT", sPath, "", "", "Null PrintTo")
                End If

                If sPath.ToLower.EndsWith("\contextmenuhandlers") Then

                    ' The key is opened again here because g_reg_type exists only inside the Step
                    ' 1 Try block.
                    g_reg = Registry.ClassesRoot.OpenSubKey(sPath)
                    If g_reg IsNot Nothing Then

                        g_sSubKeyNames = g_reg.GetSubKeyNames()

                        For i = 0 To g_sSubKeyNames.Length - 1

                            sKeyName = g_sSubKeyNames(i)

                            ' A subkey whose name is wrapped in braces is taken as a CLSID and
                            ' looked up directly; any other name is resolved through that subkey's
                            ' default value.
                            If sKeyName.StartsWith("{") AndAlso sKeyName.EndsWith("}") Then
                                'The handler is named by its CLSID.
                                If Registry.ClassesRoot.OpenSubKey("CLSID\" & sKeyName) Is Nothing Then
                                    QueueTweak("HKEY_CLASSES_ROOT", sPath & "\" & sKeyName, "", "", "Null ContextMenuHandlers")
                                End If
                            Else
                                'The handler keeps its CLSID in the default value.
                                g_reg_subkey = Registry.ClassesRoot.OpenSubKey(sPath & "\" & sKeyName)
                                If g_reg_subkey IsNot Nothing Then
                                    ' sValueData is reused here, so after this loop it no longer
                                    ' holds the default read in Step 1; nothing later in the
                                    ' method reads it.
                                    sValueData = CStr(g_reg_subkey.GetValue("", ""))

                                    If sValueData = "" Then
                                        QueueTweak("HKEY_CLASSES_ROOT", sPath & "\" & sKeyName, "", "", "Null ContextMenuHandlers")
                                    ElseIf sValueData.StartsWith("{") AndAlso sValueData.EndsWith("}") Then
                                        If Registry.ClassesRoot.OpenSubKey("CLSID\" & sValueData) Is Nothing Then
                                            QueueTweak("HKEY_CLASSES_ROOT", sPath & "\" & sKeyName, "", sValueData, "Invalid ContextMenuHandlers")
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

            'Step 3: check the string values of the key.
            ae = Registry.ClassesRoot.OpenSubKey(sPath)
            ' Step 3 runs even when Step 1 or Step 2 logged an error, because each of those steps
            ' catches its exceptions inside its own Try block.
            If ae Is Nothing Then Exit Sub

            g_valueNames = ae.GetValueNames
            For j = 0 To g_valueNames.Length - 1

                sValueName = g_valueNames(j)
                ad = ""

                Try
                    If ae.GetValueKind(sValueName) = RegistryValueKind.String Then
                        ad = CStr(ae.GetValue(sValueName, ""))
                    End If

                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

                If ad <> "" Then
                    ' ba does for file types what az does for extensions: ValidateFileExtensions
                    ' queues Null File Type when no key in the type's subtree sets it.
                    ba = True
                    If FileChecker.c(ad) Then
                        QueueTweak("HKEY_CLASSES_ROOT", sPath, sValueName, ad, "Invalid FileType")
                    End If
                End If

            Next

        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Enumerate and check the file types inside of the ClassesRoot registry.
    ''' </summary>
    ''' <param name="sPath">Current path to look at.</param>
    Private Sub CheckClassesRootFileTypes(ByVal sPath As String)
        Dim g_sKeyNames As String() = Nothing
        Dim i As Integer

        Try
            Dim g_reg As RegistryKey
            g_reg = Registry.ClassesRoot.OpenSubKey(sPath)
            If g_reg Is Nothing Then Exit Sub

            g_sKeyNames = g_reg.GetSubKeyNames
            Dim sKeyname As String

            'Now, loop through each key in the directory.
            For i = 0 To g_sKeyNames.Length - 1

                sKeyname = g_sKeyNames(i)

                CheckClassesRootFileType_Check(sPath & "\" & sKeyname)
                ' The checker runs on each child before the walker goes into it, so every key
                ' below the type is checked once, depth first. The type's own key is checked by
                ' ValidateFileExtensions before this walk starts.
                CheckClassesRootFileTypes(sPath & "\" & sKeyname)
                g()
            Next

        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Entry point for the class.  This checks the file types and extensions in ClassesRoot
    ''' and HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts.
    ''' </summary>
    Protected Overrides Sub RunChecks()

        ' The two passes run one after the other; ValidateOpenWithLists reuses the ae and ac
        ' fields, which ValidateFileExtensions leaves holding its last key and name.
        ValidateFileExtensions()
        ValidateOpenWithLists()

    End Sub


    ''' <summary>
    ''' Enumerates ClassesRoot entries for file types and extensions.
    ''' </summary>
    Public Sub ValidateFileExtensions()
        Dim g_sKeyNames As String() = Nothing
        Dim i As Integer

        k("File Type: ClassesRoot")
        g()

        Try
            Dim g_sRootKeyNames As String()
            Dim j As Integer

            ' Only the top-level names are read here, and each one is then sorted into a skipped,
            ' deletable, extension or file type case.
            g_sRootKeyNames = Registry.ClassesRoot.GetSubKeyNames

            'Now, loop through each key in the directory.
            For j = 0 To g_sRootKeyNames.Length - 1

                ac = g_sRootKeyNames(j)
                Try

                    'This filters file type keys from junk.
                    If ac.ToLower = "clsid" Then Continue For
                    ' The comparisons are made in lower case, so each listed name is skipped in
                    ' any casing, for example both CLSID and clsid.
                    If ac.ToLower = "interface" Then Continue For
                    If ac.ToLower = "typelib" Then Continue For
                    If ac.ToLower = "local settings" Then Continue For
                    If ac.ToLower = "wow6432node" Then Continue For
                    If ac.ToLower = "record" Then Continue For
                    If ac.ToLower = "*" Then Continue For
                    If ac.ToLower = "licenses" Then Continue For

                    k("File Type: ClassesRoot\" & ac)
                    g()

                    ' CanDeleteKey is tried first, so a deletable key is queued whole as Null
                    ' FileType and none of its values or subkeys are examined.
                    If CanDeleteKey(Registry.ClassesRoot, ac) Then
                        QueueTweak("HKEY_CLASSES_ROOT", ac, "", "", "Null FileType")

                    ElseIf ac.StartsWith(".") Then

                        'A file extension.
                        ae = Registry.ClassesRoot.OpenSubKey(ac)
                        If ae Is Nothing Then Continue For

                        ' An extension with a non-empty default is only checked for whether that
                        ' default names an existing ClassesRoot key, and its subkeys are not
                        ' walked. For example, .abc with default abcfile is queued as Invalid File
                        ' Extension with data abcfile when HKEY_CLASSES_ROOT\abcfile is missing.
                        If ae.GetValue("", "") <> "" Then
                            If Registry.ClassesRoot.OpenSubKey(CStr(ae.GetValue("", ""))) Is Nothing Then
                                QueueTweak("HKEY_CLASSES_ROOT", ac, "", CStr(ae.GetValue("", "")), "Invalid File Extension")
                            End If
                        Else
                            ' With no default, az is cleared and the extension's own values and
                            ' then its whole subtree are scanned; the extension is queued as Null
                            ' File Extension only if none of them holds a non-empty string value.
                            az = False
                            CheckClassesRootFileType(ac)
                            CheckClassesRootKeys(ac)
                            If Not az Then
                                QueueTweak("HKEY_CLASSES_ROOT", ac, "", "", "Null File Extension")
                            End If
                        End If

                    Else

                        'A file type.
                        ba = False
                        ' A name without a leading dot is treated as a file type: ba has just been
                        ' cleared, and the type's key and every key below it go through
                        ' CheckClassesRootFileType_Check.
                        CheckClassesRootFileType_Check(ac)
                        CheckClassesRootFileTypes(ac)
                        If Not ba Then
                            QueueTweak("HKEY_CLASSES_ROOT", ac, "", "", "Null File Type")
                        End If

                    End If

                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ' An error on one root key is logged, and the loop continues with the next
                    ' name.
                    ErrorLogger.c(ex)
                End Try

            Next

        Catch ex As AbortSignal
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try


        k("File Type: HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts")
        g()

        Try
            Dim g_reg As RegistryKey
            g_reg = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts")
            ' When the FileExts key is absent the method returns here; the ClassesRoot pass has
            ' already finished by then.
            If g_reg Is Nothing Then Exit Sub

            g_sKeyNames = g_reg.GetSubKeyNames

            For i = 0 To g_sKeyNames.Length - 1

                ac = g_sKeyNames(i)
                Try

                    k("File Type: HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & ac)
                    g()

                    ' A deletable FileExts entry is queued whole. Otherwise its subkeys are walked
                    ' only when HasNoValues is True for the entry itself.
                    If CanDeleteKey(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & ac) Then
                        QueueTweak("HKEY_CURRENT_USER", "Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & ac, "", "", "Invalid FileExt")

                    ElseIf HasNoValues(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & ac) Then
                        CheckCurrentUserKeys("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & ac)
                        ' bb is still True only if every subkey visited returned True from
                        ' HasNoValues. Then the whole entry is queued.
                        If bb Then
                            QueueTweak("HKEY_CURRENT_USER", "Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & ac, "", "", "Invalid FileExt")
                        End If
                        ' bb is set back to True for the next entry, including when the walk ended
                        ' early with False.
                        bb = True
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
            Exit Sub
        End Try

    End Sub


    ''' <summary>
    ''' Checks the OpenWithList and OpenWithProgids keys under
    ''' HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts.
    ''' </summary>
    Public Sub ValidateOpenWithLists()
        Dim g_sKeyNames As String() = Nothing
        Dim i As Integer
        Dim bOpenWithListFound As Boolean = False
        Dim bOpenWithProgidsFound As Boolean = False
        Dim sValueName As String = Nothing
        Dim sValueData As String = Nothing
        Dim sProgid As String = Nothing
        Dim g_sValueNames As String() = Nothing
        Dim j As Integer
        Dim g_sProgids As String() = Nothing
        Dim n As Integer

        k("File Extension: Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts")
        g()

        Try
            Dim g_reg_subkey As RegistryKey = Nothing

            ' A missing FileExts key ends the method without queuing anything.
            ae = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts")
            If ae Is Nothing Then Exit Sub

            g_sKeyNames = ae.GetSubKeyNames

            For i = 0 To g_sKeyNames.Length - 1

                ' Both flags are cleared for each entry, so the lists of one entry never count for
                ' the next.
                bOpenWithListFound = False
                bOpenWithProgidsFound = False
                ac = g_sKeyNames(i)

                k("File Extension: Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & ac)
                g()

                'Programs listed in OpenWithList must exist under ClassesRoot\Applications.
                Try
                    g_reg_subkey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & ac & "\OpenWithList")

                    If g_reg_subkey IsNot Nothing Then
                        ' The list is scanned only when HasNoValues is False for it. Only
                        ' then is bOpenWithListFound set, and that flag feeds the decision at the
                        ' end of the loop.
                        If Not HasNoValues(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & ac & "\OpenWithList") Then

                            bOpenWithListFound = True
                            g_sValueNames = g_reg_subkey.GetValueNames

                            For j = 0 To g_sValueNames.Length - 1

                                sValueName = g_sValueNames(j)
                                Try

                                    ' The MRUList value is skipped by name in any casing; the data
                                    ' of every other value is taken as an application name.
                                    If sValueName.ToLower = "mrulist" Then Continue For

                                    sValueData = CStr(g_reg_subkey.GetValue(sValueName, ""))

                                    ' For example, a value named a with data app.exe passes only
                                    ' when HKEY_CLASSES_ROOT\Applications\app.exe opens; a value
                                    ' with empty data is queued with no data attached.
                                    If sValueData = "" Then
                                        QueueTweak("HKEY_CURRENT_USER", "Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & ac & "\OpenWithList", sValueName, "", "Invalid File Extension")
                                    ElseIf Registry.ClassesRoot.OpenSubKey("Applications\" & sValueData) Is Nothing Then
                                        QueueTweak("HKEY_CURRENT_USER", "Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & ac & "\OpenWithList", sValueName, sValueData, "Invalid File Extension")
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

                ' The OpenWithList key is closed before g_reg_subkey is reassigned to
                ' OpenWithProgids.
                If g_reg_subkey IsNot Nothing Then g_reg_subkey.Close()

                'ProgIDs listed in OpenWithProgids must exist under ClassesRoot.
                Try
                    g_reg_subkey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & ac & "\OpenWithProgids")

                    If g_reg_subkey IsNot Nothing Then
                        If Not HasNoValues(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & ac & "\OpenWithProgids") Then

                            bOpenWithProgidsFound = True
                            ' Here the value names, not their data, are the ProgIDs, and each one
                            ' must open as a top-level ClassesRoot key.
                            g_sProgids = g_reg_subkey.GetValueNames

                            For n = 0 To g_sProgids.Length - 1

                                sProgid = g_sProgids(n)
                                Try

                                    If Registry.ClassesRoot.OpenSubKey(sProgid) Is Nothing Then
                                        QueueTweak("HKEY_CURRENT_USER", "Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & ac & "\OpenWithProgids", sProgid, "", "Invalid File Extension")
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

                If g_reg_subkey IsNot Nothing Then g_reg_subkey.Close()

                ' The whole entry is queued when neither list was scanned, which happens when each
                ' list is either missing or gets True from HasNoValues. Bad items found inside a
                ' scanned list do not trigger this.
                If Not bOpenWithListFound AndAlso Not bOpenWithProgidsFound Then
                    QueueTweak("HKEY_CURRENT_USER", "Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" & ac, "", "", "Invalid File Extension")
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
