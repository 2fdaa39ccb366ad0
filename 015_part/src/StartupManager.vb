' Collects startup entries from registry keys and shortcut folders into a list of ListViewItems
' with a matching list of icons, marks entries missing from a known-entries list, and can move
' entries between an active and a backup location or delete them. RefreshAll clears both lists and
' calls CollectProcessNames before any scanner, because every scanner compares each entry's file
' with the names it gathers. Each scanner goes through Parse_Registry_Key_Service,
' Parse_Registry_Key or Parse_Comments_Utilities, which fill the shared Current_Item_Details
' array, build an item from it and then call Tag_Items, which reads that same array.
' DeleteItemFile and MoveItemToFolder rely on ResolveStartupLocation mapping the location text
' stored in column 3 back to a registry key or folder. ExportStartupReport separately writes
' registry values and shortcut targets to a file under the application folder.
Imports Microsoft.Win32

Public Class StartupManager
#Region "Globals"
    REM /////////////////////////////////////////////////////////////////////////
    REM                 Icons and items found by the last scan
    REM /////////////////////////////////////////////////////////////////////////
    Public Icons As New List(Of System.Drawing.Icon)
    ''' <summary>
    ''' Rebuilt by RefreshAll; each item carries seven columns taken from Current_Item_Details, with
    ''' Checked marking whether it came from the active or the backup location.
    ''' </summary>
    Public Items As New List(Of System.Windows.Forms.ListViewItem)
    REM /////////////////////////////////////////////////////////////////////////
    REM                            Misc
    REM /////////////////////////////////////////////////////////////////////////
    Private Current_Item_Details(6) As String
    ''' <summary>
    ''' Declared before Process_EntryList on purpose: VB runs field initializers in declaration
    ''' order, and Read_Known_Entries needs this path while Process_EntryList is being initialized.
    ''' </summary>
    Private SystemRootPath As String = System.Windows.Forms.Application.StartupPath
    ''' <summary>
    ''' Raised only by Tag_Items when skipCount is False; no shown method resets it, so the count
    ''' grows with each such scan.
    ''' </summary>
    Private Process_Count As Short = 0
    REM /////////////////////////////////////////////////////////////////////////
    REM            List of known entries read from the application folder
    REM /////////////////////////////////////////////////////////////////////////
    Private Process_EntryList As String() = Me.Read_Known_Entries()
    ''' <summary>
    ''' Profile_Isolated checks whether a catalog word contains the file name, not the reverse. For
    ''' example, "win" matches because "WINDOWS" contains "WIN", while "windows.exe" matches
    ''' nothing.
    ''' </summary>
    Private Detection_Catalog As String() = New String() {"sys", "windows"}
    REM /////////////////////////////////////////////////////////////////////////
    REM            List of processes active during the scan
    REM /////////////////////////////////////////////////////////////////////////
    Private Active_AppList As String()
    ''' <summary>
    ''' One ShortcutFile instance shared by CreateShortcut, Parse_Comments_Utilities and
    ''' ExportStartupReport; each use replaces it, so no call relies on an earlier instance.
    ''' </summary>
    Private Active_Utilities As ShortcutFile
#End Region
#Region "Methods"
    REM /////////////////////////////////////////////////////////////////////////////////
    REM                     Read the list of known entries
    REM /////////////////////////////////////////////////////////////////////////////////
    Private Function Read_Known_Entries() As String()
        ' Returns one array element per line of the file, or Nothing if the file is absent or
        ' holds no lines.
        Dim Entry_Reader As IO.StreamReader, Entries() As String, Entry_Count As Short
        If Not IO.File.Exists(SystemRootPath & "") Then
            Return Nothing
        End If
        Entry_Reader = New IO.StreamReader(SystemRootPath & "")
        Entries = Nothing
        Entry_Count = 0
        Try
            Try
                Do While Entry_Reader.Peek() >= 0
                    ' Grows the array by one slot per line. For a three-line file the bounds go 0,
                    ' then 1, then 2, giving Entries(0..2).
                    ReDim Preserve Entries(Entry_Count)
                    Entries(Entry_Count) = Entry_Reader.ReadLine()
                    Entry_Count += 1S
                Loop
            Catch exp As Exception
                ' A read error stops the loop; the lines read up to that point are still returned.
                ErrorLogger.c(exp)
            End Try
        Finally
            ' The reader is closed in the outer Finally, so it is released whether the read
            ' succeeds or fails.
            Entry_Reader.Close()
        End Try
        Return Entries
    End Function
    REM /////////////////////////////////////////////////////////////////////////////////
    REM                     Return count of tagged entries
    REM /////////////////////////////////////////////////////////////////////////////////
    Public Function GetItemCount() As Short
        ' Counts only the enabled items tagged by Tag_Items during scans run with skipCount False.
        ' RefreshAll passes True everywhere, so it does not change this value.
        Return Me.Process_Count
    End Function
    REM /////////////////////////////////////////////////////////////////////////////////
    REM                     Refresh all current listings and values
    REM /////////////////////////////////////////////////////////////////////////////////
    Public Sub RefreshAll()
        REM //////////////////////////////////////////////////
        REM             Clean up old values
        REM //////////////////////////////////////////////////
        Items.Clear()
        ' Icons is cleared together with Items so the two lists stay index-aligned for the new
        ' scan.
        Icons.Clear()
        ' DoEvents between steps lets the form handle pending messages during the long scan, so
        ' the UI keeps responding.
        System.Windows.Forms.Application.DoEvents()
        REM //////////////////////////////////////////////////
        REM             Get all current values
        REM //////////////////////////////////////////////////
        Me.CollectProcessNames()
        System.Windows.Forms.Application.DoEvents()
        Me.ScanStartupShortcuts(True)
        System.Windows.Forms.Application.DoEvents()
        Me.ScanStartupFolders(True)
        System.Windows.Forms.Application.DoEvents()
        Me.ScanMachineRunKeys(True)
        System.Windows.Forms.Application.DoEvents()
        Me.ScanMachineServiceKeys(True)
        System.Windows.Forms.Application.DoEvents()
        Me.ScanMachineShellKeys(True)
        System.Windows.Forms.Application.DoEvents()
        Me.ScanMachinePolicyKeys(True)
        System.Windows.Forms.Application.DoEvents()
        Me.ScanAllMachineKeys(True)
        System.Windows.Forms.Application.DoEvents()
        Me.ScanUserRunKeys(True)
        System.Windows.Forms.Application.DoEvents()
        Me.ScanUserPolicyKeys(True)
        System.Windows.Forms.Application.DoEvents()
        Me.ScanAllUserKeys(True)
    End Sub
    REM /////////////////////////////////////////////////////////////////////////////////
    REM                     Write entry to the given location
    REM /////////////////////////////////////////////////////////////////////////////////
    Public Sub CreateShortcut(ByVal location As Object, ByVal entryName As String, ByVal entryValue As String)
        ' Late-bound call: invokes a method, named by a string, on whatever object
        ' ResolveStartupLocation returned, passing the entry name and value. When location is a
        ' RegistryKey this acts on the key.
        Try
            CallByName(location, "", CallType.Method, entryName, entryValue)
        Catch exp As Exception
            ' Fallback when the late-bound call throws, for example when location is a folder path
            ' string with no such method. The folder is created if needed so that writing the
            ' shortcut file does not fail on a missing directory.
            If Not IO.Directory.Exists(CStr(location)) Then
                IO.Directory.CreateDirectory(CStr(location))
            End If
            ' The file path is the folder, a separator, the entry name and a fixed suffix. The
            ' entry value goes to ShortcutFile.e before ShortcutFile.j is called.
            Active_Utilities = New ShortcutFile(location & IO.Path.DirectorySeparatorChar & entryName & "")
            Active_Utilities.e(entryValue)
            Active_Utilities.j()
            ' The original exception is logged even when the fallback succeeds, so a log entry
            ' here does not by itself mean the shortcut was not written.
            ErrorLogger.c(exp)
        End Try
    End Sub
    REM /////////////////////////////////////////////////////////////////////////////////
    REM                     Get given startup location
    REM /////////////////////////////////////////////////////////////////////////////////
    Public Function ResolveStartupLocation(ByVal location As String, ByVal enabled As Boolean) As Object
        ' Enabled picks the active table and disabled picks the backup table; callers pass Not
        ' enabled to get the opposite side of a move. Registry cases return a key from
        ' CreateSubKey, which opens the key writable and creates it if absent. Folder cases return
        ' a path string. The first matching Case wins, and anything unmatched falls through to the
        ' final Return "".
        If enabled Then
            REM //////////////////////////////////////////////////
            REM          Return requested active location
            REM //////////////////////////////////////////////////
            Select Case location
                Case ""
                    Return Registry.LocalMachine.CreateSubKey("")
                Case ""
                    Return Registry.CurrentUser.CreateSubKey("")
                Case ""
                    Return Registry.LocalMachine.CreateSubKey("")
                Case ""
                    Return Registry.CurrentUser.CreateSubKey("")
                Case ""
                    Return Registry.LocalMachine.CreateSubKey("")
                Case ""
                    Return Registry.CurrentUser.CreateSubKey("")
                Case ""
                    Return Registry.LocalMachine.CreateSubKey("")
                Case ""
                    Return Registry.CurrentUser.CreateSubKey("")
                Case ""
                    Return Registry.LocalMachine.CreateSubKey("")
                Case ""
                    Return Registry.CurrentUser.CreateSubKey("")
                Case ""
                    Return Registry.LocalMachine.CreateSubKey("")
                Case ""
                    Return Registry.CurrentUser.CreateSubKey("")
                Case ""
                    ' Registry.GetValue returns Nothing when the key or value does not exist,
                    ' since the default passed is Nothing.
                    Return Registry.GetValue("", "", Nothing)
                Case "C:\"
                    ' Returns the current user's Startup folder path as a string, which is what
                    ' the folder scanners cast with CStr.
                    Return Environment.GetFolderPath(Environment.SpecialFolder.Startup)
                Case ""
                    Return Registry.LocalMachine.CreateSubKey("")
                Case ""
                    Return Registry.LocalMachine.CreateSubKey("")
            End Select
        Else
            REM //////////////////////////////////////////////////
            REM          Return requested backup location
            REM //////////////////////////////////////////////////
            Select Case location
                Case ""
                    Return Registry.LocalMachine.CreateSubKey("")
                Case ""
                    Return Registry.CurrentUser.CreateSubKey("")
                Case ""
                    Return Registry.LocalMachine.CreateSubKey("")
                Case ""
                    Return Registry.CurrentUser.CreateSubKey("")
                Case ""
                    Return Registry.LocalMachine.CreateSubKey("")
                Case ""
                    Return Registry.CurrentUser.CreateSubKey("")
                Case ""
                    Return Registry.LocalMachine.CreateSubKey("")
                Case ""
                    Return Registry.CurrentUser.CreateSubKey("")
                Case ""
                    Return Registry.LocalMachine.CreateSubKey("")
                Case ""
                    Return Registry.CurrentUser.CreateSubKey("")
                Case ""
                    Return Registry.LocalMachine.CreateSubKey("")
                Case ""
                    Return Registry.CurrentUser.CreateSubKey("")
                Case ""
                    ' String.Concat treats a Nothing from GetValue as empty, so a missing value
                    ' still yields the fixed suffix alone.
                    Return String.Concat(Registry.GetValue("", "", Nothing), "")
                Case "Start"
                    ' Backup folder for the "Start" location, built from the Programs folder plus
                    ' a fixed suffix.
                    Return Environment.GetFolderPath(Environment.SpecialFolder.Programs) & ""
                Case ""
                    Return Registry.LocalMachine.CreateSubKey("")
                Case ""
            End Select
        End If
        REM //////////////////////////////////////////////////
        REM             Return empty string result
        REM //////////////////////////////////////////////////
        Return ""
    End Function
    REM /////////////////////////////////////////////////////////////////////////////////
    REM                     Delete the entry of a ListView item
    REM /////////////////////////////////////////////////////////////////////////////////
    Public Sub DeleteItemFile(ByVal item As System.Windows.Forms.ListViewItem)
        ' Column 6 holds the file extension only for folder entries, so a non-empty value selects
        ' the file branch and a blank one selects the registry branch. item.Checked chooses
        ' whether the entry is looked for in the active or the backup location.
        Try
            If Not item.SubItems(6).Text = "" Then
                ' item.Text is the same string as column 0. The path is the location, a separator,
                ' the name, a fixed piece, then the extension, mirroring how MoveItemToFolder
                ' builds its paths.
                Call IO.File.Delete(Me.ResolveStartupLocation(item.SubItems(3).Text, item.Checked) & IO.Path.DirectorySeparatorChar & item.Text & "" & item.SubItems(6).Text)
            Else
                ' Registry entry: the resolved key receives a late-bound method call with the
                ' value name and False.
                CallByName(Me.ResolveStartupLocation(item.SubItems(3).Text, item.Checked), "", CallType.Method, item.SubItems(0).Text, False)
            End If
        Catch exp As Exception
            ' Any failure, including a file or key that is already gone, is logged and the item is
            ' left as it was.
            ErrorLogger.c(exp)
        End Try
    End Sub
    REM /////////////////////////////////////////////////////////////////////////
    REM        Move an entry between its active and backup location
    REM /////////////////////////////////////////////////////////////////////////
    Public Sub MoveItemToFolder(ByVal item As System.Windows.Forms.ListViewItem, ByVal enabled As Boolean)
        ' The enabled argument names the side the entry is on now; the entry moves to the other
        ' side. item.Checked is not changed here, so the caller must keep the check state in step
        ' with the move.
        Try
            ' Same test as in DeleteItemFile: a non-empty extension in column 6 marks an entry
            ' that lives as a file.
            If Not item.SubItems(6).Text = "" Then
                REM //////////////////////////////////////////////////
                REM          Load previous state
                REM //////////////////////////////////////////////////
                Dim Current_State As String = Me.ResolveStartupLocation(item.SubItems(3).Text, enabled) & IO.Path.DirectorySeparatorChar & item.SubItems(0).Text & "" & item.SubItems(6).Text
                REM //////////////////////////////////////////////////
                REM           Update current state 
                REM //////////////////////////////////////////////////
                Dim Next_State As String = Me.ResolveStartupLocation(item.SubItems(3).Text, Not enabled)
                REM //////////////////////////////////////////////////
                REM          Validate path if needed
                REM //////////////////////////////////////////////////
                If Not IO.Directory.Exists(Next_State) Then
                    ' The destination folder may not exist yet, for example the first time a
                    ' backup is made, and File.Move needs an existing target directory.
                    Call IO.Directory.CreateDirectory(Next_State)
                End If
                REM //////////////////////////////////////////////////
                REM          Transfer between states
                REM //////////////////////////////////////////////////
                Try
                    ' Keeps the name and extension and changes only the folder. For example, name
                    ' "Tool" with extension "lnk" moves from the active folder to the backup
                    ' folder under the same file name.
                    Dim Target_Path As String = Next_State & IO.Path.DirectorySeparatorChar & item.SubItems(0).Text & "" & item.SubItems(6).Text
                    ' File.Move throws if the source is missing or the target already exists; the
                    ' inner Catch logs it and column 5 keeps the old path.
                    Call IO.File.Move(Current_State, Target_Path)
                    REM //////////////////////////////////////////////////
                    REM                Update subitem
                    REM //////////////////////////////////////////////////
                    item.SubItems(5).Text = Target_Path
                Catch moveExp As Exception
                    ErrorLogger.c(moveExp)
                End Try
            Else
                ' Registry entry: the value is first acted on in the source key by name, then
                ' recreated on the other side with CreateShortcut using the command in column 1.
                ' If the second step fails, CreateShortcut logs the error and does not throw.
                CallByName(Me.ResolveStartupLocation(item.SubItems(3).Text, enabled), "", CallType.Method, item.SubItems(0).Text, False)
                Me.CreateShortcut(Me.ResolveStartupLocation(item.SubItems(3).Text, Not enabled), item.SubItems(0).Text, item.SubItems(1).Text)
            End If
        Catch exp As Exception
            ErrorLogger.c(exp)
        End Try
    End Sub
    REM /////////////////////////////////////////////////////////////////////////
    REM                      Startup folders
    REM /////////////////////////////////////////////////////////////////////////
    Public Sub ScanStartupShortcuts(ByVal skipCount As Boolean)
        ' Active and backup folders are read in separate Try blocks, so a failure on one side
        ' still lets the other side be listed.
        Dim Startup_Path As String
        REM //////////////////////////////////////////////
        REM              Active entries
        REM //////////////////////////////////////////////
        Try
            ' CStr expects a folder path string from ResolveStartupLocation; a RegistryKey result
            ' would throw here, and that throw is logged by the Catch.
            Startup_Path = CStr(Me.ResolveStartupLocation("", True))
            If IO.Directory.Exists(Startup_Path) Then
                ' Only *.lnk files are listed. The "" location passed here becomes column 3, which
                ' later drives ResolveStartupLocation for moves and deletes.
                Call Me.Parse_Comments_Utilities(IO.Directory.GetFiles(Startup_Path, "*.lnk"), True, "", skipCount)
            End If
        Catch exp As Exception
            ErrorLogger.c(exp)
        End Try
        REM //////////////////////////////////////////////
        REM              Backup entries
        REM //////////////////////////////////////////////
        Try
            Startup_Path = CStr(Me.ResolveStartupLocation("", False))
            If IO.Directory.Exists(Startup_Path) Then
                Call Me.Parse_Comments_Utilities(IO.Directory.GetFiles(Startup_Path, "*.lnk"), False, "", skipCount)
            End If
        Catch exp As Exception
            ErrorLogger.c(exp)
        End Try
    End Sub
    ''' <summary>
    ''' Same two-pass shape as ScanStartupShortcuts: active entries with enabled True, then backup
    ''' entries with False, each guarded by its own Try.
    ''' </summary>
    Public Sub ScanStartupFolders(ByVal skipCount As Boolean)
        Dim Startup_Path As String
        REM //////////////////////////////////////////////
        REM              Active entries
        REM //////////////////////////////////////////////
        Try
            Startup_Path = CStr(Me.ResolveStartupLocation("", True))
            If IO.Directory.Exists(Startup_Path) Then
                Call Me.Parse_Comments_Utilities(IO.Directory.GetFiles(Startup_Path, "*.lnk"), True, "", skipCount)
            End If
        Catch exp As Exception
            ErrorLogger.c(exp)
        End Try
        REM //////////////////////////////////////////////
        REM              Backup entries
        REM //////////////////////////////////////////////
        Try
            Startup_Path = CStr(Me.ResolveStartupLocation("", False))
            If IO.Directory.Exists(Startup_Path) Then
                Call Me.Parse_Comments_Utilities(IO.Directory.GetFiles(Startup_Path, "*.lnk"), False, "", skipCount)
            End If
        Catch exp As Exception
            ErrorLogger.c(exp)
        End Try
    End Sub
    REM /////////////////////////////////////////////////////////////////////////
    REM                      Collect names of running processes
    REM /////////////////////////////////////////////////////////////////////////
    <DebuggerNonUserCode()>
    Public Sub CollectProcessNames()
        ' Index of the next free slot in Active_AppList. It advances only after a slot is written,
        ' so the array ends sized to the number of processes handled.
        Dim Process_Index As Integer
        Dim Current_Process As Process
        Process_Index = 0
        Try
            ' DebuggerNonUserCode marks this method as non-user code, so with Just My Code the
            ' debugger does not stop on the many MainModule exceptions expected below.
            Dim Active_Processes As Process() = Process.GetProcesses()
            System.Windows.Forms.Application.DoEvents()
            For Each Current_Process In Active_Processes
                Try
                    System.Windows.Forms.Application.DoEvents()
                    ' ReDim Preserve resizes the array for each process. Because the index starts
                    ' again at 0, a new run overwrites the old names and trims the array to the
                    ' new count.
                    ReDim Preserve Active_AppList(Process_Index)
                    Try
                        ' For processes whose name matches one of the two fixed names, only
                        ' ProcessName is stored and MainModule is not read.
                        If Current_Process.ProcessName = "" OrElse Current_Process.ProcessName = "" Then
                            Active_AppList(Process_Index) = Current_Process.ProcessName
                        Else
                            ' MainModule.ModuleName includes the extension, for example
                            ' "notepad.exe", while ProcessName does not ("notepad").
                            ' Profile_Isolated compares both forms so either kind of entry can
                            ' match.
                            Active_AppList(Process_Index) = Current_Process.MainModule.ModuleName
                        End If
                    Catch moduleExp As Exception
                        ' Reading MainModule often throws for processes the caller cannot inspect;
                        ' the short process name is stored instead so the slot is never left
                        ' empty.
                        Active_AppList(Process_Index) = Current_Process.ProcessName
                        ErrorLogger.c(moduleExp)
                    End Try
                    Process_Index += 1
                Catch processExp As Exception
                    ErrorLogger.c(processExp)
                End Try
            Next
        Catch exp As Exception
            ErrorLogger.c(exp)
        End Try
    End Sub
    REM /////////////////////////////////////////////////////////////////////////
    REM                      Startup registry locations
    REM /////////////////////////////////////////////////////////////////////////
    Public Sub ScanMachineRunKeys(ByVal skipCount As Boolean)
        ' Each registry scanner reads one location twice, once as active entries (True) and once
        ' as backup entries (False); the location text it passes ends up in column 3.
        Me.Parse_Registry_Key_Service(Registry.LocalMachine, "", True, "", skipCount)
        Me.Parse_Registry_Key_Service(Registry.LocalMachine, "", False, "", skipCount)
    End Sub
    ''' <summary>
    ''' Same active-then-backup pair under HKEY_LOCAL_MACHINE, listing every value found in the key.
    ''' </summary>
    Public Sub ScanMachineServiceKeys(ByVal skipCount As Boolean)
        Me.Parse_Registry_Key_Service(Registry.LocalMachine, "", True, "", skipCount)
        Me.Parse_Registry_Key_Service(Registry.LocalMachine, "", False, "", skipCount)
    End Sub
    ''' <summary>
    ''' Same active-then-backup pair under HKEY_LOCAL_MACHINE.
    ''' </summary>
    Public Sub ScanMachineShellKeys(ByVal skipCount As Boolean)
        Me.Parse_Registry_Key_Service(Registry.LocalMachine, "", True, "", skipCount)
        Me.Parse_Registry_Key_Service(Registry.LocalMachine, "", False, "", skipCount)
    End Sub
    ''' <summary>
    ''' Same active-then-backup pair under HKEY_LOCAL_MACHINE.
    ''' </summary>
    Public Sub ScanMachinePolicyKeys(ByVal skipCount As Boolean)
        Me.Parse_Registry_Key_Service(Registry.LocalMachine, "", True, "", skipCount)
        Me.Parse_Registry_Key_Service(Registry.LocalMachine, "", False, "", skipCount)
    End Sub
    ''' <summary>
    ''' Three active/backup pairs that list every value, then one pair through Parse_Registry_Key
    ''' that keeps only two named values.
    ''' </summary>
    Public Sub ScanAllMachineKeys(ByVal skipCount As Boolean)
        Me.Parse_Registry_Key_Service(Registry.LocalMachine, "", True, "", skipCount)
        Me.Parse_Registry_Key_Service(Registry.LocalMachine, "", False, "", skipCount)
        Me.Parse_Registry_Key_Service(Registry.LocalMachine, "", True, "", skipCount)
        Me.Parse_Registry_Key_Service(Registry.LocalMachine, "", False, "", skipCount)
        Me.Parse_Registry_Key_Service(Registry.LocalMachine, "", True, "", skipCount)
        Me.Parse_Registry_Key_Service(Registry.LocalMachine, "", False, "", skipCount)
        Me.Parse_Registry_Key(Registry.LocalMachine, "", True, "", skipCount)
        Me.Parse_Registry_Key(Registry.LocalMachine, "", False, "", skipCount)
    End Sub
    ''' <summary>
    ''' Same active-then-backup pair under HKEY_CURRENT_USER.
    ''' </summary>
    Public Sub ScanUserRunKeys(ByVal skipCount As Boolean)
        Me.Parse_Registry_Key_Service(Registry.CurrentUser, "", True, "", skipCount)
        Me.Parse_Registry_Key_Service(Registry.CurrentUser, "", False, "", skipCount)
    End Sub
    ''' <summary>
    ''' Same active-then-backup pair under HKEY_CURRENT_USER.
    ''' </summary>
    Public Sub ScanUserPolicyKeys(ByVal skipCount As Boolean)
        Me.Parse_Registry_Key_Service(Registry.CurrentUser, "", True, "", skipCount)
        Me.Parse_Registry_Key_Service(Registry.CurrentUser, "", False, "", skipCount)
    End Sub
    ''' <summary>
    ''' Mirrors ScanAllMachineKeys under HKEY_CURRENT_USER: three full pairs, then one filtered
    ''' pair.
    ''' </summary>
    Public Sub ScanAllUserKeys(ByVal skipCount As Boolean)
        Me.Parse_Registry_Key_Service(Registry.CurrentUser, "", True, "", skipCount)
        Me.Parse_Registry_Key_Service(Registry.CurrentUser, "", False, "", skipCount)
        Me.Parse_Registry_Key_Service(Registry.CurrentUser, "", True, "", skipCount)
        Me.Parse_Registry_Key_Service(Registry.CurrentUser, "", False, "", skipCount)
        Me.Parse_Registry_Key_Service(Registry.CurrentUser, "", True, "", skipCount)
        Me.Parse_Registry_Key_Service(Registry.CurrentUser, "", False, "", skipCount)
        Me.Parse_Registry_Key(Registry.CurrentUser, "", True, "", skipCount)
        Me.Parse_Registry_Key(Registry.CurrentUser, "", False, "", skipCount)
    End Sub
    ''' <summary>
    ''' Adds one item per value name in the key. OpenSubKey opens read-only and returns Nothing for
    ''' a missing key, which is skipped without error. A single Try wraps the whole loop, so an
    ''' exception from GetValueNames ends the scan of this key.
    ''' </summary>
    Private Sub Parse_Registry_Key_Service(ByVal A_Root As RegistryKey, ByVal A_Path As String, ByVal enabled As Boolean, ByVal location As String, ByVal skipCount As Boolean)
        Dim Startup_Key As RegistryKey, Current_Entry As String
        REM /////////////////////////////////////////////
        REM            Scan startup location
        REM /////////////////////////////////////////////
        Try
            REM               Obtain startup key
            Startup_Key = A_Root.OpenSubKey(A_Path)
            REM               Add entries if needed 
            If Not Startup_Key Is Nothing Then
                For Each Current_Entry In Startup_Key.GetValueNames()
                    REM /////////////////////////////////////////////
                    REM               Add startup value
                    REM /////////////////////////////////////////////
                    Call Me.Add_ListViewItem(Startup_Key, Current_Entry, enabled, location, skipCount)
                Next
            End If
        Catch exp As Exception
            REM              Log exception
            ErrorLogger.c(exp)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike Parse_Registry_Key_Service, this keeps only values whose lower-cased name equals one
    ''' of two fixed names. It wraps each value in its own Try, so one bad value does not stop the
    ''' rest.
    ''' </summary>
    Private Sub Parse_Registry_Key(ByVal A_Root As RegistryKey, ByVal A_Path As String, ByVal enabled As Boolean, ByVal location As String, ByVal skipCount As Boolean)
        Dim Startup_Key As RegistryKey, Current_Entry As String
        REM /////////////////////////////////////////////
        REM            Scan startup location
        REM /////////////////////////////////////////////
        Try
            REM               Obtain startup key
            Startup_Key = A_Root.OpenSubKey(A_Path)
        Catch exp As Exception
            REM              Log exception
            ErrorLogger.c(exp)
            ' A failed open ends this key's scan right away; the Nothing check below also covers a
            ' key that simply does not exist.
            Exit Sub
        End Try
        If Not Startup_Key Is Nothing Then
            REM               Add entries if needed 
            Try
                For Each Current_Entry In Startup_Key.GetValueNames()
                    Try
                        REM /////////////////////////////////////////////
                        REM             Add only the wanted values
                        REM /////////////////////////////////////////////
                        If Current_Entry.ToLower() = "" OrElse Current_Entry.ToLower() = "" Then
                            Call Me.Add_ListViewItem(Startup_Key, Current_Entry, enabled, location, skipCount)
                        End If
                    Catch entryExp As Exception
                        REM              Log exception
                        ErrorLogger.c(entryExp)
                    End Try
                Next
            Catch exp As Exception
                REM              Log exception
                ErrorLogger.c(exp)
            End Try
        End If
    End Sub
    REM /////////////////////////////////////////////////////////////////////////
    REM                 Return whether the file is a known process
    REM /////////////////////////////////////////////////////////////////////////
    Private Function Profile_Isolated(ByVal A_File As String) As Boolean
        ' Returns True when the file name matches a running process or is contained in a catalog
        ' word. Empty input, or any exception, gives False.
        Dim Current_Service As String, Comparative_Value As String
        REM /////////////////////////////////////////////////////
        REM          Catch invalid responses
        REM /////////////////////////////////////////////////////
        If Not A_File = "" Then
            Try
                REM /////////////////////////////////////////////////////
                REM                Scan running processes
                REM /////////////////////////////////////////////////////
                For Each Current_Service In Me.Active_AppList
                    ' The comparison ignores case and surrounding spaces. Process name "NOTEPAD"
                    ' matches file "notepad.exe" through the extension-less form, and module name
                    ' "notepad.exe" matches it directly.
                    If Trim(Current_Service).ToUpper() = Trim(A_File).ToUpper() OrElse Trim(Current_Service).ToUpper() = IO.Path.GetFileNameWithoutExtension(A_File).ToUpper() Then
                        Return True
                    End If
                Next Current_Service
                REM /////////////////////////////////////////////////////
                REM                Scan catalogs
                REM /////////////////////////////////////////////////////
                For Each Comparative_Value In Me.Detection_Catalog
                    ' InStr returns a 1-based position or 0, so any non-zero result means the
                    ' catalog word contains the file name.
                    If InStr(Comparative_Value.ToUpper(), A_File.ToUpper()) <> 0 Then
                        Return True
                    End If
                Next Comparative_Value
                Return False
            Catch exp As Exception
                REM               Log exception
                ErrorLogger.c(exp)
                REM               Return validation result
                Return False
            End Try
        End If
        Return False
    End Function
    REM /////////////////////////////////////////////////////////////////////////
    REM                 Add current registry entry to master list
    REM /////////////////////////////////////////////////////////////////////////
    Private Sub Add_ListViewItem(ByVal A_Key As RegistryKey, ByVal A_Name As String, ByVal enabled As Boolean, ByVal location As String, ByVal skipCount As Boolean)
        ' Builds one item from a registry value: column 1 is the raw value text, column 5 is the
        ' path PathUtils.a derives from it, and column 3 is the location passed in. The shared
        ' array is filled first and only then turned into an item.
        Dim Current_Item As System.Windows.Forms.ListViewItem
        Dim Current_Icon As System.Drawing.Icon
        Try
            ' Blank value names are skipped, so the unnamed default value of a key never becomes
            ' an item.
            If Not A_Name = "" Then
                REM               Add item detail
                Current_Item_Details(0) = A_Name
                REM               Add display value
                Current_Item_Details(1) = CStr(A_Key.GetValue(A_Name))
                REM               Add file path
                Current_Item_Details(5) = PathUtils.a(Current_Item_Details(1))
                REM               Add file state
                If Current_Item_Details(5) = "" OrElse Not PathUtils.c(Current_Item_Details(5)) Then
                    ' Columns 2 and 4 use the same pair of Translations.Tr call chains: the chain
                    ' with 1237 for the negative case (an empty path or one PathUtils.c rejects)
                    ' and the chain with 1034 for the positive case.
                    Current_Item_Details(2) = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1237, New Object() {}), 1237, New Object() {}), 1237, New Object() {}), 1237, New Object() {})
                Else
                    Current_Item_Details(2) = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1034, New Object() {}), 1034, New Object() {}), 1034, New Object() {}), 1034, New Object() {})
                End If
                REM               Add configuration location
                Current_Item_Details(3) = "" & location
                REM               Add process state
                If Me.Profile_Isolated(IO.Path.GetFileName(Current_Item_Details(5))) Then
                    Current_Item_Details(4) = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1034, New Object() {}), 1034, New Object() {}), 1034, New Object() {}), 1034, New Object() {})
                Else
                    Current_Item_Details(4) = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1237, New Object() {}), 1237, New Object() {}), 1237, New Object() {}), 1237, New Object() {})
                End If
                ' Registry items keep column 6 blank; DeleteItemFile and MoveItemToFolder use that
                ' blank to take their registry branch.
                Current_Item_Details(6) = ""
                REM               Create item
                Current_Item = New System.Windows.Forms.ListViewItem(Current_Item_Details)
                REM               Add icon
                If Current_Item_Details(5) = "" Then
                    ' A Nothing icon still takes a slot so Icons stays aligned with Items;
                    ' ImageIndex 0 is set for such items.
                    Icons.Add(Nothing)
                    Current_Item.ImageIndex = 0
                Else
                    ' Only reached when a file path exists; an exception here skips both the icon
                    ' and the item, which keeps the two lists aligned.
                    Current_Icon = IconProvider.a(Current_Item_Details(5), IconProvider.IconSize.Small, "")
                    Icons.Add(Current_Icon)
                End If
                REM               Add check state
                Current_Item.Checked = enabled
                REM               Add appropriate color tagging
                If enabled Then
                    ' Only active entries are tagged. Tag_Items reads Current_Item_Details(1),
                    ' which still holds this entry's value because nothing refills the array
                    ' between building the item and this call.
                    Me.Tag_Items(Current_Item, skipCount)
                End If
                REM               Add item
                Items.Add(Current_Item)
            End If
        Catch exp As Exception
            REM               Log exception
            ErrorLogger.c(exp)
        End Try
    End Sub
    REM /////////////////////////////////////////////////////////////////////////
    REM                 Add current files to master list
    REM /////////////////////////////////////////////////////////////////////////
    Private Sub Parse_Comments_Utilities(ByVal A_Files() As String, ByVal enabled As Boolean, ByVal location As String, ByVal skipCount As Boolean)
        ' Builds one item per file. Column 0 is the file name without extension and column 6 is
        ' the extension without its dot. Each file has its own Try, so one bad file is logged and
        ' skipped while the rest are still listed.
        Dim Current_File As String, Current_Item As System.Windows.Forms.ListViewItem
        Dim Current_Icon As System.Drawing.Icon
        Try
            For Each Current_File In A_Files
                Try
                    ' A file whose lower-cased name equals a fixed name is left out of the list.
                    If Not IO.Path.GetFileName(Current_File).ToLower() = "" Then
                        REM //////////////////////////////////////////////////
                        REM               Add item detail
                        REM //////////////////////////////////////////////////
                        Current_Item_Details(0) = IO.Path.GetFileNameWithoutExtension(Current_File)
                        REM //////////////////////////////////////////////////
                        REM               Add display value
                        REM //////////////////////////////////////////////////
                        If IO.Path.GetExtension(Current_File).ToLower() = "" Then
                            ' For the fixed extension, column 1 is taken from ShortcutFile.k on
                            ' the file; any other file keeps its own path as column 1.
                            Active_Utilities = New ShortcutFile(Current_File)
                            Current_Item_Details(1) = Active_Utilities.k()
                        Else
                            Current_Item_Details(1) = Current_File
                        End If
                        ' Remove(0, 1) drops the leading dot, so "Tool.LNK" gives "lnk". A file
                        ' with no extension makes GetExtension return "", Remove then throws, and
                        ' that file is skipped.
                        Current_Item_Details(6) = IO.Path.GetExtension(Current_File).ToLower().Remove(0, 1)
                        Current_Item_Details(5) = PathUtils.a(Current_Item_Details(1))
                        REM //////////////////////////////////////////////////
                        REM               Add file state
                        REM //////////////////////////////////////////////////
                        If Current_Item_Details(5) = "" OrElse Not PathUtils.c(Current_Item_Details(5)) Then
                            Current_Item_Details(2) = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1237, New Object() {}), 1237, New Object() {}), 1237, New Object() {}), 1237, New Object() {})
                        Else
                            Current_Item_Details(2) = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1034, New Object() {}), 1034, New Object() {}), 1034, New Object() {}), 1034, New Object() {})
                        End If
                        REM //////////////////////////////////////////////////
                        REM             Add configuration location
                        REM //////////////////////////////////////////////////
                        Current_Item_Details(3) = "" & location
                        ' Same check as in Add_ListViewItem, made on the file name of the path in
                        ' column 5.
                        If Me.Profile_Isolated(IO.Path.GetFileName(Current_Item_Details(5))) Then
                            Current_Item_Details(4) = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1034, New Object() {}), 1034, New Object() {}), 1034, New Object() {}), 1034, New Object() {})
                        Else
                            Current_Item_Details(4) = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1237, New Object() {}), 1237, New Object() {}), 1237, New Object() {}), 1237, New Object() {})
                        End If
                        REM //////////////////////////////////////////////////                
                        REM                Create item
                        REM //////////////////////////////////////////////////
                        Current_Item = New System.Windows.Forms.ListViewItem(Current_Item_Details)
                        REM //////////////////////////////////////////////////
                        REM             Preview icon
                        REM //////////////////////////////////////////////////
                        If Current_Item_Details(5) = "" Then
                            ' Unlike the registry builder, ImageIndex is not set here when no icon
                            ' exists.
                            Icons.Add(Nothing)
                        Else
                            Current_Icon = IconProvider.a(Current_Item_Details(5), IconProvider.IconSize.Small, "")
                            Icons.Add(Current_Icon)
                        End If
                        Current_Item.Checked = enabled
                        If enabled Then
                            ' Tagging happens before Items.Add, while the shared array still holds
                            ' this file's column 1.
                            Me.Tag_Items(Current_Item, skipCount)
                        End If
                        REM //////////////////////////////////////////////////
                        REM               Add item
                        REM //////////////////////////////////////////////////
                        Items.Add(Current_Item)
                    End If
                Catch fileExp As Exception
                    ErrorLogger.c(fileExp)
                End Try
            Next
        Catch exp As Exception
            ErrorLogger.c(exp)
        End Try
    End Sub
    REM /////////////////////////////////////////////////////////////////////////
    REM                 Take care of unknown items color tagging
    REM /////////////////////////////////////////////////////////////////////////
    Private Sub Tag_Items(ByVal A_Item As System.Windows.Forms.ListViewItem, ByVal skipCount As Boolean)
        ' Must be called right after an item is built from Current_Item_Details, because it tests
        ' the array's column 1, not the item passed in.
        Try
            REM //////////////////////////////////////////////////////////////
            REM                         Locate unknown items
            REM //////////////////////////////////////////////////////////////
            If Not Me.Process_EntryList Is Nothing Then
                ' Array.IndexOf matches exact, case-sensitive strings. A command that differs from
                ' the listed line only by case or spacing counts as unknown.
                If Array.IndexOf(Me.Process_EntryList, Me.Current_Item_Details(1)) < 0 Then
                    REM //////////////////////////////////////////////////////////////
                    REM                         Tag item
                    REM //////////////////////////////////////////////////////////////
                    A_Item.BackColor = System.Drawing.Color.Red
                    ' Unknown active entries get a red background with white text.
                    A_Item.ForeColor = System.Drawing.Color.White
                    If Not skipCount Then
                        ' The count rises only when the caller asks for counting; RefreshAll
                        ' always passes skipCount True.
                        Me.Process_Count += 1S
                    End If
                End If
            End If
        Catch exp As Exception
            REM               Log exception
            ErrorLogger.c(exp)
        End Try
    End Sub
