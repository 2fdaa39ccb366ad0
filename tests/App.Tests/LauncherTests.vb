Imports System.IO
Imports Interfaces
Imports Microsoft.Win32

Public Class LauncherTests

    ''' <summary>Puts stubs/bin first on PATH and gives the stand-ins a fresh log; returns the log's path.</summary>
    Private Shared Function UseStubs() As String
        Dim folder As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until Directory.Exists(Path.Combine(folder.FullName, "stubs", "bin"))
            folder = folder.Parent
        Loop
        Dim bin As String = Path.Combine(folder.FullName, "stubs", "bin")
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(bin) Then
            Environment.SetEnvironmentVariable("PATH", bin & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        End If
        Dim log As String = Path.Combine(NewFolder(), "stubs.log")
        Environment.SetEnvironmentVariable("STUBS_BIN_LOG", log)
        Return log
    End Function

    Private Shared Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>The lines the stand-ins logged, once the program started has written them.</summary>
    Private Shared Function LoggedLines(ByVal log As String) As String()
        For i As Integer = 1 To 100
            If File.Exists(log) AndAlso File.ReadAllText(log).EndsWith(vbLf) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return File.ReadAllLines(log)
    End Function

    ''' <summary>Shows the launchers' buttons in a window, as a page does, and clicks the one named; given an icon
    ''' (the shell gives none here), the button shows it and is clicked on it: the left button pressed and let go
    ''' at (1, 1), as the window gets it.</summary>
    Private Shared Sub ClickButton(ByVal view As Control, ByVal caption As String, Optional ByVal icon As Drawing.Icon = Nothing)
        Dim form As New Form()
        form.Controls.Add(view)
        form.Show()
        Application.DoEvents()
        Dim buttons As New List(Of ProgramsLauncherButton)
        Dim pending As New Queue(Of Control)({view})
        Do While pending.Count > 0
            Dim control As Control = pending.Dequeue()
            If TypeOf control Is ProgramsLauncherButton Then buttons.Add(DirectCast(control, ProgramsLauncherButton))
            For Each child As Control In control.Controls
                pending.Enqueue(child)
            Next
        Loop
        Dim button As ProgramsLauncherButton = buttons.Single(Function(b) b.Text = caption)
        If icon IsNot Nothing Then
            button.Icon = icon
            Dim wndProc As Reflection.MethodInfo = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            wndProc.Invoke(button, New Object() {Message.Create(button.Handle, &H201, New IntPtr(1), New IntPtr(&H10001))})
            wndProc.Invoke(button, New Object() {Message.Create(button.Handle, &H202, IntPtr.Zero, New IntPtr(&H10001))})
        Else
            button.PerformClick()
        End If
        form.Close()
    End Sub

    <Fact>
    Public Sub TurnOffButtonAsksShutdownAndNothingElse()
        Dim log As String = UseStubs()
        Dim grid As New ControlGridPanel("Computer", TweakControlFactory.CreateLauncherButtons(New IProgramsLauncher() {
            New Desktop.CreateLockComputer(), New Desktop.CreateShutdown()}))

        ClickButton(grid, "Turn Off Computer")

        Assert.Equal(New String() {"shutdown.exe /s /t 0"}, LoggedLines(log))
    End Sub

    ''' <summary>A console tool starts once in a command prompt when its icon is clicked; a missing one gets no button.</summary>
    <Fact>
    Public Sub ConsoleToolRunsInCommandPromptAndAbsentToolIsLeftOut()
        Dim log As String = UseStubs()
        Dim system As String = NewFolder()
        File.WriteAllText(Path.Combine(system, "ping.exe"), "")

        Assert.Null(SystemToolLauncherIcon.CreateIfExists(system & "\route.exe", "Route", "/k route.exe", "", True))
        Dim ping As IProgramsLauncherIcon = SystemToolLauncherIcon.CreateIfExists(system & "\ping.exe", "ping", "/k ping.exe", "", True)
        ClickButton(New ControlGridPanel("Network", TweakControlFactory.CreateLauncherButtons(New IProgramsLauncher() {ping})), "ping", Drawing.SystemIcons.Application)

        Assert.Equal(New String() {"cmd.exe /k ping.exe"}, LoggedLines(log))
    End Sub

    <Fact>
    Public Sub ShortcutButtonsPutLinksToTheShellsFunctionsOnTheDesktop()
        Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Directory.CreateDirectory(desktop)
        Dim buttons As IProgramsLauncher() = {New ToolLauncher(), New SearchShortcutLauncher(), New HelpAndSupportLauncher()}

        For Each caption As String In New String() {"", "Search", "Help and Support"}
            ClickButton(New ControlGridPanel("Desktop Shortcuts", TweakControlFactory.CreateLauncherButtons(buttons)), caption)
        Next

        Assert.Equal("""C:\Windows\System32\rundll32.exe"" shell32.dll,#61", New ShortcutReader(Path.Combine(desktop, "Run.lnk")).b())
        Assert.Equal("""C:\Windows\explorer.exe"" search-ms:", New ShortcutReader(Path.Combine(desktop, "Search.lnk")).b())
        Assert.Equal("C:\Windows\HelpPane.exe", New ShortcutReader(Path.Combine(desktop, "Help and Support.lnk")).b())
    End Sub

    <Fact>
    Public Sub CleanerPanelClearsTheRunList()
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\RunMRU")
            key.SetValue("a", "notepad\1")
            key.SetValue("MRUList", "a")
        End Using

        ClickButton(New CleanerPanel(), "Run menu items")

        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\RunMRU")
            Assert.Empty(key.GetValueNames())
        End Using

        ' Clean all runs each cleaner and, as it has cleaners, says nothing of there being none.
        Dim temp As String = NewFolder()
        File.WriteAllText(Path.Combine(temp, "a.tmp"), "")
        Dim oldTemp As String = Environment.GetEnvironmentVariable("TEMP")
        Dim boxes As Integer = 0
        Dim timer As New Timer() With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.AcceptButton IsNot Nothing).ToArray()
                                       boxes += 1
                                       box.AcceptButton.PerformClick()
                                   Next
                               End Sub
        Try
            Environment.SetEnvironmentVariable("TEMP", temp)
            timer.Start()
            ClickButton(New CleanerPanel(), "Multiple programs launcher")
        Finally
            timer.Stop()
            Environment.SetEnvironmentVariable("TEMP", oldTemp)
        End Try
        Assert.Empty(Directory.GetFiles(temp))
        Assert.Equal(0, boxes)
    End Sub

    ''' <summary>A grid sizes each row by the tallest of its own children, in four columns or in one.</summary>
    <Fact>
    Public Sub GridRowsTakeTheHeightOfTheirOwnChildren()
        Dim children As Control() = Enumerable.Range(0, 6).Select(Function(i) New Control() With {.Height = If(i < 4, If(i = 2, 10, 5), 30)}).ToArray()
        Dim table As TableLayoutPanel = New ControlGridPanel("Computer", children).Controls.OfType(Of TableLayoutPanel)().Single()
        Assert.Equal({0.25F, 0.75F}, table.RowStyles.Cast(Of RowStyle)().Select(Function(r) r.Height).ToArray())
        Dim column As TableLayoutPanel = New ControlGridPanel("Computer", 1, New Control() With {.Height = 10}, New Control() With {.Height = 30}).Controls.OfType(Of TableLayoutPanel)().Single()
        Assert.Equal({0.25F, 0.75F}, column.RowStyles.Cast(Of RowStyle)().Select(Function(r) r.Height).ToArray())
    End Sub

    <Fact>
    Public Sub RealPlayerCleanerKeepsTheOtherPreferences()
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\RealNetworks\RealPlayer\6.0\Preferences")
            key.CreateSubKey("MostRecentClips1").SetValue("", "clip.rm")
            key.CreateSubKey("Volume").SetValue("", "50")
        End Using

        Dim cleaner As IProgramsLauncher = New RecentCleaner.CleanRealPlayerFileMenu()
        cleaner.Launch()

        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\RealNetworks\RealPlayer\6.0\Preferences")
            Assert.Equal(New String() {"volume"}, key.GetSubKeyNames().Select(Function(n) n.ToLowerInvariant()).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub RegistryBackupThenRestoreRoundTripsAKey()
        UseStubs()
        Dim folder As String = NewFolder()
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\LauncherTests")
            key.SetValue("Kept", "value")
        End Using

        ' The export of this small registry is under the 21 MiB a whole Windows registry takes, so the
        ' backup counts as failed; the file stays.
        Dim backup As New RegistryBackupLauncher(folder & Path.DirectorySeparatorChar, "reg")
        Assert.Throws(Of Exception)(Sub() backup.Launch())
        Dim file As String = Directory.GetFiles(folder, "*.reg").Single()

        Registry.CurrentUser.DeleteSubKeyTree("Software\LauncherTests")
        Dim timer As New Timer() With {.Interval = 200}
        AddHandler timer.Tick, Sub() ChooseFile(timer, file)
        timer.Start()
        Call New RegistryRestoreLauncher(folder, "reg").Launch()

        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\LauncherTests")
            Assert.Equal("value", key.GetValue("Kept"))
        End Using
    End Sub

    ''' <summary>Answers the open file dialog as a user does: types the file name and presses Open.</summary>
    Private Shared Sub ChooseFile(ByVal timer As Timer, ByVal file As String)
        For Each dialog As Form In Application.OpenForms
            If dialog.AcceptButton Is Nothing Then Continue For
            Dim pending As New Queue(Of Control)({dialog})
            Do While pending.Count > 0
                Dim control As Control = pending.Dequeue()
                Dim box As ComboBox = TryCast(control, ComboBox)
                If box IsNot Nothing AndAlso box.DropDownStyle = ComboBoxStyle.DropDown Then box.Text = file
                For Each child As Control In control.Controls
                    pending.Enqueue(child)
                Next
            Loop
            timer.Stop()
            dialog.AcceptButton.PerformClick()
            Return
        Next
    End Sub

End Class
