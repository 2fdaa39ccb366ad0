Imports Localizator

''' <summary>The start: language, splash, the ribbon's pages, the main window; on exit its state is saved.</summary>
Public Module Program

    <STAThread()>
    Public Sub Main()
        Application.EnableVisualStyles()
        SG.InitFromFile(Localizator.Localizator.GetLanguageFile())

        Dim context As New StartupContext()
        context.Show()
        Application.DoEvents()

        Dim form As New MainForm(CreatePages(), context)
        WaitDialog.MainForm = form
        Application.Run(form)

        Dim saveable As Interfaces.ISaveable = form
        saveable.Save()
    End Sub

    ''' <summary>The ribbon's pages with their items; the hardware items are added by the main window.</summary>
    Public Function CreatePages() As CategoryPage()
        Return New CategoryPage() {
            New CategoryPage("Tools",
                New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New AboutForm(), New SupportInfoPanel(), New SupportNoticePanel()})),
                         "Tools", SG.Get(1365, "About"), ""),
                New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New DefragForm()})),
                         "Tools", SG.Get(1288, "Defragmenter"), ""),
                New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New CreateVirtualDiskPanel(), New RemoveVirtualDiskPanel()})),
                         "Tools", SG.Get(1836, "Create Virtual Disk"), ""),
                New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New ProcessTreeForm()})),
                         "Tools", SG.Get(2171, "Task Manager"), SG.Get(2436, "Shows you the programs, processes, and services that are currently running on" & vbNewLine & "your computer."))),
            New CategoryPage("Maintenance",
                New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New RegistryCleanupPage()})),
                         "Maintenance", "Registry Cleaner", "Finds and removes broken registry entries"),
                New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New CacheCleanupForm()})),
                         "Maintenance", "Disk Cleaner", "Finds and deletes temporary and junk files")),
            New CategoryPage("System",
                New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New PageListForm()})),
                         "System", SG.Get(1094, "Startup"), ""),
                New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New ServiceListForm()})),
                         "System", "Services", ""),
                New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New SyncForm()})),
                         "System", "Service lists", ""),
                New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New SystemInfoForm()})),
                         "System", SG.Get(1481, "System information"), "")),
            New CategoryPage("System Tools",
                LauncherItem("System Tools", "System Tools", AddressOf SystemToolLauncherIcon.GetSystemToolLaunchers),
                LauncherItem("System Tools", "Security", AddressOf SystemToolLauncherIcon.GetSecurityToolLaunchers),
                LauncherItem("System Tools", "Disk Tools", AddressOf SystemToolLauncherIcon.GetDiskToolLaunchers),
                LauncherItem("System Tools", "Network", AddressOf SystemToolLauncherIcon.GetNetworkToolLaunchers),
                LauncherItem("System Tools", "Accessories", AddressOf SystemToolLauncherIcon.GetAccessoryLaunchers),
                New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {
                             New ControlGridPanel("Registry", TweakControlFactory.CreateLauncherButtons(New Interfaces.IProgramsLauncher() {
                                 New RegistryBackupLauncher(AppInfo.GetDataFile() & IO.Path.DirectorySeparatorChar, "reg"),
                                 New RegistryRestoreLauncher(AppInfo.GetDataFile(), "reg")})),
                             New LauncherPanel()})),
                         "System Tools", "Registry", ""),
                New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {
                             New ControlGridPanel("Desktop Shortcuts", TweakControlFactory.CreateLauncherButtons(New Interfaces.IProgramsLauncher() {
                                 New ToolLauncher(), New SearchShortcutLauncher(), New HelpAndSupportLauncher()})),
                             New ControlGridPanel("Computer", TweakControlFactory.CreateLauncherButtons(New Interfaces.IProgramsLauncher() {
                                 New Desktop.CreateLockComputer(), New Desktop.CreateLogOff(), New Desktop.CreateRestart(),
                                 New Desktop.CreateShutdown(), New Desktop.CreateSystemProperties()}))})),
                         "System Tools", "Shortcuts and Power", ""),
                New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New CleanerPanel()})),
                         "System Tools", "Recent Lists", ""),
                New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {
                             New ControlGridPanel(SG.Get(1844, Def.SAVED_CREDENTIALS), New RegistryCredentialPanel())})),
                         "System Tools", SG.Get(1844, Def.SAVED_CREDENTIALS), ""),
                New Item(New ValueProvider(Function() New ItemStackPanel(
                             CacheItemStore.a().Select(Function(drive) CType(New ControlGridPanel(drive.d(), New VersionInfoPanel(drive)), CollapsiblePanel)).ToArray())),
                         "System Tools", "Drives", ""),
                New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New LinkListPanel(),
                             New ControlGridPanel(SG.Get(1388, "Notice"), DialogButton(SG.Get(1388, "Notice"), Function() New NotifyForm()))})),
                         "System Tools", SG.Get(1751, "System Automation Settings"), "")),
            New CategoryPage("Customize",
                New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New ItemListForm()})),
                         "Customize", "Shell items", ""),
                New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New ProgramListForm()})),
                         "Customize", "File type icons", ""),
                New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New PathListControl()})),
                         "Customize", "Folder locations", "")),
            TweakPages.CreatePage()
        }
    End Function

    ''' <summary>An item whose view is a grid of buttons, one for each launcher the list gives.</summary>
    Private Function LauncherItem(ByVal category As String, ByVal caption As String, ByVal list As Func(Of Interfaces.IProgramsLauncher())) As Item
        Return New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {
                            New ControlGridPanel(caption, TweakControlFactory.CreateLauncherButtons(list()))})),
                        category, caption, "")
    End Function

    ''' <summary>A button that opens the dialog the function makes.</summary>
    Private Function DialogButton(ByVal caption As String, ByVal create As Func(Of Form)) As Control
        Dim button As New DevExpress.XtraEditors.SimpleButton()
        button.Text = caption
        AddHandler button.Click, Sub(sender As Object, e As EventArgs)
                                     Using dialog As Form = create()
                                         dialog.ShowDialog()
                                     End Using
                                 End Sub
        Return button
    End Function

End Module
