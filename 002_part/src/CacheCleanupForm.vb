Imports System.IO

''' <summary>
''' The disk cleaner: one check group per kind of junk TempCleaner finds on the chosen drive or
''' folder: the temp locations (temp folders, internet cache, cookies, recent files, memory dumps)
''' and the walk of the drive (0-byte files, empty and junk-named folders). The groups run one after
''' another, each with its own options switched on; the list shows each file with its size and Apply
''' deletes the ticked ones, its button giving the count and total size.
''' </summary>
Public Class CacheCleanupForm
    Inherits CheckableListBase(Of FileEntry)

    ' The temp-location options TempCleaner reads by name; a group switches on its own.
    Private Shared ReadOnly TempOptions As String() = {"WbemLogs", "TempInternetFiles", "WindowsTemp", "RootTemp", "LocalTemp", "InternetCookies", "RecentFiles", "DumpFiles"}

    Private _drive As String

    Public Sub New()
        InitializeComponent()
        For Each drive As DriveInfo In DriveInfo.GetDrives()
            If drive.DriveType = DriveType.Fixed Then _driveBox.Items.Add(drive.RootDirectory.FullName)
        Next
        _driveBox.Text = Path.GetPathRoot(Path.GetTempPath())
        _drive = _driveBox.Text
        AddHandler _driveBox.TextChanged, Sub(sender As Object, e As EventArgs) _drive = _driveBox.Text
        BindControls()
        CheckGroup(Of FileEntry).Place(Entries, _groupsPanel)
        AddHandler _list.MouseUp, AddressOf CheckGroup(Of FileEntry).List_MouseUp
    End Sub

    Protected Overrides Function LoadGroups() As List(Of CheckGroup(Of FileEntry))
        Return New List(Of CheckGroup(Of FileEntry)) From {
            New CheckGroup(Of FileEntry)("Temporary files", CreateCleaner(New String() {"WbemLogs", "WindowsTemp", "RootTemp", "LocalTemp"})),
            New CheckGroup(Of FileEntry)("Internet cache", CreateCleaner(New String() {"TempInternetFiles"})),
            New CheckGroup(Of FileEntry)("Cookies", CreateCleaner(New String() {"InternetCookies"})),
            New CheckGroup(Of FileEntry)("Recent files", CreateCleaner(New String() {"RecentFiles"})),
            New CheckGroup(Of FileEntry)("Memory dumps", CreateCleaner(New String() {"DumpFiles"})),
            New CheckGroup(Of FileEntry)("0-byte files", CreateWalker(True, False)),
            New CheckGroup(Of FileEntry)("Empty and invalid folders", CreateWalker(False, True))}
    End Function

    ''' <summary>A cleaner of the temp locations named by options.</summary>
    Private Function CreateCleaner(ByVal options As String()) As Func(Of CleanupTask(Of FileEntry))
        Return Function()
                   SetOptions(options, False, False, False)
                   Return New TempCleaner(_drive.TrimEnd("\"c))
               End Function
    End Function

    ''' <summary>A walk of the drive listing 0-byte files or empty and junk-named folders.</summary>
    Private Function CreateWalker(ByVal zeroByteFiles As Boolean, ByVal folders As Boolean) As Func(Of CleanupTask(Of FileEntry))
        Return Function()
                   SetOptions(New String() {}, zeroByteFiles, folders, True)
                   Return New TempCleaner(_drive.TrimEnd("\"c))
               End Function
    End Function

    ''' <summary>
    ''' Switches on the given options only. The walk stays on the chosen drive: the drives mounted
    ''' inside it (on Linux /proc, /sys, ...) are left out.
    ''' </summary>
    Private Sub SetOptions(ByVal options As String(), ByVal zeroByteFiles As Boolean, ByVal folders As Boolean, ByVal walk As Boolean)
        Scaners.Base.ConfigReader.SetKey("ScanForTempFiles", options.Length > 0)
        For Each name As String In TempOptions
            Scaners.Base.ConfigReader.SetKey(name, Array.IndexOf(options, name) >= 0)
        Next

        AppHost.CleanerOptions.k = Not walk
        AppHost.CleanerOptions.n = zeroByteFiles
        AppHost.CleanerOptions.i = folders
        AppHost.CleanerOptions.m = folders
        AppHost.CleanerOptions.p.Clear()
        For Each drive As DriveInfo In DriveInfo.GetDrives()
            Dim root As String = drive.RootDirectory.FullName
            If root.Length > 1 AndAlso root <> _drive AndAlso root.StartsWith(_drive) Then AppHost.CleanerOptions.p.Add(root)
        Next
    End Sub

    Protected Overrides Function GetTitle() As String
        Return "CacheCleanupForm"
    End Function

    Protected Overrides Function CreateApplyButton() As DevExpress.XtraEditors.SimpleButton
        Return _applyButton
    End Function

    Protected Overrides Function CreateToggleButton() As DevExpress.XtraEditors.SimpleButton
        Return _scanButton
    End Function

    ''' <summary>The groups share the options, so they run one after another on a worker thread.</summary>
    Protected Overrides Function CanRun() As Boolean
        Return False
    End Function

    ''' <summary>The name CacheMaintenance's cache reminder goes by (a hidden string).</summary>
    Protected Overrides Function GetPaths() As String()
        Return New String() {Module1.DecodeString("", 17)}
    End Function

    Protected Overrides Function SetHeaderBackColor(ByVal info As FileEntry) As String
        Return info.GetPath()
    End Function

    Protected Overrides Function SetHeaderTextColor(ByVal info As FileEntry) As ListViewItem
        Dim item As New ListViewItem(New String() {info.GetPath(), FormatNumber(info.GetSize() / 1024, 2), info.GetLabel()})
        item.Name = info.GetPath()
        item.Tag = info
        item.Checked = info.GetEnabled()
        Return item
    End Function

    Protected Overrides Function CreateResultList() As EmbeddedControlListView
        Return _list
    End Function

    Protected Overrides Function GetSettingsControl() As ProgramsLauncherButton
        Return _showAllButton
    End Function

    ''' <summary>"Delete (n Files, x MB)" for the files listed.</summary>
    Protected Overrides ReadOnly Property ButtonCaption() As String
        Get
            Dim found As New List(Of IRegistryItem)
            For Each group As CheckGroup(Of FileEntry) In Entries
                SyncLock group.Items
                    found.AddRange(group.Items)
                End SyncLock
            Next
            If found.Count = 0 Then Return MyBase.ButtonCaption
            Return found(0).BuildDeleteMessage(found.ToArray())
        End Get
    End Property

End Class
