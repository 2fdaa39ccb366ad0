Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

''' <summary>The registry and disk cleaner pages, shown in a window and driven by their own buttons.</summary>
Public Class CleanerPagesTests

    Private Const AppPaths As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths"

    <Fact>
    Public Sub RegistryCleanerFindsFixesAndRemembersUntickedFindings()
        Using paths As RegistryKey = Registry.LocalMachine.CreateSubKey(AppPaths)
            paths.CreateSubKey("broken.exe").Close()
            paths.CreateSubKey("kept.exe").Close()
            paths.CreateSubKey("valid.exe").SetValue("", "C:\Tools\valid.exe")
        End Using
        Using window As Form = Show(New RegistryCleanupPage())
            Dim page As RegistryCleanupPage = DirectCast(window.Tag, RegistryCleanupPage)
            TickOnly(page, "Application paths")
            Dim list As ListView = Scan(page)
            Assert.Equal({"broken.exe", "kept.exe"}, Names(list, "App Paths\"))

            Row(list, "kept.exe").Checked = False
            page.ApplyButton.PerformClick()
            Using paths As RegistryKey = Registry.LocalMachine.OpenSubKey(AppPaths)
                Assert.Equal({"kept.exe", "valid.exe"}, paths.GetSubKeyNames().OrderBy(Function(name) name).ToArray())
            End Using

            list = Scan(page)
            Assert.False(Row(list, "kept.exe").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub EmptySoftwareKeysAreFoundAndThe32BitBranchIsLeftAlone()
        Using software As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE")
            software.CreateSubKey("EmptyVendor").Close()
            software.CreateSubKey("Wow6432Node\EmptyVendor").Close()
        End Using
        Using window As Form = Show(New RegistryCleanupPage())
            Dim page As RegistryCleanupPage = DirectCast(window.Tag, RegistryCleanupPage)
            TickOnly(page, "Empty software keys")
            Dim list As ListView = Scan(page)
            ' Mono's registry keeps key names in lower case.
            Assert.Equal({"emptyvendor"}, Names(list, "vendor"))
            Assert.Empty(Names(list, "wow6432node"))
        End Using
    End Sub

    <Fact>
    Public Sub DiskCleanerListsOldTempFilesWithSizesAndDeletesTheTickedOnes()
        Dim temp As String = NewFolder()
        File.WriteAllBytes(Path.Combine(temp, "old.tmp"), New Byte(2047) {})
        File.WriteAllBytes(Path.Combine(temp, "kept.tmp"), New Byte(99) {})
        File.WriteAllText(Path.Combine(temp, "young.tmp"), "new")
        MakeOld(Path.Combine(temp, "old.tmp"), Path.Combine(temp, "kept.tmp"))
        Environment.SetEnvironmentVariable("TEMP", temp)
        Using window As Form = Show(New CacheCleanupForm())
            Dim page As CacheCleanupForm = DirectCast(window.Tag, CacheCleanupForm)
            TickOnly(page, "Temporary files")
            Dim list As ListView = Scan(page)
            Assert.Equal({"kept.tmp", "old.tmp"}, Names(list, temp))
            Assert.Equal("2.00", Row(list, "old.tmp").SubItems(1).Text)
            Assert.StartsWith("Delete (2 Files", page.ApplyButton.Text)

            Row(list, "kept.tmp").Checked = False
            page.ApplyButton.PerformClick()
            Assert.Equal({"kept.tmp", "young.tmp"}, Directory.GetFiles(temp).Select(Function(name) Path.GetFileName(name)).OrderBy(Function(name) name).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub TheTempFolderIsListedOnceWhenTempNamesLocalAppDataTemp()
        Dim localAppData As String = NewFolder()
        Directory.CreateDirectory(Path.Combine(localAppData, "Temp"))
        File.WriteAllText(Path.Combine(localAppData, "Temp", "a.tmp"), "temp")
        MakeOld(Path.Combine(localAppData, "Temp", "a.tmp"))
        ' As on Windows, TEMP names the Temp folder under Local AppData, written the same way.
        Environment.SetEnvironmentVariable("TEMP", localAppData & "\Temp")
        Using folders As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders")
            folders.SetValue("Local AppData", localAppData)
            Using window As Form = Show(New CacheCleanupForm())
                Dim page As CacheCleanupForm = DirectCast(window.Tag, CacheCleanupForm)
                TickOnly(page, "Temporary files")
                Scan(page)
                Assert.StartsWith("Delete (1 Files", page.ApplyButton.Text)
            End Using
            folders.DeleteValue("Local AppData")
        End Using
    End Sub

    <Fact>
    Public Sub AnUntickedGroupIsSkippedAndTheWalkListsOnlyOldEmptyFiles()
        Dim temp As String = NewFolder(), walk As String = NewFolder()
        File.WriteAllText(Path.Combine(temp, "a.tmp"), "temp")
        File.WriteAllText(Path.Combine(walk, "zero.dat"), "")
        File.WriteAllText(Path.Combine(walk, "data.txt"), "data")
        File.WriteAllText(Path.Combine(walk, "young.dat"), "")
        MakeOld(Path.Combine(temp, "a.tmp"), Path.Combine(walk, "zero.dat"), Path.Combine(walk, "data.txt"))
        Environment.SetEnvironmentVariable("TEMP", temp)
        Using window As Form = Show(New CacheCleanupForm())
            Dim page As CacheCleanupForm = DirectCast(window.Tag, CacheCleanupForm)
            TickOnly(page, "0-byte files")
            Find(Of ComboBox)(page).Single().Text = walk
            Dim list As ListView = Scan(page)
            Assert.Equal({"zero.dat"}, list.Items.Cast(Of ListViewItem)().Select(Function(item) Path.GetFileName(item.Name)).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub StopEndsTheScan()
        Dim walk As String = NewFolder()
        For index As Integer = 1 To 300
            File.WriteAllText(Path.Combine(walk, index & ".dat"), "")
            MakeOld(Path.Combine(walk, index & ".dat"))
        Next
        Using window As Form = Show(New CacheCleanupForm())
            Dim page As CacheCleanupForm = DirectCast(window.Tag, CacheCleanupForm)
            TickOnly(page, "0-byte files")
            Find(Of ComboBox)(page).Single().Text = walk
            ' The window is not pumped, so the scan waits on its first finding until Stop is clicked.
            DirectCast(page, Interfaces.IRunable).StartRun()
            Dim groups As IEnumerable = DirectCast(page.GetType().BaseType.GetField("Entries", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(page), IEnumerable)
            Dim deadline As DateTime = DateTime.Now.AddSeconds(60)
            While groups.Cast(Of Object)().All(Function(group) group.CountItems() = 0)
                Assert.True(DateTime.Now < deadline, "timed out")
                Threading.Thread.Sleep(10)
            End While
            page._toggleButton.PerformClick()
            Assert.False(IsRunning(page))
            WaitUntil(Function() Find(Of ListView)(page).Single().Items.Count = 1)
            Threading.Thread.Sleep(200)
            Application.DoEvents()
            Assert.Equal(1, Find(Of ListView)(page).Single().Items.Count)
        End Using
    End Sub

    ''' <summary>Shows the page the way an item does (its view in the main area); the form's Tag is the page.</summary>
    Private Shared Function Show(ByVal page As CollapsiblePanel) As Form
        Dim item As New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {page})), "Maintenance", "Cleaner", "")
        Dim window As New Form() With {.Size = New Drawing.Size(900, 620), .Tag = page}
        item.GetView().Dock = DockStyle.Fill
        window.Controls.Add(item.GetView())
        window.Show()
        Application.DoEvents()
        Return window
    End Function

    Private Shared Sub TickOnly(ByVal page As Control, ByVal caption As String)
        For Each edit As BooleanTweakEdit In Find(Of BooleanTweakEdit)(page)
            edit.Checked = (edit.Text = caption)
        Next
    End Sub

    Private Shared Function Scan(ByVal page As Control) As ListView
        DirectCast(page, Interfaces.IRunable).StartRun()
        WaitUntil(Function() Not IsRunning(page))
        Return Find(Of ListView)(page).Single()
    End Function

    Private Shared Function IsRunning(ByVal page As Control) As Boolean
        Return CBool(page.GetType().BaseType.GetField("_running", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(page))
    End Function

    Private Shared Sub WaitUntil(ByVal condition As Func(Of Boolean))
        Dim deadline As DateTime = DateTime.Now.AddSeconds(60)
        While Not condition()
            Assert.True(DateTime.Now < deadline, "timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>The names of the listed items (after the last backslash or slash) that contain text, sorted.</summary>
    Private Shared Function Names(ByVal list As ListView, ByVal text As String) As String()
        Return list.Items.Cast(Of ListViewItem)().Where(Function(item) item.Name.Contains(text)).
            Select(Function(item) item.Name.TrimEnd("\"c).Split("\"c, "/"c).Last()).OrderBy(Function(name) name).ToArray()
    End Function

    Private Shared Function Row(ByVal list As ListView, ByVal name As String) As ListViewItem
        Return list.Items.Cast(Of ListViewItem)().Single(Function(item) item.Name.TrimEnd("\"c).EndsWith(name))
    End Function

    Friend Shared Function Find(Of T As Control)(ByVal parent As Control) As List(Of T)
        Dim found As New List(Of T)
        For Each child As Control In parent.Controls
            If TypeOf child Is T Then found.Add(DirectCast(child, T))
            found.AddRange(Find(Of T)(child))
        Next
        Return found
    End Function

    ''' <summary>A new folder in the (temporary) home folder.</summary>
    Private Shared Function NewFolder() As String
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    Private Shared Sub MakeOld(ByVal ParamArray files As String())
        For Each name As String In files
            File.SetLastWriteTime(name, DateTime.Now.AddDays(-10))
        Next
    End Sub

End Class