#End Region
#Region "Step-specific functions"
    REM ///////////////////////////////////////////////////////////////////////
    REM        Write all startup entries to a report file
    REM ///////////////////////////////////////////////////////////////////////
    Public Sub ExportStartupReport()
        ' Collects values from up to twenty registry keys and the targets of shortcuts in four
        ' folders, writing one line per value. The writer is created with append False, so each
        ' run replaces the previous report.
        Dim Snapshot_Catalog As System.IO.StreamWriter
        Dim Current_File As String, Current_Property As String, Current_Catalog As String
        Dim Access_FullControl As Byte, Access_ReadKey As Byte, key_count As Byte
        Dim Targetted_Catalogs() As String
        REM /////////////////////////////////////////////
        REM            Create report file
        REM /////////////////////////////////////////////
        Snapshot_Catalog = New System.IO.StreamWriter(Me.SystemRootPath & "", False)
        Try
            Try
                REM /////////////////////////////////////////////
                REM           Open registry locations
                REM /////////////////////////////////////////////
                Dim Node_Collection(19) As Microsoft.Win32.RegistryKey
                ' OpenSubKey returns Nothing for a key that does not exist, and the loops below
                ' skip those slots.
                Node_Collection(0) = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("HKLM\")
                Node_Collection(1) = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("HKCU\")
                Node_Collection(2) = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE")
                Node_Collection(3) = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE")
                Node_Collection(4) = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("HKLM\SOFTWARE")
                Node_Collection(5) = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("HKCU\SOFTWARE")
                Node_Collection(6) = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("HKLM\SOFTWARE")
                Node_Collection(7) = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("HKCU\SOFTWARE")
                Node_Collection(8) = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("HKLM\Software")
                Node_Collection(9) = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("HKCU\Software")
                Node_Collection(10) = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("HKEY_Current")
                Node_Collection(11) = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("HKEY_Current")
                Node_Collection(12) = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("HKLM\")
                Node_Collection(13) = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("HKCU\")
                Node_Collection(14) = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("HKLM\SOFTWARE")
                Node_Collection(15) = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("HKCU\SOFTWARE")
                Node_Collection(16) = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("HKLM\Software")
                Node_Collection(17) = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("HKCU\Software")
                Node_Collection(18) = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("HKEY_Current")
                Node_Collection(19) = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("HKEY_Current")
                REM /////////////////////////////////////////////
                REM          Write all values of these nodes
                REM /////////////////////////////////////////////
                For Access_FullControl = 0 To 15
                    If Not Node_Collection(Access_FullControl) Is Nothing Then
                        For Each Current_Property In Node_Collection(Access_FullControl).GetValueNames()
                            ' WriteLine(Object) writes each value's text form, one value per line,
                            ' with no key or value name.
                            Snapshot_Catalog.WriteLine(Node_Collection(Access_FullControl).GetValue(Current_Property))
                        Next Current_Property
                    End If
                Next Access_FullControl
                REM /////////////////////////////////////////////
                REM          Write only the wanted values
                REM /////////////////////////////////////////////
                For key_count = 16 To 19
                    If Not Node_Collection(key_count) Is Nothing Then
                        For Each Current_Property In Node_Collection(key_count).GetValueNames()
                            ' Only the two named values are written for these last four keys,
                            ' matching what Parse_Registry_Key lists.
                            If Current_Property.ToLower() = "" OrElse Current_Property.ToLower() = "" Then
                                Snapshot_Catalog.WriteLine(Node_Collection(key_count).GetValue(Current_Property))
                            End If
                        Next Current_Property
                    End If
                Next key_count
                REM //////////////////////////////////////////////////
                REM          Add current startup directories
                REM //////////////////////////////////////////////////
                Targetted_Catalogs = New String(3) {System.Environment.GetFolderPath(System.Environment.SpecialFolder.Startup).Replace(System.Environment.UserName, ""), System.Environment.GetFolderPath(System.Environment.SpecialFolder.Startup), (System.Environment.GetFolderPath(System.Environment.SpecialFolder.StartMenu) & "").Replace(System.Environment.UserName, ""), System.Environment.GetFolderPath(System.Environment.SpecialFolder.StartMenu) & ""}
                REM /////////////////////////////////////////////
                REM          Obtain current catalogs
                REM /////////////////////////////////////////////
                For Access_ReadKey = 0 To 3
                    Current_Catalog = Targetted_Catalogs(Access_ReadKey)
                    If IO.Directory.Exists(Current_Catalog) Then
                        REM /////////////////////////////////////////////
                        REM         Obtain current files
                        REM /////////////////////////////////////////////
                        For Each Current_File In IO.Directory.GetFiles(Current_Catalog, "*.lnk")
                            Try
                                ' Each shortcut is read in its own Try, so one unreadable file is
                                ' logged and the others are still written.
                                Active_Utilities = New ShortcutFile(Current_File)
                                Snapshot_Catalog.WriteLine(Active_Utilities.k())
                            Catch fileExp As Exception
                                ErrorLogger.c(fileExp)
                            End Try
                        Next Current_File
                    End If
                Next Access_ReadKey
            Catch exp As Exception
                REM              Log exception
                ErrorLogger.c(exp)
            End Try
        Finally
            ' The Finally closes the writer even when a step throws, so the lines written so far
            ' are flushed to the report file.
            Snapshot_Catalog.Close()
        End Try
    End Sub
#End Region
End Class
