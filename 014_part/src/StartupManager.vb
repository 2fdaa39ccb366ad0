' Builds a list of ListViewItem rows describing programs set to start automatically, read from
' registry value lists under LocalMachine and CurrentUser and from files in folders, each taken
' once from its enabled location and once from its disabled location. RefreshAll clears the public
' _icons and _listItems lists, fills _processNames first because IsKnownEntry compares against it,
' then runs every scan. Each row is assembled in the shared _itemFields array, and its icon is
' appended to _icons in the same order as the row. Enabled rows whose command is missing from the
' list loaded at construction are painted red. DeleteItemFile and ToggleItemFile use a row's group
' column (3) and type column (6) with ResolveRegistryKey to find the registry key or folder to
' change, and most failures are logged through ErrorLogger.c and swallowed so the rest of a scan
' goes on.
Imports System.IO
Imports Microsoft.Win32
Imports Localizator

Public Class StartupManager
    ''' <summary>
    ''' Gets one entry per row built: the shell icon, or Nothing when no executable path was
    ''' extracted.
    ''' </summary>
    Public _icons As New List(Of Icon)
    Public _listItems As New List(Of ListViewItem)

    ''' <summary>
    ''' Seven slots, 0 to 6: name, command, existence text, group tag, known-process text,
    ''' executable path and type. The array is reused for every row. The ListViewItem constructor
    ''' builds its subitems from these strings when it is called, so overwriting the array for the
    ''' next row leaves earlier rows unchanged.
    ''' </summary>
    Private _itemFields(6) As String
    ''' <summary>
    ''' Declared before _trustedPaths because field initializers run in declaration order and
    ''' LoadTrustedPaths reads this value. Moving it below would leave it Nothing during that call.
    ''' </summary>
    Private _startupPath As String = Application.StartupPath
    ''' <summary>
    ''' Only HighlightItem changes it, and only when refreshing is False. RefreshAll always passes
    ''' True, so a full refresh never increases it.
    ''' </summary>
    Private _flaggedCount As Short = 0
    Private _trustedPaths() As String = LoadTrustedPaths()
    Private _systemNames() As String = {DecodeString("", 14), DecodeString("", 14)}
    ''' <summary>
    ''' Stays Nothing until CollectProcessNames runs. Before then, IsKnownEntry's loop throws and
    ''' the method returns False.
    ''' </summary>
    Private _processNames() As String

    ''' <summary>
    ''' Holds the reader created most recently. SaveShortcut and AddFolderEntries both replace it.
    ''' </summary>
    Private _shortcut As ShortcutReader

    ''' <summary>
    ''' Returns Nothing when the file is missing or empty, and HighlightItem then flags nothing. The
    ''' array grows by one slot per line. Because i is a Short, a file with more than 32767 lines
    ''' overflows; the error is logged and the lines read so far are returned.
    ''' </summary>
    Private Function LoadTrustedPaths() As String()
        If Not File.Exists(_startupPath & DecodeString("", 17)) Then Return Nothing

        Dim reader As StreamReader = New StreamReader(_startupPath & DecodeString("", 17))
        Dim lines As String() = Nothing
        Dim i As Short = 0

        Try
            While reader.Peek >= 0
                ReDim Preserve lines(i) : lines(i) = reader.ReadLine() : i += 1
            End While
        Catch ex As Exception
            ErrorLogger.c(ex)
        Finally
            reader.Close()
        End Try

        Return lines
    End Function

    ''' <summary>
    ''' Process names must be collected before any scan so that the known-process column is correct.
    ''' Application.DoEvents between steps lets queued window messages be handled during a long
    ''' refresh. Every scan gets True, so the flagged count is not changed.
    ''' </summary>
    Public Sub RefreshAll()
        _listItems.Clear() : _icons.Clear() : Application.DoEvents()
        CollectProcessNames() : Application.DoEvents()
        LoadFolderEntries(True) : Application.DoEvents()
        LoadStartupEntries(True) : Application.DoEvents()
        ScanMachineLogon(True) : Application.DoEvents()
        ScanMachineRun(True) : Application.DoEvents()
        ScanMachineServices(True) : Application.DoEvents()
        ScanMachineExtensions(True) : Application.DoEvents()
        ScanMachineShell(True) : Application.DoEvents()
        ScanUserRun(True) : Application.DoEvents()
        ScanUserLogon(True) : Application.DoEvents()
        ScanUserShell(True)
    End Sub

    ''' <summary>
    ''' target is whatever ResolveRegistryKey returned, either a registry key or a folder path. The
    ''' method is first called on target through late binding. If that call fails, for example
    ''' because target is a string, the catch branch treats target as a folder path: it creates the
    ''' folder if needed, builds a ShortcutReader for name plus a suffix inside it, passes value to
    ''' a, and then calls c.
    ''' </summary>
    Public Sub SaveShortcut(ByVal target As Object, ByVal name As String, ByVal value As String)
        Try
            Dim args() As Object = {name, value}

            CallByName(target, DecodeString("", 16), CallType.Method, args)

            name = CType(args(0), String)
            value = CType(args(1), String)

        Catch ex As Exception
            If Not Directory.Exists(target) Then Directory.CreateDirectory(target)
            _shortcut = New ShortcutReader(target & Path.DirectorySeparatorChar & name & DecodeString("", 16)) : _shortcut.a(value) : _shortcut.c()

            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Maps a group tag to a location. create is True for the location holding active entries and
    ''' False for the location holding disabled ones, matching what the load methods pass. Select
    ''' Case returns the first matching case. A case returns one of three things: a key from
    ''' CreateSubKey, which opens the key or makes it if absent; a value from Registry.GetValue,
    ''' which is Nothing when the key or value is absent; or a folder path string. If no case
    ''' matches, the method returns "". The return type is Object, so callers either pass the result
    ''' to CallByName or join it into a path with &amp;.
    ''' </summary>
    Public Function ResolveRegistryKey(ByVal keyName As String, ByVal create As Boolean) As Object
        If create Then
            Select Case keyName
                Case DecodeString("", 5) : Return Registry.LocalMachine.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.CurrentUser.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.LocalMachine.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.CurrentUser.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.LocalMachine.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.CurrentUser.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.LocalMachine.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.CurrentUser.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.LocalMachine.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.CurrentUser.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.LocalMachine.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.CurrentUser.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.GetValue(DecodeString("", 5), DecodeString("", 5), Nothing)
                Case DecodeString("", 5) : Return Environment.GetFolderPath(Environment.SpecialFolder.Startup)
                Case DecodeString("", 5) : Return Registry.LocalMachine.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.LocalMachine.CreateSubKey(DecodeString("", 5))
            End Select
        Else
            Select Case keyName
                Case DecodeString("", 5) : Return Registry.LocalMachine.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.CurrentUser.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.LocalMachine.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.CurrentUser.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.LocalMachine.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.CurrentUser.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.LocalMachine.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.CurrentUser.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.LocalMachine.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.CurrentUser.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.LocalMachine.CreateSubKey(DecodeString("", 5))
                Case DecodeString("", 5) : Return Registry.CurrentUser.CreateSubKey(DecodeString("", 5))
                ' If GetValue yields Nothing, & treats it as an empty string, so only the suffix
                ' is returned.
                Case DecodeString("", 5) : Return Registry.GetValue(DecodeString("", 5), DecodeString("", 5), Nothing) & DecodeString("", 5)
                Case DecodeString("", 5) : Return Environment.GetFolderPath(Environment.SpecialFolder.Programs) & DecodeString("", 5)
                Case DecodeString("", 5) : Return Registry.LocalMachine.CreateSubKey(DecodeString("", 5))
                ' This case has no body, so a match falls through to the final Return "".
                Case DecodeString("", 5)
            End Select
        End If

        Return ""
    End Function

    ''' <summary>
    ''' Checked selects the enabled or disabled location. Rows whose type column matches the tag are
    ''' handled by calling a method on that location with the name and False, and the possibly
    ''' updated name is copied back into column 0. Any other row is deleted as a file whose path is
    ''' folder, separator, name, a suffix, and column 6. In AddFolderEntries, column 6 is the
    ''' lowercase extension without its dot.
    ''' </summary>
    Public Sub DeleteItemFile(ByVal item As ListViewItem)
        Try
            If item.SubItems(6).Text = DecodeString("", 14) Then
                Dim subItem As ListViewItem.ListViewSubItem = item.SubItems(0)

                Dim args() As Object = {subItem.Text, False}

                CallByName(ResolveRegistryKey(item.SubItems(3).Text, item.Checked), DecodeString("", 14), CallType.Method, args)
                subItem.Text = CType(args(0), String)
            Else
                File.Delete(ResolveRegistryKey(item.SubItems(3).Text, item.Checked) & Path.DirectorySeparatorChar & item.Text & DecodeString("", 14) & item.SubItems(6).Text)
            End If

        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' enabled names the side the entry is on now. For rows matching the tag, the value is removed
    ''' through a method call on the current location and then written to the opposite location by
    ''' SaveShortcut, using the name (column 0) and the command (column 1). For file rows, the file
    ''' is moved from the current folder to the opposite one.
    ''' </summary>
    Public Sub ToggleItemFile(ByVal item As ListViewItem, ByVal enabled As Boolean)
        Try
            If item.SubItems(6).Text = DecodeString("", 7) Then
                Dim subItem As ListViewItem.ListViewSubItem = item.SubItems(0)

                Dim args() As Object = {subItem.Text, False}

                CallByName(ResolveRegistryKey(item.SubItems(3).Text, enabled), DecodeString("", 7), CallType.Method, args)
                subItem.Text = CType(args(0), String)

                SaveShortcut(ResolveRegistryKey(item.SubItems(3).Text, Not enabled), item.SubItems(0).Text, item.SubItems(1).Text)
            Else
                Dim source As String = ResolveRegistryKey(item.SubItems(3).Text, enabled) & Path.DirectorySeparatorChar & item.SubItems(0).Text & DecodeString("", 7) & item.SubItems(6).Text
                Dim targetFolder As String = ResolveRegistryKey(item.SubItems(3).Text, Not enabled)

                ' Creates the destination folder if needed, because File.Move does not create it.
                If Not Directory.Exists(targetFolder) Then Directory.CreateDirectory(targetFolder)

                Try
                    Dim destination As String = targetFolder & Path.DirectorySeparatorChar & item.SubItems(0).Text & DecodeString("", 7) & item.SubItems(6).Text
                    ' After the move, column 5 holds the moved file's path instead of the
                    ' extracted executable path. File.Move throws if the destination already
                    ' exists, and that error is logged here without reaching the outer handler.
                    File.Move(source, destination) : item.SubItems(5).Text = destination
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            End If

        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The enabled folder and the disabled folder are read in separate Try blocks, so a failure in
    ''' one, such as a result that cannot be converted to a String path, does not skip the other.
    ''' </summary>
    Public Sub LoadFolderEntries(ByVal refreshing As Boolean)
        Try
            Dim folder As String = ResolveRegistryKey(DecodeString("", 0), True)
            If Directory.Exists(folder) Then
                Dim files As String() = Directory.GetFiles(folder, DecodeString("", 0))
                AddFolderEntries(files, True, DecodeString("", 0), refreshing)
            End If
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Try
            Dim disabledFolder As String = ResolveRegistryKey(DecodeString("", 0), False)
            If Directory.Exists(disabledFolder) Then
                Dim files As String() = Directory.GetFiles(disabledFolder, DecodeString("", 0))
                AddFolderEntries(files, False, DecodeString("", 0), refreshing)
            End If
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    Public Sub LoadStartupEntries(ByVal refreshing As Boolean)
        Try
            Dim folder As String = ResolveRegistryKey(DecodeString("", 1), True)
            If Directory.Exists(folder) Then
                Dim files As String() = Directory.GetFiles(folder, DecodeString("", 1))
                AddFolderEntries(files, True, DecodeString("", 1), refreshing)
            End If
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Try
            Dim disabledFolder As String = ResolveRegistryKey(DecodeString("", 1), False)
            If Directory.Exists(disabledFolder) Then
                Dim files As String() = Directory.GetFiles(disabledFolder, DecodeString("", 1))
                AddFolderEntries(files, False, DecodeString("", 1), refreshing)
            End If
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Accessing MainModule throws for processes that cannot be inspected, and this attribute makes
    ''' the debugger treat those expected exceptions as non-user code.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Sub CollectProcessNames()
        Dim index As Integer = 0
        Try
            Dim processes() As Process = Process.GetProcesses
            Application.DoEvents()
            For Each proc As Process In processes
                Try
                    Application.DoEvents()
                    ' ReDim Preserve resizes to index+1 each time, so the first iteration cuts any
                    ' array left from an earlier call down to one slot. The result holds exactly
                    ' the processes of this call. If there are no processes, the array is not
                    ' resized.
                    ReDim Preserve _processNames(index)
                    Try
                        If proc.ProcessName = DecodeString("", 10) OrElse proc.ProcessName = DecodeString("", 10) Then
                            _processNames(index) = proc.ProcessName
                        Else
                            ' ModuleName includes the extension, for example "notepad.exe", while
                            ' ProcessName does not ("notepad"). IsKnownEntry accepts both forms.
                            _processNames(index) = proc.MainModule.ModuleName
                        End If
                    Catch ex As Exception
                        _processNames(index) = proc.ProcessName : ErrorLogger.c(ex)
                    End Try
                    index += 1
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Every scan reads the same subkey twice, once for enabled and once for disabled, with the
    ''' group tag that ResolveRegistryKey later uses to find it again.
    ''' </summary>
    Public Sub ScanMachineLogon(ByVal refreshing As Boolean)
        ReadKeyValues(Registry.LocalMachine, DecodeString("", 2), True, DecodeString("", 2), refreshing)
        ReadKeyValues(Registry.LocalMachine, DecodeString("", 2), False, DecodeString("", 2), refreshing)
    End Sub

    Public Sub ScanMachineRun(ByVal refreshing As Boolean)
        ReadKeyValues(Registry.LocalMachine, DecodeString("", 0), True, DecodeString("", 0), refreshing)
        ReadKeyValues(Registry.LocalMachine, DecodeString("", 0), False, DecodeString("", 0), refreshing)
    End Sub

    Public Sub ScanMachineServices(ByVal refreshing As Boolean)
        ReadKeyValues(Registry.LocalMachine, DecodeString("", 4), True, DecodeString("", 4), refreshing)
        ReadKeyValues(Registry.LocalMachine, DecodeString("", 4), False, DecodeString("", 4), refreshing)
    End Sub

    Public Sub ScanMachineExtensions(ByVal refreshing As Boolean)
        ReadKeyValues(Registry.LocalMachine, DecodeString("", 18), True, DecodeString("", 18), refreshing)
        ReadKeyValues(Registry.LocalMachine, DecodeString("", 18), False, DecodeString("", 18), refreshing)
    End Sub

    ''' <summary>
    ''' The last pair uses the filtered reader, so only the specific value names it accepts are
    ''' listed.
    ''' </summary>
    Public Sub ScanMachineShell(ByVal refreshing As Boolean)
        ReadKeyValues(Registry.LocalMachine, DecodeString("", 4), True, DecodeString("", 4), refreshing)
        ReadKeyValues(Registry.LocalMachine, DecodeString("", 4), False, DecodeString("", 4), refreshing)
        ReadKeyValues(Registry.LocalMachine, DecodeString("", 4), True, DecodeString("", 4), refreshing)
        ReadKeyValues(Registry.LocalMachine, DecodeString("", 4), False, DecodeString("", 4), refreshing)
        ReadKeyValues(Registry.LocalMachine, DecodeString("", 4), True, DecodeString("", 4), refreshing)
        ReadKeyValues(Registry.LocalMachine, DecodeString("", 4), False, DecodeString("", 4), refreshing)
        ReadKeyValuesFiltered(Registry.LocalMachine, DecodeString("", 4), True, DecodeString("", 4), refreshing)
        ReadKeyValuesFiltered(Registry.LocalMachine, DecodeString("", 4), False, DecodeString("", 4), refreshing)
    End Sub

    Public Sub ScanUserRun(ByVal refreshing As Boolean)
        ReadKeyValues(Registry.CurrentUser, DecodeString("", 4), True, DecodeString("", 4), refreshing)
        ReadKeyValues(Registry.CurrentUser, DecodeString("", 4), False, DecodeString("", 4), refreshing)
    End Sub

    Public Sub ScanUserLogon(ByVal refreshing As Boolean)
        ReadKeyValues(Registry.CurrentUser, DecodeString("", 17), True, DecodeString("", 17), refreshing)
        ReadKeyValues(Registry.CurrentUser, DecodeString("", 17), False, DecodeString("", 17), refreshing)
    End Sub

    Public Sub ScanUserShell(ByVal refreshing As Boolean)
        ReadKeyValues(Registry.CurrentUser, DecodeString("", 17), True, DecodeString("", 17), refreshing)
        ReadKeyValues(Registry.CurrentUser, DecodeString("", 17), False, DecodeString("", 17), refreshing)
        ReadKeyValues(Registry.CurrentUser, DecodeString("", 17), True, DecodeString("", 17), refreshing)
        ReadKeyValues(Registry.CurrentUser, DecodeString("", 17), False, DecodeString("", 17), refreshing)
        ReadKeyValues(Registry.CurrentUser, DecodeString("", 17), True, DecodeString("", 17), refreshing)
        ReadKeyValues(Registry.CurrentUser, DecodeString("", 17), False, DecodeString("", 17), refreshing)
        ReadKeyValuesFiltered(Registry.CurrentUser, DecodeString("", 17), True, DecodeString("", 17), refreshing)
        ReadKeyValuesFiltered(Registry.CurrentUser, DecodeString("", 17), False, DecodeString("", 17), refreshing)
    End Sub

    ''' <summary>
    ''' A missing subkey yields Nothing from OpenSubKey and produces no rows. The key is opened
    ''' read-only.
    ''' </summary>
    Private Sub ReadKeyValues(ByVal parent As RegistryKey, ByVal subKeyName As String, ByVal enabled As Boolean, ByVal group As String, ByVal refreshing As Boolean)
        Try

            Dim key As RegistryKey = parent.OpenSubKey(subKeyName)
            If key Is Nothing Then Return

            For Each valueName As String In key.GetValueNames()
                AddRegistryEntry(key, valueName, enabled, group, refreshing)
            Next

        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only values whose lowercase name equals one of two tags are added. Each value has its own
    ''' Try, so one bad value does not stop the others.
    ''' </summary>
    Private Sub ReadKeyValuesFiltered(ByVal parent As RegistryKey, ByVal subKeyName As String, ByVal enabled As Boolean, ByVal group As String, ByVal refreshing As Boolean)
        Dim key As RegistryKey

        Try
            key = parent.OpenSubKey(subKeyName)
        Catch ex As Exception
            ErrorLogger.c(ex)
            Return
        End Try

        If key Is Nothing Then Return

        Try
            For Each valueName As String In key.GetValueNames()
                Try
                    If valueName.ToLower = DecodeString("", 8) OrElse valueName.ToLower = DecodeString("", 8) Then
                        AddRegistryEntry(key, valueName, enabled, group, refreshing)
                    End If
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next

        Catch ex As Exception
            ErrorLogger.c(ex)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' An empty name counts as unknown; that is the case when no executable path was extracted. A
    ''' process name matches when, after trimming and upper-casing, it equals the file name or the
    ''' file name without its extension. For example, "Notepad.EXE" matches both "notepad.exe" and
    ''' "notepad".
    ''' </summary>
    Private Function IsKnownEntry(ByVal fileName As String) As Boolean
        If fileName = "" Then Return False

        Try
            For Each processName As String In _processNames
                If Trim(processName).ToUpper = Trim(fileName).ToUpper OrElse Trim(processName).ToUpper = Path.GetFileNameWithoutExtension(fileName).ToUpper Then Return True
            Next

            For Each systemName As String In _systemNames
                ' InStr returns a 1-based position, or 0 when not found, so this checks whether
                ' fileName occurs inside a system name, not the reverse.
                If InStr(systemName.ToUpper, fileName.ToUpper) <> 0 Then Return True
            Next

            Return False

        Catch ex As Exception
            ErrorLogger.c(ex)
            Return False
        End Try
    End Function

    Private Sub AddRegistryEntry(ByVal key As RegistryKey, ByVal valueName As String, ByVal enabled As Boolean, ByVal group As String, ByVal refreshing As Boolean)
        Dim icon As Icon
        Try
            ' An empty value name is the key's default value, and it is skipped.
            If valueName <> "" Then
                _itemFields(0) = valueName
                ' CStr turns numeric data into text and Nothing into "". Multi-string data cannot
                ' be converted, so the value is logged and no row is added.
                _itemFields(1) = CStr(key.GetValue(valueName))
                _itemFields(5) = CommandPathResolver.ExtractExecutablePath(_itemFields(1))

                If _itemFields(5) <> "" AndAlso CommandPathResolver.PathExists(_itemFields(5)) Then
                    ' Column 2 gets the SG.Get text keyed 1034 when an executable path exists on
                    ' disk, and 1237 otherwise. Column 4 below uses the same two keys for known
                    ' versus unknown processes.
                    _itemFields(2) = SG.Get(1034, SG.Get(1034, SG.Get(1034, SG.Get(1034, DecodeString("", 11)))))
                Else
                    _itemFields(2) = SG.Get(1237, SG.Get(1237, SG.Get(1237, SG.Get(1237, DecodeString("", 11)))))
                End If

                _itemFields(3) = DecodeString("", 11) & group

                If IsKnownEntry(Path.GetFileName(_itemFields(5))) Then
                    _itemFields(4) = SG.Get(1034, SG.Get(1034, SG.Get(1034, SG.Get(1034, DecodeString("", 11)))))
                Else
                    _itemFields(4) = SG.Get(1237, SG.Get(1237, SG.Get(1237, SG.Get(1237, DecodeString("", 11)))))
                End If

                _itemFields(6) = DecodeString("", 11)
                Dim item As New ListViewItem(_itemFields)

                If _itemFields(5) = "" Then
                    ' ImageIndex 0 is set only here. Folder rows without a path leave it unset.
                    _icons.Add(Nothing) : item.ImageIndex = 0
                Else
                    icon = ShellIcons.GetShellIcon(_itemFields(5), ShellIcons.IconSize.Small, "")
                    _icons.Add(icon)
                End If

                item.Checked = enabled
                ' HighlightItem reads _itemFields(1), so it must run before the array is
                ' overwritten for the next row.
                If enabled Then HighlightItem(item, refreshing)
                _listItems.Add(item)
            End If

        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    Private Sub AddFolderEntries(ByVal files As String(), ByVal enabled As Boolean, ByVal group As String, ByVal refreshing As Boolean)
        Try
            For Each filePath As String In files
                Try
                    Dim icon As Icon
                    ' One particular file name is always skipped. The comparison is made in
                    ' lowercase.
                    If Path.GetFileName(filePath).ToLower = DecodeString("", 12) Then Continue For

                    _itemFields(0) = Path.GetFileNameWithoutExtension(filePath)

                    If Path.GetExtension(filePath).ToLower = DecodeString("", 12) Then
                        _shortcut = New ShortcutReader(filePath)
                        ' For a shortcut file, the command comes from the reader's b result. Any
                        ' other file uses its own path as the command.
                        _itemFields(1) = _shortcut.b()
                    Else
                        _itemFields(1) = filePath
                    End If

                    ' Path.GetExtension includes the dot, which Remove(0, 1) drops:
                    ' "C:\x\Tool.LNK" gives "lnk" here and "Tool" in column 0. A file with no
                    ' extension gives "", Remove throws, and that file is skipped.
                    _itemFields(6) = Path.GetExtension(filePath).ToLower.Remove(0, 1)
                    _itemFields(5) = CommandPathResolver.ExtractExecutablePath(_itemFields(1))

                    If _itemFields(5) <> "" AndAlso CommandPathResolver.PathExists(_itemFields(5)) Then
                        _itemFields(2) = SG.Get(1034, SG.Get(1034, SG.Get(1034, SG.Get(1034, DecodeString("", 12)))))
                    Else
                        _itemFields(2) = SG.Get(1237, SG.Get(1237, SG.Get(1237, SG.Get(1237, DecodeString("", 12)))))
                    End If

                    _itemFields(3) = DecodeString("", 12) & group

                    If IsKnownEntry(Path.GetFileName(_itemFields(5))) Then
                        _itemFields(4) = SG.Get(1034, SG.Get(1034, SG.Get(1034, SG.Get(1034, DecodeString("", 12)))))
                    Else
                        _itemFields(4) = SG.Get(1237, SG.Get(1237, SG.Get(1237, SG.Get(1237, DecodeString("", 12)))))
                    End If

                    Dim item As New ListViewItem(_itemFields)

                    If _itemFields(5) = "" Then
                        _icons.Add(Nothing)
                    Else
                        icon = ShellIcons.GetShellIcon(_itemFields(5), ShellIcons.IconSize.Small, "")
                        _icons.Add(icon)
                    End If

                    item.Checked = enabled
                    If enabled Then HighlightItem(item, refreshing)
                    _listItems.Add(item)

                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A row is flagged only when the trusted list was loaded and column 1 does not appear in it
    ''' exactly. Array.IndexOf uses String.Equals, so the match is case-sensitive.
    ''' </summary>
    Private Sub HighlightItem(ByVal item As ListViewItem, ByVal refreshing As Boolean)
        Try
            If _trustedPaths IsNot Nothing Then
                If Array.IndexOf(_trustedPaths, _itemFields(1)) < 0 Then
                    item.BackColor = Color.Red
                    item.ForeColor = Color.White
                    ' _flaggedCount is a Short, so an increment past 32767 throws, and the error
                    ' is logged.
                    If Not refreshing Then _flaggedCount += 1
                End If
            End If
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

End Class
