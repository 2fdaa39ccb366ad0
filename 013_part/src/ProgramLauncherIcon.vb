' Builds the launcher entries for several groups of Windows tools and starts whichever one the
' user picks. Each Get...Icons function fills a fixed-size array by calling CreateIcon once per
' candidate path, and CreateIcon yields Nothing when the file is absent. SortPrograms then strips
' those Nothing slots and orders the rest with ProgramsLauncherIconComparer before the array is
' returned. Each entry keeps a name, description, path, arguments, a flag and a small shell icon,
' and Launch reads the path, arguments and flag to decide what process to start. Names and
' descriptions mostly come from Localizator.SG by numeric key, while a few are literal strings.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.IO
Imports Interfaces

Public Class ProgramLauncherIcon
	Implements IProgramsLauncherIcon

	'////////////////////////////////////////////////////////////
	'// Public.

	Public Sub New(A_0 As String, A_1 As String, A_2 As String, A_3 As String, A_4 As Boolean)
		' Constructor arguments are stored in the order name, description, path, arguments, flag.
		' m_Icon stays Nothing here and is filled in afterwards by CreateIcon, so an instance
		' built directly through this constructor has no icon.
		m_Name = A_0
		m_Description = A_1
		m_Path = A_2
		m_Args = A_3
		m_IsMetro = A_4
	End Sub

	Public ReadOnly Property Name() As String Implements IProgramsLauncherIcon.Name
		Get
			Return m_Name
		End Get
	End Property

	''' <summary>
	''' Starts the entry's program and reports failures instead of throwing them. The caller gets no
	''' result or exception, so a failed start is visible only through ErrorLog.
	''' </summary>
	Public Sub Launch() Implements IProgramsLauncherIcon.Launch
		Try
			' With the flag set, explorer.exe is started with the arguments if there are any,
			' otherwise with the path. For example, the administrative entry for main.cpl has
			' arguments "\main.cpl,0" and runs explorer.exe "\main.cpl,0", while the rstrui.exe
			' entry has empty arguments and runs explorer.exe with its full path.
			If m_IsMetro Then
				System.Diagnostics.Process.Start("explorer.exe", If(m_Args = "", m_Path, m_Args))
			Else
				' Without the flag, the path itself is started and the arguments are passed to it
				' unchanged, which may be an empty string.
				Process.Start(m_Path, m_Args)
			End If

		Catch ex As Exception
			' Any exception from either Process.Start call lands here, for example when the target
			' cannot be started. The message shown is built from the path and the arguments, and
			' the method then returns normally.
			ErrorLog.ShowError(New Exception(String.Format("Не удалось выполнить команду ({0} {1})!", m_Path, m_Args, ex)))
		End Try
	End Sub

	Public ReadOnly Property Description() As String Implements IProgramsLauncherIcon.Description
		Get
			Return m_Description
		End Get
	End Property

	''' <summary>
	''' The property is Private, so the icon can be read only through an IProgramsLauncherIcon
	''' reference. It returns whatever CreateIcon stored, or Nothing for instances built directly
	''' through the constructor.
	''' </summary>
	Private ReadOnly Property Icon() As Icon Implements IProgramsLauncherIcon.Icon
		Get
			Return m_Icon
		End Get
	End Property

	''' <summary>
	''' Returns the system tool entries whose files exist, sorted. The result can be shorter than
	''' the 19 candidate slots, and it is empty if none of the files are present.
	''' </summary>
	Public Shared Function GetSystemToolIcons() As IProgramsLauncherIcon()
		Dim programs As List(Of IProgramsLauncherIcon)
		Dim system32 As String = Environment.SystemDirectory
		Dim system_drive As String = IO.Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.System)).ToString()
		Dim program_files As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles).ToString()
		' In Visual Basic, 18 is the upper bound, so the array has 19 slots, indexes 0 to 18.
		' Adding a candidate means raising this bound, otherwise the new assignment throws
		' IndexOutOfRangeException. A slot that is never assigned stays Nothing and is dropped by
		' SortPrograms.
		Dim ILs(18) As IProgramsLauncherIcon

		'taskmgr.exe /7
		ILs(0) = CreateIcon(system32 & "\taskmgr.exe", Localizator.SG.[Get](2429, ""), "", Localizator.SG.[Get](2430, ""), False)
		'dfrgui.exe
		ILs(1) = CreateIcon(system32 & "\dfrgui.exe", Localizator.SG.[Get](2431, ""), "", Localizator.SG.[Get](2432, ""), False)
		'SystemPropertiesAdvanced.exe
		ILs(2) = CreateIcon(system32 & "\SystemPropertiesAdvanced.exe", Localizator.SG.[Get](2433, ""), "", Localizator.SG.[Get](2434, ""), False)
		'compexp.msc
		ILs(3) = CreateIcon(system32 & "\mmc.exe", Localizator.SG.[Get](2172, ""), "", Localizator.SG.[Get](2435, ""), False)
		'cleanmgr.exe
		ILs(4) = CreateIcon(system32 & "\cleanmgr.exe", Localizator.SG.[Get](2171, ""), "", Localizator.SG.[Get](2436, ""), False)
		'sysdm.cpl
		ILs(5) = CreateIcon(system32 & "\SystemPropertiesProtection.exe", Localizator.SG.[Get](2132, ""), "", Localizator.SG.[Get](2437, ""), False)
		'Msinfo32.exe
		ILs(6) = CreateIcon(system32 & "\Msinfo32.exe", Localizator.SG.[Get](2438, ""), "", Localizator.SG.[Get](2439, ""), False)
		'control_schedtasks.exe
		ILs(7) = CreateIcon(system32 & "\control.exe", Localizator.SG.[Get](2440, ""), "", Localizator.SG.[Get](2441, ""), False)
		ILs(8) = CreateIcon(system32 & "\Ipconfig.exe", Localizator.SG.[Get](2442, ""), "", Localizator.SG.[Get](2443, ""), False)
		ILs(9) = CreateIcon(system32 & "\Hostname.exe", Localizator.SG.[Get](2444, ""), "", Localizator.SG.[Get](2445, ""), False)
		'iSCSI Initiator
		ILs(10) = CreateIcon(system32 & "\iscsicpl.exe", Localizator.SG.[Get](1913, ""), "", Localizator.SG.[Get](2446, ""), False)

		'shell
		ILs(11) = CreateIcon(system32 & "\shell32.dll.mui", Localizator.SG.[Get](1903, ""), "", Localizator.SG.[Get](2447, ""), False)
		'erwin_reg.exe
		ILs(12) = CreateIcon(system32 & "\erwin_reg.exe", Localizator.SG.[Get](1099, ""), "", Localizator.SG.[Get](2448, ""), False)
		'Puzzsmal.scr
		ILs(13) = CreateIcon(system32 & "\puzzsmal.scr", Localizator.SG.[Get](1481, ""), "", Localizator.SG.[Get](2449, ""), False)
		'sysedit
		ILs(14) = CreateIcon(system32 & "\sysedit.exe", Localizator.SG.[Get](2450, ""), "", Localizator.SG.[Get](2451, ""), False)
		'UAC
		ILs(15) = CreateIcon(system32 & "\UserAccountControlSettings.exe", Localizator.SG.[Get](2452, ""), "", Localizator.SG.[Get](2453, ""), False)
		'Action Center
		ILs(16) = CreateIcon(system32 & "\wscui.cpl", Localizator.SG.[Get](2454, ""), "", Localizator.SG.[Get](2455, ""), False)
		'Restore Point
		ILs(17) = CreateIcon(system32 & "\rstrui.exe", Localizator.SG.[Get](2456, ""), "", "", True)
		'Play Solitaire
		ILs(18) = CreateIcon(system32 & "\sol.exe", "Play Solitaire", "", "", True)

		' The array is copied into a list so that SortPrograms can remove the Nothing entries left
		' by missing files before sorting.
		programs = New List(Of IProgramsLauncherIcon)(ILs)
		SortPrograms(programs)
		' Assigning to the function name sets the return value, which is a new array taken from
		' the filtered and sorted list.
		GetSystemToolIcons = programs.ToArray()
	End Function

	''' <summary>
	''' Returns the accessory entries whose files exist, sorted, from 13 candidate slots (upper
	''' bound 12).
	''' </summary>
	Public Shared Function GetAccessoryIcons() As IProgramsLauncherIcon()
		Dim programs As List(Of IProgramsLauncherIcon)
		Dim system32 As String = Environment.SystemDirectory
		Dim ILs(12) As IProgramsLauncherIcon

		' This path is built from the Program Files folder rather than the system directory, so
		' whether it exists depends on that folder's contents.
		ILs(0) = CreateIcon(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Windows Media Player\mplayer2.exe", Localizator.SG.[Get](2457, ""), "", Localizator.SG.[Get](2458, ""), False)
		'Dxdiag.exe
		ILs(1) = CreateIcon(system32 & "\dxdiag.exe", Localizator.SG.[Get](2459, ""), "", Localizator.SG.[Get](2460, ""), False)
		'CompMgmtLauncher.exe
		ILs(2) = CreateIcon(system32 & "\CompMgmtLauncher.exe", Localizator.SG.[Get](2461, ""), "", Localizator.SG.[Get](2462, ""), False)
		'sndvol.exe
		ILs(3) = CreateIcon(system32 & "\sndvol.exe", Localizator.SG.[Get](1055, ""), "", Localizator.SG.[Get](1376, ""), False)
		ILs(4) = CreateIcon(system32 & "\fxscover.exe", Localizator.SG.[Get](2463, ""), "", Localizator.SG.[Get](2464, ""), False)
		'mblctr.exe
		ILs(5) = CreateIcon(system32 & "\mblctr.exe", Localizator.SG.[Get](2465, ""), "", Localizator.SG.[Get](2466, ""), False)
		ILs(6) = CreateIcon(system32 & "\BdeUISrv.exe", Localizator.SG.[Get](2467, ""), "", Localizator.SG.[Get](2468, ""), False)
		'UserAccountControlSettings.exe
		ILs(7) = CreateIcon(system32 & "\UserAccountControlSettings.exe", Localizator.SG.[Get](2469, ""), "", Localizator.SG.[Get](2470, ""), False)
		'find_app.exe
		ILs(8) = CreateIcon(system32 & "\find_app.exe", Localizator.SG.[Get](2471, ""), "", Localizator.SG.[Get](2472, ""), False)
		'Flubber
		ILs(9) = CreateIcon(system32 & "\Flubber.scr", Localizator.SG.[Get](2005, ""), "", Localizator.SG.[Get](2473, ""), False)
		'Marble Blast
		ILs(10) = CreateIcon(system32 & "\Marbleblast.scr", Localizator.SG.[Get](2082, ""), "", Localizator.SG.[Get](2474, ""), False)
		'BubbleBreaker
		ILs(11) = CreateIcon(system32 & "\BubbleBreaker.scr", Localizator.SG.[Get](2475, ""), "", Localizator.SG.[Get](2476, ""), False)
		'Blackjack
		ILs(12) = CreateIcon(system32 & "\cardgame.scr", Localizator.SG.[Get](1999, ""), "", Localizator.SG.[Get](2477, ""), False)

		programs = New List(Of IProgramsLauncherIcon)(ILs)
		SortPrograms(programs)
		GetAccessoryIcons = programs.ToArray()
	End Function

	''' <summary>
	''' Returns the administrative entries whose files exist, sorted, from 12 candidate slots (upper
	''' bound 11). Several entries set the flag and pass "\file,index" arguments, so Launch hands
	''' those arguments to explorer.exe.
	''' </summary>
	Public Shared Function GetAdministrativeIcons() As IProgramsLauncherIcon()
		Dim programs As List(Of IProgramsLauncherIcon)
		Dim system32 As String = Environment.SystemDirectory
		Dim ILs(11) As IProgramsLauncherIcon

		'comexp
		ILs(0) = CreateIcon(system32 & "\compmgmt.msc", Localizator.SG.[Get](1982, ""), "", Localizator.SG.[Get](2478, ""), False)
		'taskmgr
		ILs(1) = CreateIcon(system32 & "\taskmgr.exe", Localizator.SG.[Get](2479, ""), "", Localizator.SG.[Get](2480, ""), False)
		'control iscsicpl
		ILs(2) = CreateIcon(system32 & "\iscsicpl.exe", Localizator.SG.[Get](2481, ""), "", Localizator.SG.[Get](2482, ""), False)
		'mouse
		ILs(3) = CreateIcon(system32 & "\main.cpl", Localizator.SG.[Get](2483, ""), "\main.cpl,0", "", True)
		'keyb
		ILs(4) = CreateIcon(system32 & "\main.cpl", Localizator.SG.[Get](2484, ""), "\main.cpl,1", "", True)
		'colorcpl
		ILs(5) = CreateIcon(system32 & "\colorcpl.exe", Localizator.SG.[Get](2485, ""), "", Localizator.SG.[Get](2486, ""), False)
		'Default Programs
		ILs(6) = CreateIcon(system32 & "\shell32.dll", Localizator.SG.[Get](2487, ""), "\shell32.dll,13", "", True)
		ILs(7) = CreateIcon(system32 & "\control.exe", Localizator.SG.[Get](2488, ""), "", Localizator.SG.[Get](2489, ""), False)
		'Network Connections
		ILs(8) = CreateIcon(system32 & "\ncpa.cpl", Localizator.SG.[Get](2490, ""), "\ncpa.cpl,0", "\ncpa.cpl,0", True)
		'Date and Time
		ILs(9) = CreateIcon(system32 & "\timedate.cpl", "\timedate.cpl,0", "\timedate.cpl,0", "", True)
		'bthcons.cpl
		ILs(10) = CreateIcon(system32 & "\bthcplfg.dll", Localizator.SG.[Get](2491, ""), "\bthcplfg.dll,0", "", True)
		' As with the other flagged entries, CreateIcon checks the .cpl path for existence and
		' extracts its icon, while Launch starts explorer.exe with "\bthprops.cpl,0".
		ILs(11) = CreateIcon(system32 & "\bthprops.cpl", Localizator.SG.[Get](2492, ""), "\bthprops.cpl,0", "", True)

		programs = New List(Of IProgramsLauncherIcon)(ILs)
		SortPrograms(programs)
		GetAdministrativeIcons = programs.ToArray()
	End Function

	''' <summary>
	''' Returns the program-files group entries whose files exist, sorted, from 16 candidate slots
	''' (upper bound 15).
	''' </summary>
	Public Shared Function GetProgramFilesIcons() As IProgramsLauncherIcon()
		Dim programs As List(Of IProgramsLauncherIcon)
		Dim system32 As String = Environment.SystemDirectory
		' Despite its name, system_drive holds the Program Files folder path here, and the Media
		' Player paths below are built from it.
		Dim system_drive As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles).ToString()
		Dim ILs(15) As IProgramsLauncherIcon

		' The flag is False, so Launch runs the path directly with "\mmc.exe,0" as its
		' command-line arguments.
		ILs(0) = CreateIcon(system_drive & "\Windows Media Player\mplayer2.exe", Localizator.SG.[Get](2493, ""), "\mmc.exe,0", Localizator.SG.[Get](2494, ""), False)
		'control
		ILs(1) = CreateIcon(system32 & "\control.exe", Localizator.SG.[Get](2495, ""), "", Localizator.SG.[Get](2496, ""), False)
		'Printers
		ILs(2) = CreateIcon(system32 & "\PrintUIEntry.exe", Localizator.SG.[Get](2497, ""), "", Localizator.SG.[Get](2498, ""), False)
		'control
		ILs(3) = CreateIcon(system32 & "\control.exe", Localizator.SG.[Get](2499, ""), "", Localizator.SG.[Get](2500, ""), False)
		'sfc
		ILs(4) = CreateIcon(system32 & "\sfc.exe", Localizator.SG.[Get](2501, ""), "", Localizator.SG.[Get](2502, ""), False)
		ILs(5) = CreateIcon(system_drive & "\Windows Media Player\wmplayer.exe", Localizator.SG.[Get](2503, ""), "", Localizator.SG.[Get](2504, ""), False)
		'fsmgmt
		ILs(6) = CreateIcon(system32 & "\fsmgmt.msc", Localizator.SG.[Get](1106, ""), "", Localizator.SG.[Get](2505, ""), False)
		'fxscover
		ILs(7) = CreateIcon(system32 & "\fxscover.exe", Localizator.SG.[Get](2157, ""), "", Localizator.SG.[Get](2506, ""), False)

		ILs(8) = CreateIcon(system32 & "\OptionalFeatures.exe", Localizator.SG.[Get](2507, ""), "", Localizator.SG.[Get](2508, ""), False)

		' These entries use literal names, empty descriptions and empty arguments with the flag
		' set, so Launch opens each one as explorer.exe followed by its full path under the system
		' directory.
		ILs(9) = CreateIcon(system32 & "\SimpleTCP.exe", "SimpleTCP", "", "", True)
		ILs(10) = CreateIcon(system32 & "\ArchitectFM\architectfm.exe", "ArchitectFM", "", "", True)
		ILs(11) = CreateIcon(system32 & "\UnlockThis!\UnlockThis.exe", "UnlockThis!", "", "", True)
		ILs(12) = CreateIcon(system32 & "\Opera\launcher.exe", "Opera", "", "", True)

		ILs(13) = CreateIcon(system32 & "\Uninstall Information\Revo\Revo.exe", "Revo Uninstaller", "", "", True)
		ILs(14) = CreateIcon(system32 & "\Uninstall Information\KMPlayer\uninst.exe", "KMPlayer", "", "", True)
		ILs(15) = CreateIcon(system32 & "\Plantronics\Spokes4\Application\Spokes4.exe", "Spokes", "", "", True)

		programs = New List(Of IProgramsLauncherIcon)(ILs)
		SortPrograms(programs)
		GetProgramFilesIcons = programs.ToArray()
	End Function

	''' <summary>
	''' Returns the utility entries whose files exist, sorted, from 18 candidate slots (upper bound
	''' 17).
	''' </summary>
	Public Shared Function GetUtilityIcons() As IProgramsLauncherIcon()
		Dim programs As List(Of IProgramsLauncherIcon)
		Dim system32 As String = Environment.SystemDirectory
		' Here too, system_drive holds the Program Files folder path, and the two explorer.exe
		' entries below are built from it.
		Dim system_drive As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles).ToString()
		Dim ILs(17) As IProgramsLauncherIcon

		'device manager
		ILs(0) = CreateIcon(system32 & "\mmc.exe", Localizator.SG.[Get](2509, ""), "", Localizator.SG.[Get](2510, ""), False)
		'DPC Latency Checker
		ILs(1) = CreateIcon(system32 & "\CMD.exe", Localizator.SG.[Get](2511, ""), "", Localizator.SG.[Get](2512, ""), False)
		'Microsoft GodMode
		ILs(2) = CreateIcon(system32 & "\control.exe", Localizator.SG.[Get](2513, ""), "", Localizator.SG.[Get](2514, ""), False)
		'Device Settings
		ILs(3) = CreateIcon(system32 & "\rundll32.exe", Localizator.SG.[Get](2515, ""), "", Localizator.SG.[Get](2516, ""), False)
		'Devices and Printers
		ILs(4) = CreateIcon(system_drive & "\explorer.exe", Localizator.SG.[Get](2517, ""), "", Localizator.SG.[Get](2518, ""), False)
		'Fonts
		ILs(5) = CreateIcon(system_drive & "\explorer.exe", Localizator.SG.[Get](2519, ""), "", Localizator.SG.[Get](2520, ""), False)
		'Network and shared centre
		ILs(6) = CreateIcon(system32 & "\control.exe", Localizator.SG.[Get](2521, ""), "", Localizator.SG.[Get](2522, ""), False)
		'Power Options
		ILs(7) = CreateIcon(system32 & "\rundll32.exe", Localizator.SG.[Get](2523, ""), "", Localizator.SG.[Get](2524, ""), False)
		'Regional and language options
		ILs(8) = CreateIcon(system32 & "\control.exe", Localizator.SG.[Get](2525, ""), "", Localizator.SG.[Get](2526, ""), False)
		'System
		ILs(9) = CreateIcon(system32 & "\control.exe", Localizator.SG.[Get](2527, ""), "", Localizator.SG.[Get](2528, ""), False)
		'Windows Update
		ILs(10) = CreateIcon(system32 & "\control.exe", Localizator.SG.[Get](2529, ""), "", Localizator.SG.[Get](2530, ""), False)
		'Advanced User Accounts (Control Userpasswords2)
		ILs(11) = CreateIcon(system32 & "\control.exe", Localizator.SG.[Get](2531, ""), "", Localizator.SG.[Get](2532, ""), False)
		'Disk Cleanup
		ILs(12) = CreateIcon(system32 & "\cleanmgr.exe", Localizator.SG.[Get](2098, ""), "", Localizator.SG.[Get](2533, ""), False)
		'Event Viewer
		ILs(13) = CreateIcon(system32 & "\eventvwr.exe", Localizator.SG.[Get](2534, ""), "", Localizator.SG.[Get](2535, ""), False)
		'Local Security Policy
		ILs(14) = CreateIcon(system32 & "\secpol.msc", Localizator.SG.[Get](2536, ""), "", Localizator.SG.[Get](2537, ""), False)
		'Resource Monitor
		ILs(15) = CreateIcon(system32 & "\perfmon.exe", Localizator.SG.[Get](2538, ""), "", Localizator.SG.[Get](2539, ""), False)
		'System Configuration
		ILs(16) = CreateIcon(system32 & "\MSConfig.exe", Localizator.SG.[Get](2540, ""), "", Localizator.SG.[Get](2541, ""), False)
		'Task Scheluder
		ILs(17) = CreateIcon(system32 & "\Taskschd.msc", Localizator.SG.[Get](2542, ""), "", Localizator.SG.[Get](2543, ""), False)

		programs = New List(Of IProgramsLauncherIcon)(ILs)
		SortPrograms(programs)
		GetUtilityIcons = programs.ToArray()
	End Function

	''' <summary>
	''' The parameters come in the order path, name, arguments, description, flag, and they are
	''' reordered for the constructor. A candidate is kept only if its path exists as a file, so
	''' entries for tools missing on the current machine drop out silently.
	''' </summary>
	Public Shared Function CreateIcon(A_0 As String, A_1 As String, A_2 As String, A_3 As String, A_4 As Boolean) As IProgramsLauncherIcon
		' File.Exists returns False for a null, empty or invalid path rather than throwing, so
		' such a path also yields Nothing.
		If File.Exists(A_0) Then
			Dim PLI = New ProgramLauncherIcon(A_1, A_3, A_0, A_2, A_4)
			' The icon is extracted once, at creation, in the small size, and written straight
			' into the private field, which code in the same class can do.
			PLI.m_Icon = IconExtractor.GetShellIcon(A_0, IconExtractor.IconSize.Small, Nothing)
			Return PLI
		End If
		Return Nothing
	End Function

	''' <summary>
	''' Changes the given list in place, removing every Nothing entry and then sorting what remains,
	''' so the caller's list is the result.
	''' </summary>
	Private Shared Sub SortPrograms(A_0 As List(Of IProgramsLauncherIcon))
		Dim i As Integer = 0

		' The index advances only when an entry is kept, so consecutive Nothing entries are all
		' removed. For example, [A, Nothing, Nothing, B] keeps A at i=0, removes at i=1 twice to
		' give [A, B], keeps B at i=1 and stops at i=2.
		While i < A_0.Count
			If Nothing Is A_0(i) Then
				A_0.RemoveAt(i)
			Else
				i += 1
			End If
		End While

		' Nulls are removed first so that the comparer is never given Nothing.
		A_0.Sort(New ProgramsLauncherIconComparer())
	End Sub

	'////////////////////////////////////////////////////////////
	'// Private.

	Private m_Name As String
	''' <summary>
	''' The path is checked and used for the icon by CreateIcon, and it is started or handed to
	''' explorer.exe by Launch. The arguments may be empty, which Launch treats as a distinct case
	''' when the flag is set.
	''' </summary>
	Private m_Description, m_Path, m_Args As String
	Private m_Icon As Icon
	''' <summary>
	''' Selects the explorer.exe branch in Launch. It is set per entry by the callers of CreateIcon.
	''' </summary>
	Private m_IsMetro As Boolean

End Class
