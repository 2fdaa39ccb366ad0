' Defines on/off settings for Explorer, the shell, security and Windows services, plus one
' launcher that backs up the registry. Each tweak exposes its members only through
' IBooleanTweaker: a localized Name, an optional Description, and a Boolean Value whose getter
' reads the current state and whose setter applies it. Most tweaks read and write one registry
' value through RegistryHelper. Some set RegistryBase's RootKey and then call DwordValues, one
' drives a service through ServiceStartupController, and one also copies an icon file.
' RegistryBackupLauncher implements IProgramsLauncher and exports the whole registry with regedit
' into a folder given at construction.
Imports Microsoft.Win32

''' <summary>
''' Sets the NoViewContextMenu Explorer policy for the current user only. Both states leave the
''' value present, with off stored as 0 rather than deleted.
''' </summary>
Public Class HideExplorerContextMenuTweak
    Implements Interfaces.IBooleanTweaker

    ''' <summary>
    ''' The members are declared Private, so callers reach them only through the IBooleanTweaker
    ''' interface.
    ''' </summary>
    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2355, "Remove explorer's default context menu", New Object() {})
        End Get
    End Property
    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            ' Nothing here means the tweak offers no description text.
            Return Nothing
        End Get
    End Property
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return RegistryHelper.ReadFlag(Registry.CurrentUser, _
            "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", _
            "NoViewContextMenu", 0, _
            True)
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                RegistryHelper.WriteValue(Registry.CurrentUser, _
                "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", _
                "NoViewContextMenu", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, _
                "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", _
                "NoViewContextMenu", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class

''' <summary>
''' This Winlogon setting is machine-wide, so the setter writes under HKEY_LOCAL_MACHINE, which
''' normally needs administrator rights.
''' </summary>
Public Class ShellAutoRestartTweak
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2334, "Restart shell automatically", New Object() {})
        End Get
    End Property
    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2335, "Enable Explorer to restart automatically, if its components fail.", New Object() {})
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return RegistryHelper.ReadFlag(Registry.LocalMachine, _
                "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", _
                "AutoRestartShell", _
                0, True)
        End Get
        Set(ByVal Value As Boolean)
            ' True writes DWORD 1 and False writes DWORD 0 into the same value, so the getter sees
            ' a stored value in either state.
            If Value Then
                RegistryHelper.WriteValue(Registry.LocalMachine, _
                "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", _
                "AutoRestartShell", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.LocalMachine, _
                "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", _
                "AutoRestartShell", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class

''' <summary>
''' Unlike the DWORD flags in this file, turning this on writes a string icon location and turning
''' it off deletes the value, so the off state is the absence of the "29" entry.
''' </summary>
Public Class RemoveShortcutArrowsTweak
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2135, "Remove arrows from shortcut icons", New Object() {})
        End Get
    End Property
    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2308, "Removes shortcut overlay arrows from shortcut icons.", New Object() {})
        End Get
    End Property
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' The getter reads the same "29" entry that the setter writes as a string or deletes.
            Return RegistryHelper.ReadFlag(Registry.LocalMachine, _
                "SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Shell Icons", _
                "29", _
                0, True)
        End Get
        Set(ByVal Value As Boolean)
            ' The source is "empty.ico" in the application's base directory, whatever the current
            ' working directory is.
            Dim IconFile As String = Environment.SystemDirectory + "\empty.ico"
            ' When turning on, an existing empty.ico in the system directory is left as it is, and
            ' only a missing one is copied. The copy comes before the registry write, so if
            ' File.Copy throws, the entry is never written.
            If Value Then
                If Not IO.File.Exists(IconFile) Then
                    IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "empty.ico"), IconFile)
                End If
                ' The location names the icon file without a directory and selects icon index 0
                ' within it.
                RegistryHelper.WriteValue(Registry.LocalMachine, _
                    "SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Shell Icons", _
                    "29", "empty.ico,0", RegistryValueKind.String)
            Else
                ' Turning off removes only the registry entry; the copied empty.ico stays in the
                ' system directory.
                RegistryHelper.DeleteValue(Registry.LocalMachine, _
                    "SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Shell Icons", _
                    "29")
            End If
        End Set
    End Property
