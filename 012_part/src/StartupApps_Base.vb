' Builds categorized lists of Windows tools that can be launched: system, security, disk, network
' and accessory tools. Each list getter builds paths under the system, Windows or Program Files
' folders and passes every candidate to CreateIfExists, which yields Nothing for a file that is
' not on disk. removeNullElements then drops those gaps and sorts the rest by display name with
' LauncherNameComparer, and the getter returns a new array. SystemToolLauncherIcon holds each
' entry's name, description, path, arguments and small shell icon. Its Launch runs either the file
' itself or cmd.exe with the stored arguments.
#Region "Base classes"
Public Class SystemToolLauncherIcon
    Implements Interfaces.IProgramsLauncherIcon

    ''' <summary>
    ''' These are the display name, the description, the full path that CreateIfExists checked, and
    ''' the argument string given to Process.Start. The constructor sets them once and nothing in
    ''' this class changes them afterwards.
    ''' </summary>
    Private m_name, m_description, m_file, m_parameters As String
    ''' <summary>
    ''' When True, Launch starts cmd.exe with m_parameters instead of m_file. In that case m_file is
    ''' used only for the existence check and in the error message.
    ''' </summary>
    Private m_isConsoleApplication As Boolean
    ''' <summary>
    ''' The constructor does not set this field; CreateIfExists fills it after construction. An
    ''' instance created with New directly therefore returns Nothing from Icon.
    ''' </summary>
    Private m_icon As Icon

    ''' <summary>
    ''' The parameter order here is name, description, file, parameters, while CreateIfExists takes
    ''' file, name, parameters, description. All four are String, so swapped arguments still compile
    ''' without warning.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal description As String, ByVal file As String, ByVal parameters As String, ByVal isConsoleApplication As Boolean)
        Me.m_name = name
        Me.m_description = description
        Me.m_file = file
        Me.m_parameters = parameters
        Me.m_isConsoleApplication = isConsoleApplication
    End Sub

    Public ReadOnly Property Name() As String Implements Interfaces.IProgramsLauncher.Name
        Get
            Return m_name
        End Get
    End Property

    ''' <summary>
    ''' Process.Start gets the stored path and arguments as they are; no quoting or validation is
    ''' added here.
    ''' </summary>
    Public Sub Launch() Implements Interfaces.IProgramsLauncher.Launch
        Try
            If Not m_isConsoleApplication Then
                System.Diagnostics.Process.Start(m_file, m_parameters)
            Else
                ' For console tools, the arguments carry the command itself. For example, '/k
                ' ping.exe' makes cmd.exe run ping and, because of the /k switch, keeps the window
                ' open afterwards.
                System.Diagnostics.Process.Start("cmd.exe", m_parameters)
            End If
        Catch ex As Exception
            ' Any failure to start, such as a file deleted since the list was built, is wrapped
            ' with the path, the arguments and the original exception text. It is logged and not
            ' rethrown, so the caller of Launch sees no error.
            ErrorLogger.Add(New Exception(String.Format("Error on starting {0} {1} : {2}", m_file, m_parameters, ex)))
        End Try
    End Sub

    Public ReadOnly Property Description() As String Implements Interfaces.IProgramsLauncher.Description
        Get
            Return m_description
        End Get
    End Property

    ''' <summary>
    ''' This property is private, so the icon can be reached only through the IProgramsLauncherIcon
    ''' interface.
    ''' </summary>
    Private ReadOnly Property Icon() As Icon Implements Interfaces.IProgramsLauncherIcon.Icon
        Get
            Return m_icon
        End Get
    End Property

    ''' <summary>
    ''' Each call checks the disk again and reads the shell icons again, so the result reflects the
    ''' machine at that moment and nothing is cached between calls.
    ''' </summary>
    Public Shared Function GetSystemToolLaunchers() As Interfaces.IProgramsLauncherIcon()
        Dim p_system As String = Environment.SystemDirectory
        ' The Windows folder, e.g. C:\Windows, the parent of the System folder; regedit and the
        ' Speech folder are looked up there.
        Dim p_windowsDirectory As String = Environment.GetFolderPath(Environment.SpecialFolder.Windows)
        Dim p_programFiles As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles).ToString

#Region "Advanced System Tools"
        ' The order of entries here does not affect the caller, because removeNullElements sorts
        ' by name. Console entries pass an empty description, and the 'System Info' entry uses a
        ' fixed name that is not localized.
        Dim p_advancedSystemTools() As Interfaces.IProgramsLauncherIcon = { _
            CreateIfExists(p_system & "\perfmon.msc", Localizator.SG.Get(2429, "Reliability and Performance Monitor"), "", Localizator.SG.Get(2430, "Examines how programs you run affect your computer's performance, both in real" & vbNewLine & "time and by collecting log data for later analysis."), False), _
            CreateIfExists(p_system & "\control.exe", Localizator.SG.Get(2431, "Ease of Access Center"), "/name Microsoft.EaseOfAccessCenter", Localizator.SG.Get(2432, "Make your computer easier to use."), False), _
            CreateIfExists(p_windowsDirectory & "\Speech\Common\sapisvr.exe", Localizator.SG.Get(2433, "Speech Recognition"), "-SpeechUX", Localizator.SG.Get(2434, "Speech Recognition allows you to control your computer by voice."), False), _
            CreateIfExists(p_system & "\taskschd.msc", Localizator.SG.Get(2172, "Task Scheduler"), " /s", Localizator.SG.Get(2435, "Schedule computer tasks to run automatically."), False), _
            CreateIfExists(p_system & "\taskmgr.exe", Localizator.SG.Get(2171, "Task Manager"), "", Localizator.SG.Get(2436, "Shows you the programs, processes, and services that are currently running on" & vbNewLine & "your computer."), False), _
            CreateIfExists(p_windowsDirectory & "\regedit.exe", Localizator.SG.Get(2132, "Registry Editor"), "", Localizator.SG.Get(2437, "Registry Editor is an advanced tool for viewing and changing settings in your" & vbNewLine & "system registry."), False), _
            CreateIfExists(p_system & "\dxdiag.exe", Localizator.SG.Get(2438, "DirectX Diagnostic Tool"), "", Localizator.SG.Get(2439, "The Microsoft DirectX Diagnostic Tool enables you to test sound and graphics" & vbNewLine & "output and Microsoft DirectPlay service providers."), False), _
            CreateIfExists(p_system & "\msconfig.exe", Localizator.SG.Get(2440, "System Configuration Utility"), "", Localizator.SG.Get(2441, "System Configuration Utility automates the routine troubleshooting steps that" & vbNewLine & "Microsoft Product Support Services technicians use when diagnosing Windows" & vbNewLine & "configuration issues."), False), _
            CreateIfExists(p_system & "\sysedit.exe", Localizator.SG.Get(2442, "System Configuration Editor"), "", Localizator.SG.Get(2443, "Edits AUTOEXEC.BAT, CONFIG.SYS, WIN.INI, SYSTEM.INI."), False), _
            CreateIfExists(p_system & "\wercon.exe", Localizator.SG.Get(2444, "Problem Reports and Solutions"), "", Localizator.SG.Get(2445, "Check online for solutions to software problems, choose reporting settings, and" & vbNewLine & "see problem reports for your computer."), False), _
            CreateIfExists(p_system & "\devmgmt.msc", Localizator.SG.Get(1913, "Device Manager"), "", Localizator.SG.Get(2446, "You can use Device Manager to view a list of hardware devices installed on your" & vbNewLine & "computer and set properties for each device."), False), _
            CreateIfExists(p_system & "\compmgmt.msc", Localizator.SG.Get(1903, "Computer Management"), "", Localizator.SG.Get(2447, "Computer management and related system tools."), False), _
            CreateIfExists(p_system & "\services.msc", Localizator.SG.Get(1099, "Services"), "", Localizator.SG.Get(2448, "Starts, stops, and configures Windows services."), False), _
            CreateIfExists(p_system & "\msinfo32.exe", Localizator.SG.Get(1481, "System Information"), "", Localizator.SG.Get(2449, "Shows details about your computer's hardware configuration, computer components," & vbNewLine & "and software, including drivers."), False), _
            CreateIfExists(p_system & "\MdSched.exe", Localizator.SG.Get(2450, "Memory Diagnostics Tool"), "", Localizator.SG.Get(2451, "Check your computer for memory problems."), False), _
            CreateIfExists(p_system & "\msdt.exe", Localizator.SG.Get(2452, "Support Diagnostic Tool"), "", Localizator.SG.Get(2453, "Checks your computer."), False), _
            CreateIfExists(p_system & "\OptionalFeatures.exe", Localizator.SG.Get(2454, "Windows Features"), "", Localizator.SG.Get(2455, "Turn Windows features on or off."), False), _
            CreateIfExists(p_system & "\cmd.exe", Localizator.SG.Get(2456, "Command Prompt"), "", "", True), _
            CreateIfExists(p_system & "\systeminfo.exe", "System Info", "/k systeminfo.exe", "", True)}


#End Region

        ' The array is copied into a List so entries can be removed in place; an array cannot
        ' shrink.
        Dim p_list As New List(Of Interfaces.IProgramsLauncherIcon)(p_advancedSystemTools)
        ' This call also sorts. It must come before anything reads Name, because the comparer
        ' would fail on a Nothing entry.
        removeNullElements(p_list)
        ' The result is a new array. It is empty if none of the listed files exist.
        Return p_list.ToArray()
    End Function

    ''' <summary>
    ''' Uses the same filter-and-sort steps as GetSystemToolLaunchers. The Windows Defender entry is
    ''' looked up under Program Files; all the others are in the system folder.
    ''' </summary>
    Public Shared Function GetSecurityToolLaunchers() As Interfaces.IProgramsLauncherIcon()
        Dim p_system As String = Environment.SystemDirectory

        Dim p_securitySoftware() As Interfaces.IProgramsLauncherIcon = { _
            CreateIfExists(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Windows Defender\MsAsCui.exe", Localizator.SG.Get(2457, "Windows Defender"), "", Localizator.SG.Get(2458, "Help protect the computer from spyware and other potentially unwanted software."), False),
            CreateIfExists(p_system & "\mrt.exe", Localizator.SG.Get(2459, "Malicious Software Removal Tool"), "", Localizator.SG.Get(2460, "This tool scans for and automatically removes prevalent malicious software."), False),
            CreateIfExists(p_system & "\credwiz.exe", Localizator.SG.Get(2461, "Stored User Names and Passwords"), "", Localizator.SG.Get(2462, "Back up or restore your Stored User Names and Passwords."), False),
            CreateIfExists(p_system & "\rstrui.exe", Localizator.SG.Get(1055, "System Restore"), "", Localizator.SG.Get(1376, "Restore system to a chosen restore point."), False),
            CreateIfExists(p_system & "\sdclt.exe", Localizator.SG.Get(2463, "Backup Status and Configuration"), "", Localizator.SG.Get(2464, "Configures backup and shows the status of the last backup."), False),
            CreateIfExists(p_system & "\syskey.exe", Localizator.SG.Get(2465, "Securing Account Database"), "", Localizator.SG.Get(2466, "This tool will allow you to configure the Accounts Database to enable additional" & vbNewLine & "encryption, further protecting the database from compromise."), False),
            CreateIfExists(p_system & "\secpol.msc", Localizator.SG.Get(2467, "Local Security Settings"), "", Localizator.SG.Get(2468, "The Security Settings Extension extends the Group Policy snap-in and helps" & vbNewLine & "you define security policies for computers in your domain."), False),
            CreateIfExists(p_system & "\rekeywiz.exe", Localizator.SG.Get(2469, "Encrypting File System"), "", Localizator.SG.Get(2470, "Encrypting File System (EFS) is a feature of Windows that allows you to store" & vbNewLine & "folders and files on your hard disk in an encrypted format."), False),
            CreateIfExists(p_system & "\certmgr.msc", Localizator.SG.Get(2471, "Certificates"), "", Localizator.SG.Get(2472, "The Certificates snap-in allows you to browse the contents of the certificate" & vbNewLine & "stores for yourself, a service, or a computer."), False),
            CreateIfExists(p_system & "\gpedit.msc", Localizator.SG.Get(2005, "Group Policy"), "", Localizator.SG.Get(2473, "This snap-in allows you to edit Group Policy Objects which can be linked to a" & vbNewLine & "Site, Domain, or Organizational Unit in the Active Directory or stored on a computer."), False),
            CreateIfExists(p_system & "\lusrmgr.msc", Localizator.SG.Get(2082, "Local Users and Groups"), "", Localizator.SG.Get(2474, "Manages Local Users and Groups."), False),
            CreateIfExists(p_system & "\rsop.msc", Localizator.SG.Get(2475, "Resultant Set of Policy"), "", Localizator.SG.Get(2476, "This snap-in allows you to view the Resultant Set of Policy for a user on a machine." & vbNewLine & "The snap-in can be used to view policy that has been applied as well as predict" & vbNewLine & "what policy would be applied to a user on a machine."), False),
            CreateIfExists(p_system & "\eventvwr.msc", Localizator.SG.Get(1999, "Event Viewer"), "", Localizator.SG.Get(2477, "With Event Viewer, users can monitor events recorded in the Application, Security" & vbNewLine & ", and System logs."), False)}

        Dim p_list As New List(Of Interfaces.IProgramsLauncherIcon)(p_securitySoftware)
        removeNullElements(p_list)
        Return p_list.ToArray()
    End Function

    ''' <summary>
    ''' Console entries such as Disk Check and DiskPart pass '/k &lt;tool&gt;' so cmd.exe keeps its
    ''' window open. The existence check still uses the tool's own path in the system folder, so a
    ''' missing tool leaves no entry even though cmd.exe itself exists.
    ''' </summary>
    Public Shared Function GetDiskToolLaunchers() As Interfaces.IProgramsLauncherIcon()
        Dim p_system As String = Environment.SystemDirectory

        Dim p_diskTools() As Interfaces.IProgramsLauncherIcon = { _
            CreateIfExists(p_system & "\dfrgui.exe", Localizator.SG.Get(1982, "Disk Defragmenter"), "", Localizator.SG.Get(2478, "Defragments your disks so that your computer runs faster and more efficiently."), False), _
            CreateIfExists(p_system & "\diskmgmt.msc", Localizator.SG.Get(2479, "Disk Management"), "", Localizator.SG.Get(2480, "Disk Management is a system utility for managing hard disks and the volumes or" & vbNewLine & "partitions that they contain."), False), _
            CreateIfExists(p_system & "\cleanmgr.exe", Localizator.SG.Get(2481, "Disk Cleanup"), "", Localizator.SG.Get(2482, "Enables you to clear your disk of unnecessary files."), False), _
            CreateIfExists(p_system & "\chkdsk.exe", Localizator.SG.Get(2483, "Disk Check"), "/k chkdsk.exe", "", True), _
            CreateIfExists(p_system & "\diskpart.exe", Localizator.SG.Get(2484, "DiskPart"), "/k diskpart.exe", "", True), _
            CreateIfExists(p_system & "\migwiz\migwiz.exe", Localizator.SG.Get(2485, "Windows Easy Transfer"), "", Localizator.SG.Get(2486, "Migrates files and settings from one computer to another."), False), _
            CreateIfExists(p_system & "\sfc.exe", Localizator.SG.Get(2487, "Windows File Protection"), "/k sfc.exe/scannow", "", True), _
            CreateIfExists(p_system & "\sigverif.exe", Localizator.SG.Get(2488, "File Signature Verification"), "", Localizator.SG.Get(2489, "Using File Signature Verification, you can identify unsigned files on" & vbNewLine & "your computer and view the information about them."), False), _
            CreateIfExists(p_system & "\convert.exe", Localizator.SG.Get(2490, "FAT To NTFS Converter"), "/k convert.exe/?", "Converts your FAT partitions into NTFS preserving all folders and files", True), _
            CreateIfExists(p_system & "\Icacls.exe", "Icacls", "/k Icacls.exe", "", True), _
            CreateIfExists(p_system & "\fc.exe", Localizator.SG.Get(2491, "File Compare"), "/k fc.exe/?", "", True), _
            CreateIfExists(p_system & "\makecab.exe", Localizator.SG.Get(2492, "Make Cab File"), "/k makecab.exe", "", True)}


        ' Nothing entries are removed and the rest sorted by name before a new array is returned.
        Dim p_list As New List(Of Interfaces.IProgramsLauncherIcon)(p_diskTools)
        removeNullElements(p_list)
        Return p_list.ToArray()
    End Function

    ''' <summary>
    ''' Mixes GUI tools under Program Files and the system folder with console networking commands.
    ''' The console commands open through cmd.exe /k and keep literal English names.
    ''' </summary>
    Public Shared Function GetNetworkToolLaunchers() As Interfaces.IProgramsLauncherIcon()
        Dim p_system As String = Environment.SystemDirectory
        Dim p_programFiles As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles).ToString

        Dim p_internetTools() As Interfaces.IProgramsLauncherIcon = { _
            CreateIfExists(p_programFiles & "\Internet Explorer\iexplore.exe", Localizator.SG.Get(2493, "Internet Explorer (Safe Mode)"), "-extoff", Localizator.SG.Get(2494, "Start Internet Explorer without ActiveX controls or browser extensions."), False), _
            CreateIfExists(p_system & "\msra.exe", Localizator.SG.Get(2495, "Windows Remote Assistance"), "", Localizator.SG.Get(2496, "Invite a friend or technical support person to connect to your computer and help" & vbNewLine & "you, or offer to help someone else."), False), _
            CreateIfExists(p_system & "\mobsync.exe", Localizator.SG.Get(2497, "Sync Center"), "", Localizator.SG.Get(2498, "Sync information between your computer and other computers, devices, and network folders."), False), _
            CreateIfExists(p_system & "\shrpubw.exe", Localizator.SG.Get(2499, "Create Shared Folder"), "", Localizator.SG.Get(2500, "Helps you share a computer folder so that it can be accessed" & vbNewLine & "by people on other computers in your network."), False), _
            CreateIfExists(p_system & "\mstsc.exe", Localizator.SG.Get(2501, "Remote Desktop Connection"), "", Localizator.SG.Get(2502, "Use your computer to connect to a computer that is located elsewhere and run" & vbNewLine & "programs or access files."), False), _
            CreateIfExists(p_programFiles & "\Windows Collaboration\WinCollab.exe", Localizator.SG.Get(2503, "Windows Meeting Space"), "", Localizator.SG.Get(2504, "Share files, a program, or your desktop--any time, anywhere."), False), _
            CreateIfExists(p_system & "\wuapp.exe", Localizator.SG.Get(1106, "Windows Update"), "", Localizator.SG.Get(2505, "Delivers software updates and drivers, and provides automatic updating options."), False), _
            CreateIfExists(p_system & "\fsmgmt.msc", Localizator.SG.Get(2157, "Shared Folders"), "", Localizator.SG.Get(2506, "Displays shared folders, current sessions, and open files."), False), _
            CreateIfExists(p_system & "\p2phost.exe", Localizator.SG.Get(2507, "People Near Me"), "", Localizator.SG.Get(2508, "View the peoples near this PC."), False), _
            CreateIfExists(p_system & "\ping.exe", "ping", "/k ping.exe", "", True), _
            CreateIfExists(p_system & "\route.exe", "Route", "/k route.exe", "", True), _
            CreateIfExists(p_system & "\nslookup.exe", "nslookup", "/k nslookup.exe", "", True), _
            CreateIfExists(p_system & "\Finger.exe", "finger", "/k finger.exe", "", True), _
            CreateIfExists(p_system & "\netstat.exe", "Netstat", "/k netstat.exe/?", "", True), _
            CreateIfExists(p_system & "\at.exe", "At", "/k at.exe/?", "", True), _
            CreateIfExists(p_system & "\net.exe", "Net", "/k net.exe", "", True)}

        ' Tools missing on this machine were already turned into Nothing by CreateIfExists; here
        ' they are removed.
        Dim p_list As New List(Of Interfaces.IProgramsLauncherIcon)(p_internetTools)
        removeNullElements(p_list)
        Return p_list.ToArray()
    End Function

    ''' <summary>
    ''' Builds the accessory list the same way. An entry appears only if its executable or snap-in
    ''' file is present, so the count varies by Windows edition and installed features.
    ''' </summary>
    Public Shared Function GetAccessoryLaunchers() As Interfaces.IProgramsLauncherIcon()
        Dim p_system As String = Environment.SystemDirectory
        Dim p_programFiles As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles).ToString

        Dim p_accesories() As Interfaces.IProgramsLauncherIcon = {
            CreateIfExists(p_system & "\SLUI.exe", Localizator.SG.Get(2509, "Windows Activation"), "", Localizator.SG.Get(2510, "View and active your Windows."), False),
            CreateIfExists(p_system & "\StikyNot.exe", Localizator.SG.Get(2511, "Sticky Notes"), "", Localizator.SG.Get(2512, "You can quickly create a written note and add writing to a voice note."), False),
            CreateIfExists(p_system & "\SnippingTool.exe", Localizator.SG.Get(2513, "Snipping Tool"), "", Localizator.SG.Get(2514, "Capture a portion of your screen so you can save, annotate, or share the image."), False),
            CreateIfExists(p_system & "\DpiScaling.exe", Localizator.SG.Get(2515, "DPI Scaling"), "", Localizator.SG.Get(2516, "Makes the text on your screen larger or smaller"), False),
            CreateIfExists(p_programFiles & "\Movie Maker\DVDMaker.exe", Localizator.SG.Get(2517, "Windows DVD Maker"), "", Localizator.SG.Get(2518, "Burn pictures and video to DVD."), False),
            CreateIfExists(p_programFiles & "\Windows Photo Gallery\WindowsPhotoGallery.exe", Localizator.SG.Get(2519, "Windows Photo Gallery"), "", Localizator.SG.Get(2520, "View, edit, organize, and share your photos and videos."), False),
            CreateIfExists(p_system & "\mspaint.exe", Localizator.SG.Get(2521, "Paint"), "", Localizator.SG.Get(2522, "Creates and edits drawings, and displays and edits scanned photos."), False),
            CreateIfExists(p_system & "\calc.exe", Localizator.SG.Get(2523, "Calculator"), "", Localizator.SG.Get(2524, "Performs basic arithmetic tasks with an on-screen calculator."), False),
            CreateIfExists(p_system & "\magnify.exe", Localizator.SG.Get(2525, "Magnifier"), "", Localizator.SG.Get(2526, "Enlarges selected text and other on-screen items for easier viewing."), False),
            CreateIfExists(p_system & "\SoundRecorder.exe", Localizator.SG.Get(2527, "Sound Recorder"), "", Localizator.SG.Get(2528, "Record sound and save it on your computer."), False),
            CreateIfExists(p_system & "\osk.exe", Localizator.SG.Get(2529, "On-Screen Keyboard"), "", Localizator.SG.Get(2530, "Displays a keyboard that is controlled by a mouse or switch input device."), False),
            CreateIfExists(p_system & "\narrator.exe", Localizator.SG.Get(2531, "Narrator"), "", Localizator.SG.Get(2532, "Reads on-screen text, dialog boxes, menus, and buttons aloud if speakers or a" & vbNewLine & "sound output device is installed."), False),
            CreateIfExists(p_system & "\eudcedit.exe", Localizator.SG.Get(2098, "Private Character Editor"), "", Localizator.SG.Get(2533, "Creates your own characters, which you can then insert into documents by using Character Map."), False),
            CreateIfExists(p_system & "\charmap.exe", Localizator.SG.Get(2534, "Character Map"), "", Localizator.SG.Get(2535, "Selects special characters and copies them to your document."), False),
            CreateIfExists(p_system & "\iexpress.exe", Localizator.SG.Get(2536, "Create self-extracting package"), "", Localizator.SG.Get(2537, "Helps you create a self-extracting/self-installing package."), False),
            CreateIfExists(p_system & "\wmimgmt.msc", Localizator.SG.Get(2538, "Windows Management Infrastructure"), "", Localizator.SG.Get(2539, "Allows configuration and control of the Windows Management Instrumentation service."), False),
            CreateIfExists(p_system & "\odbcad32.exe", Localizator.SG.Get(2540, "ODBC Data Source Administrator"), "", Localizator.SG.Get(2541, "Adds, deletes, or sets up data sources with user data source names."), False),
            CreateIfExists(p_system & "\wscript.exe", Localizator.SG.Get(2542, "Windows Script Host Settings"), "", Localizator.SG.Get(2543, "Set global properties for all scripts that are run with the Windows-based script host."), False)}

        ' Filtering and sorting happen as in the other list getters.
        Dim p_list As New List(Of Interfaces.IProgramsLauncherIcon)(p_accesories)
        removeNullElements(p_list)
        Return p_list.ToArray()
    End Function

    ''' <summary>
    ''' Returns Nothing instead of throwing when the file is absent, which is why every list getter
    ''' passes its array through removeNullElements. Example: if calc.exe exists but StikyNot.exe
    ''' does not, the accessory array holds Nothing at index 1 and a launcher at index 7 until
    ''' filtering.
    ''' </summary>
    Public Shared Function CreateIfExists(ByVal file As String, ByVal name As String, ByVal parameters As String, ByVal decription As String, ByVal isConsoleApplication As Boolean) As Interfaces.IProgramsLauncherIcon
        If IO.File.Exists(file) Then
            Dim p_obj = New SystemToolLauncherIcon(name, decription, file, parameters, isConsoleApplication)
            ' This shared method can set the private icon field directly because it belongs to the
            ' same class. The icon is read from the checked file itself at the small size.
            p_obj.m_icon = ShellIcons.GetShellIcon(file, ShellIcons.IconSize.Small, Nothing)
            Return p_obj
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' The index advances only when an entry is kept, because after RemoveAt the next element
    ''' slides into the same slot. Example: [A, Nothing, Nothing, B] keeps A and moves to index 1,
    ''' removes twice to leave [A, B], keeps B and moves to index 2, then stops.
    ''' </summary>
    Private Shared Sub removeNullElements(ByVal list As List(Of Interfaces.IProgramsLauncherIcon))
        Dim p_index As Integer = 0
        Do While p_index < list.Count
            If list(p_index) IsNot Nothing Then
                p_index += 1
            Else
                list.RemoveAt(p_index)
            End If
        Loop
        ' Sorting comes after the loop so the comparer never sees Nothing. List.Sort is not
        ' stable, so two entries with equal names may come out in either order.
        list.Sort(New LauncherNameComparer)
    End Sub
End Class

''' <summary>
''' Orders launchers by Name, ignoring case and following the current culture's rules, so the order
''' can change with the UI language.
''' </summary>
Friend Class LauncherNameComparer
    Implements IComparer(Of Interfaces.IProgramsLauncherIcon)

    Public Function Compare(ByVal x As Interfaces.IProgramsLauncherIcon, ByVal y As Interfaces.IProgramsLauncherIcon) As Integer Implements System.Collections.Generic.IComparer(Of Interfaces.IProgramsLauncherIcon).Compare
        ' A new culture-aware comparer is created on every call. Both x and y must be non-Nothing,
        ' since Name is read from each.
        Return StringComparer.Create(System.Globalization.CultureInfo.CurrentCulture, True).Compare(x.Name, y.Name)
    End Function
End Class
#End Region