End Class

''' <summary>
''' Writes RestrictAnonymous under the LSA key as DWORD 1 or 0, so, as with the other HKLM tweaks,
''' the change affects every user of the machine.
''' </summary>
Public Class RestrictAnonymousAccessTweak
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2274, "Restrict access of IPC$ for anonymous users", New Object() {})
        End Get
    End Property
    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            ' vbCrLf splits the default text into three lines when it is shown.
            Return Localizator.SG.Get(2275, "Its default administrative shares to enables communication " & vbCrLf & _
                                      "between network processes. Its strongly recommended to " & vbCrLf & _
                                      "disable, if you do not trust the network users.", New Object() {})
        End Get
    End Property
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return RegistryHelper.ReadFlag(Registry.LocalMachine, _
                                           "SYSTEM\CurrentControlSet\Control\LSA", _
                                           "RestrictAnonymous", _
                                           0, True)
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                RegistryHelper.WriteValue(Registry.LocalMachine, _
                    "SYSTEM\CurrentControlSet\Control\LSA", _
                    "RestrictAnonymous", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.LocalMachine, _
                "SYSTEM\CurrentControlSet\Control\LSA", _
                "RestrictAnonymous", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class

''' <summary>
''' Exports the whole registry with regedit to a new file named from BackupPath, the date and a
''' counter. It then checks the file's size before reporting success.
''' </summary>
<Interfaces.WaitFormUser()>
Public Class RegistryBackupLauncher
    Implements Interfaces.IProgramsLauncher

    ''' <summary>
    ''' BackupPath is joined to the file name with no separator added, so a folder path needs its
    ''' trailing backslash. Ext is given without the dot, which Launch adds.
    ''' </summary>
    Private ReadOnly Ext, BackupPath As String

    Sub New(ByVal BackupPath As String, ByVal Ext As String)
        Me.BackupPath = BackupPath
        Me.Ext = Ext
    End Sub

    Private ReadOnly Property Name() As String Implements Interfaces.IProgramsLauncher.Name
        Get
            Return Localizator.SG.Get(1876, "Backup Registry", New Object() {})
        End Get
    End Property

    Public Sub Launch() Implements Interfaces.IProgramsLauncher.Launch
        Dim n As Integer = 0, FileName As String
        Dim CreatedFile As IO.FileInfo
Make:
        ' Example: BackupPath "<folder>\", Ext "reg" and n 0 give
        ' "<folder>\<year>_<month>_<day>_0.reg". Month and day are not zero-padded, so month 3
        ' appears as "3".
        FileName = BackupPath & Date.Now.Year & "_" & Date.Now.Month & "_" & Date.Now.Day & "_" & n & "." & Ext
        ' If the name already exists, n is raised and the name rebuilt, so repeated backups on one
        ' day get _0, _1, _2 and so on, and earlier files are never overwritten.
        If Not IO.File.Exists(FileName) Then
            ' Shell is called with Wait set to True, so Launch blocks until regedit exits. The /e
            ' switch with no key named exports the entire registry.
            Shell("regedit /e """ & FileName & """", AppWinStyle.NormalFocus, True)
            Threading.Thread.Sleep(1000)
            CreatedFile = New IO.FileInfo(FileName)
            If CreatedFile.Exists Then
                ' Dividing by 1024 twice gives whole mebibytes, so success needs at least 21 MiB.
                ' A 20.9 MiB export becomes 20, fails the > 20 test and raises the failure
                ' exception, even though the file remains on disk.
                If CreatedFile.Length \ 1024 \ 1024 > 20 Then
                    ' On success, Explorer opens with the new file selected, and Date.Now is
                    ' passed to PersistentStore under "LastRegBackup".
                    Process.Start("explorer", "/e, /select, " & FileName)
                    PersistentStore.c(Of Date)("LastRegBackup", Date.Now)
                Else
                    Throw New Exception(Localizator.SG.Get(2244, "Registry backup failed.", New Object() {}))
                End If
            Else
                ' A file missing after regedit returns is reported with the same localized message
                ' as one that is too small.
                Throw New Exception(Localizator.SG.Get(2244, "Registry backup failed.", New Object() {}))
            End If
        Else
            n += 1
            GoTo Make
        End If
    End Sub

    Private ReadOnly Property Description() As String Implements Interfaces.IProgramsLauncher.Description
        Get
            Return String.Format(Localizator.SG.Get(2245, "Creates a file which can be used to restore the Registry", New Object() {}), New Object() {})
        End Get
    End Property
End Class

''' <summary>
''' Switches the startup mode of the UxSms service instead of a registry value.
''' </summary>
<Interfaces.VistaOnly()>
Public Class DisableDesktopWindowManagerTweak
    Inherits RegistryBase
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2382, "Disable Desktop Windows Manager", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' Reads as on only when S.a() returns exactly "Disabled"; any other string reads as
            ' off.
            Using S As New ServiceStartupController("UxSms")
                Select Case S.a()
                    Case "Disabled" : Return True
                    Case Else : Return False
                End Select
            End Using
        End Get
        Set(ByVal value As Boolean)
            ' Off always writes "Automatic", not whatever mode the service had before. Using
            ' disposes the controller after each read or write.
            Using S As New ServiceStartupController("UxSms")
                If value Then
                    S.a("Disabled")
                Else
                    S.a("Automatic")
                End If
            End Using
        End Set
    End Property
End Class

''' <summary>
''' Sets the Start value of the W32Time service key directly in the registry, rather than through a
''' service controller.
''' </summary>
Public Class DisableWindowsTimeServiceTweak
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2342, "Disable Windows Time service", New Object() {})
        End Get
    End Property
    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2343, "Disable Windows Time service to lower memory consumption", New Object() {})
        End Get
    End Property
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Dim IntVal As Integer = Convert.ToInt32(RegistryHelper.ReadValue(Registry.LocalMachine, _
                                "SYSTEM\CurrentControlSet\Services\W32Time", _
                                "Start", _
                                0))
            ' Only 4 reads as on. A value of 2 and every other number, such as 3, read as off.
            Select Case IntVal
                Case 2
                    Return False
                Case 4
                    Return True
                Case Else
                    Return False
            End Select
        End Get
        Set(ByVal value As Boolean)
            If value Then
                RegistryHelper.WriteValue(Registry.LocalMachine, _
                    "SYSTEM\CurrentControlSet\Services\W32Time", _
                    "Start", 4, RegistryValueKind.DWord)
            Else
                ' Turning off writes 2 whatever Start held before the tweak was turned on, so a
                ' service that was set to 3 comes back as 2.
                RegistryHelper.WriteValue(Registry.LocalMachine, _
                        "SYSTEM\CurrentControlSet\Services\W32Time", _
                        "Start", 2, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class

''' <summary>
''' Adds a "Take Ownership" runas verb to the context menus of both drives and directories under
''' HKEY_CLASSES_ROOT.
''' </summary>
Public Class TakeOwnershipMenuTweak
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2313, "Show 'Take Ownership'", New Object() {})
        End Get
    End Property
    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2314, "Add or remove 'Take Ownership' context menu for drives and folders.", New Object() {})
        End Get
    End Property
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Dim RunasValDrives As String = Convert.ToString(RegistryHelper.ReadValue(Registry.ClassesRoot, _
                                                                            "Drive\shell\runas", "", Nothing))
            Dim RunasValDirectories As String = Convert.ToString(RegistryHelper.ReadValue(Registry.ClassesRoot, _
                                                                                "Directory\shell\runas", "", Nothing))
            ' Both keys must carry the exact default text "Take Ownership". If only one does, or a
            ' different runas verb is there, the tweak reads as off; for example, Drive set and
            ' Directory missing gives False.
            If RunasValDrives = "Take Ownership" Then
                'drive
                If RunasValDirectories = "Take Ownership" Then
                    'drives and folders ok
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Each of the two verbs gets four values: the menu text as the default, an empty
            ' NoWorkingDirectory, and the same command as both the command default and
            ' IsolatedCommand.
            If value Then
                'takeown /f "%1" and icacls "%1" /grant administrators:F
                RegistryHelper.WriteValue(Registry.ClassesRoot, _
                                    "Drive\shell\runas", "", _
                                    "Take Ownership", RegistryValueKind.String)
                RegistryHelper.WriteValue(Registry.ClassesRoot, _
                                    "Drive\shell\runas", "NoWorkingDirectory", _
                                    "", RegistryValueKind.String)
                ' In cmd, && runs icacls only if takeown succeeded. The shell replaces %1 with the
                ' path of the clicked drive or folder.
                RegistryHelper.WriteValue(Registry.ClassesRoot, _
                                    "Drive\shell\runas\command", _
                                    "", _
                                    "cmd.exe /c takeown /f ""%1"" && icacls ""%1"" /grant administrators:F", _
                                            RegistryValueKind.String)
                RegistryHelper.WriteValue(Registry.ClassesRoot, _
                                    "Drive\shell\runas\command", _
                                    "IsolatedCommand", _
                                    "cmd.exe /c takeown /f ""%1"" && icacls ""%1"" /grant administrators:F", _
                                            RegistryValueKind.String)

                RegistryHelper.WriteValue(Registry.ClassesRoot, _
                                    "Directory\shell\runas", "", _
                                    "Take Ownership", RegistryValueKind.String)
                RegistryHelper.WriteValue(Registry.ClassesRoot, _
                                 "Directory\shell\runas", "NoWorkingDirectory", _
                                 "", RegistryValueKind.String)
                RegistryHelper.WriteValue(Registry.ClassesRoot, _
                                    "Directory\shell\runas\command", _
                                    "", _
                                    "cmd.exe /c takeown /f ""%1"" && icacls ""%1"" /grant administrators:F", _
                                    RegistryValueKind.String)
                RegistryHelper.WriteValue(Registry.ClassesRoot, _
                                       "Directory\shell\runas\command", _
                                       "IsolatedCommand", _
                                       "cmd.exe /c takeown /f ""%1"" && icacls ""%1"" /grant administrators:F", _
                                               RegistryValueKind.String)
            Else
                ' Turning off deletes the whole runas key for both drives and directories,
                ' including any runas entries that were there before the tweak was turned on.
                RegistryHelper.DeleteKeyTree(Registry.ClassesRoot, _
                                        "Drive\shell\runas")
                RegistryHelper.DeleteKeyTree(Registry.ClassesRoot, _
                                        "Directory\shell\runas")
            End If
        End Set
    End Property
End Class

''' <summary>
''' Uses the inherited RegistryBase state and DwordValues instead of RegistryHelper for the
''' NoAutoTrayNotify policy.
''' </summary>
Public Class ShowInactiveTrayIconsTweak
    Inherits RegistryBase
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2267, "Don't hide inactive icons", New Object() {})
        End Get
    End Property
    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' RootKey is inherited state, so it is reassigned on every read and every write, ahead
            ' of the DwordValues call, rather than once.
            RootKey = Registry.CurrentUser
            Return DwordValues.ReadDwordFlag("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", _
                                            "NoAutoTrayNotify")
        End Get
        Set(ByVal Value As Boolean)
            RootKey = Registry.CurrentUser
            DwordValues.WriteDwordFlag("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", _
                                       "NoAutoTrayNotify", Value)
        End Set
    End Property
End Class

''' <summary>
''' Follows the same RootKey and DwordValues pattern as the tray tweak above, for the HideClock
''' policy value.
''' </summary>
Public Class HideTaskbarClockTweak
    Inherits RegistryBase
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2263, "Hide Taskbar clock", New Object() {})
        End Get
    End Property
    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            RootKey = Registry.CurrentUser
            Return DwordValues.ReadDwordFlag("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", _
                                            "HideClock")
        End Get
        Set(ByVal Value As Boolean)
            RootKey = Registry.CurrentUser
            DwordValues.WriteDwordFlag("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", _
                                       "HideClock", Value)
        End Set
    End Property
End Class

Public Class RemoveSecurityTabTweak
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2366, "Remove Security Tab", New Object() {})
        End Get
    End Property
    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return RegistryHelper.ReadFlag(Registry.CurrentUser, _
            "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", _
            "NoSecurityTab", 0, _
            True)
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                RegistryHelper.WriteValue(Registry.CurrentUser, _
                "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", _
                "NoSecurityTab", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, _
                "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", _
                "NoSecurityTab", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property

End Class
