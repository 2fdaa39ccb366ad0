' The application's main ribbon window. It turns the supplied category pages into ribbon pages,
' shows the selected item's view in panelControlHost, and keeps status-bar items in step with the
' free-edition and license state. The constructor loads saved progress entries, undo history, and
' window and dock-panel sizes. Once the form is shown, thread-pool work closes the splash screen,
' builds drive-monitoring items from an ItemCatalog, and starts a background refresh loop; every
' ribbon change is marshalled to the UI thread with Invoke. Closing stops that loop through
' m_refreshNeeded and waits briefly for it, and FormClosed writes the data files.
Imports System.Runtime.InteropServices
Imports System.Threading
Imports HDDObserver.Implementation
Imports Microsoft.Win32

Partial Friend NotInheritable Class MainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements Interfaces.ISaveable

#Region "Поля"
    ''' <summary>
    ''' Keys shared by LoadDockPanelSize and SaveFormSize. If a key changes on one side only, the
    ''' stored dock-panel size will not be read back on the next start.
    ''' </summary>
    Private Const c_mainDockPanelState As String = "MainDockPanelState"
    Private Const c_mainDockPanelWidth As String = "MainDockPanelWidth"
    Private Const c_mainDockPanelHeight As String = "MainDockPanelHeight"

    ''' <summary>
    ''' Set in OnShown from a stored flag. OnFormClosing shows the trial reminder only when this is
    ''' True. It is Shared, so the process has one value.
    ''' </summary>
    Private Shared s_visibleSplashScreen As Boolean

    ''' <summary>
    ''' InitializeRibbon adds only the pages that have buttons, but OnNavigateRequested searches
    ''' every page here, and InitializeRibbon reads element 0 without checking.
    ''' </summary>
    Private ReadOnly m_tabs As CategoryPage()
    ''' <summary>
    ''' Closed from a thread-pool thread by CloseSplash once the form has been shown.
    ''' </summary>
    Private ReadOnly m_splashScreenForm As StartupContext
    ''' <summary>
    ''' The item whose view currently fills panelControlHost. UpdateButtonStates compares each
    ''' button's Tag with it by reference, and ActivateItem returns early when asked for this same
    ''' item.
    ''' </summary>
    Private m_selectedItem As Item
    ''' <summary>
    ''' Created by PopulateRibbon on a thread-pool thread. The AddSmart* builders and the view
    ''' factories read it, and RefreshLoop refreshes it repeatedly on its own thread.
    ''' </summary>
    Private m_viewTools As ItemCatalog
    ''' <summary>
    ''' Stays Nothing until PopulateRibbon starts RefreshLoop. OnFormClosing waits on it only when
    ''' it is set.
    ''' </summary>
    Private m_initializeViewTools As Thread
#End Region

#Region "Интерфейс"
    ''' <summary>
    ''' Written False by OnFormClosing on the UI thread and polled by RefreshLoop. The loop ends
    ''' after its current Refresh call.
    ''' </summary>
    Private m_refreshNeeded As Boolean = True
    ''' <summary>
    ''' Flipped on each status-timer tick to alternate the status glyph.
    ''' </summary>
    Private m_blinkState As Boolean = True

    ''' <summary>
    ''' Declaration of the shell32 SHChangeNotify export. OnFormClosing calls it once.
    ''' </summary>
    <DllImport("shell32.dll", EntryPoint:="SHChangeNotify", CharSet:=CharSet.Auto)> _
    Public Shared Sub SHChangeNotify(ByVal eventId As UInteger, ByVal flags As UInteger, ByVal item1 As IntPtr, ByVal item2 As IntPtr)
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first because InitializeRibbon uses the designer controls, and
    ''' m_tabs must be assigned before InitializeRibbon walks it.
    ''' </summary>
    Public Sub New(ByVal pages As CategoryPage(), ByVal context As StartupContext)
        InitializeComponent()

        m_splashScreenForm = context

        m_tabs = pages
        InitializeRibbon()
        m_ribbon.ApplicationIcon = New Bitmap(ImageLoader.GetImage("Main"))

        Me.HelpButton = False
        Me.m_helpInfoMenuItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

        Me.m_progressDockingController.LookAndFeel.SkinName = "VS2010"

        AddHandler Me.m_quitMenuItem.ItemClick, AddressOf OnQuitClick

        ' With a 1000 ms interval, OnStatusTimerTick swaps the glyph every second, so one full
        ' blink cycle takes 2 seconds.
        Me.m_checkHddTimer.Interval = 1000
        AddHandler Me.m_checkHddTimer.Tick, AddressOf OnStatusTimerTick
        Me.m_checkHddTimer.Enabled = True

        ' UpdateTranslation also sets Text, but the next line replaces it.
        UpdateTranslation()
        Me.Text = "EnhanceMySe7en"
    End Sub

    ''' <summary>
    ''' Writes only the progress entries, to the same file that OnFormClosed writes.
    ''' </summary>
    Public Sub Save() Implements Interfaces.ISaveable.Save
        m_progressTabControl.SaveEntries(AppInfo.GetProgressFile())
    End Sub

    ''' <summary>
    ''' Assigns the menu, separator, dock-panel and window captions from Localizator.SG.Tr. The
    ''' dock-panel caption uses 1047, the same id OnTasksChanged uses for zero tasks, so the initial
    ''' title matches the empty state.
    ''' </summary>
    Private Sub UpdateTranslation()
        Me.m_eventLogMenuItem.Caption = Localizator.SG.Tr("Tools", 1068)
        Me.m_logFileMenuItem.Caption = Localizator.SG.Tr("Tools", 1069)
        Me.m_appDataMenuItem.Caption = Localizator.SG.Tr("Tools", 1070)
        Me.m_programFilesMenuItem.Caption = Localizator.SG.Tr("Tools", 1071)
        Me.m_regEditMenuItem.Caption = Localizator.SG.Tr("Tools", 1072)
        Me.m_openBasketMenuItem.Caption = Localizator.SG.Tr("Tools", 1073)
        Me.m_clearBasketMenuItem.Caption = Localizator.SG.Tr("Tools", 1074)
        Me.m_myComputerMenuItem.Caption = Localizator.SG.Tr("Tools", 1075)
        Me.m_helpInfoMenuItem.Caption = Localizator.SG.Tr("Tools", 1076)
        Me.m_quitMenuItem.Caption = Localizator.SG.Tr("Tools", 1077)
        Me.m_quitMenuItem.Description = Localizator.SG.Tr("Tools", 1078)

        ' UpdateLicenseItems in the free edition and every timer tick overwrite this caption
        ' later.
        Me.m_hddSeparator.Caption = Localizator.SG.Tr("Tools", 1079)

        Me.m_progressDockPanel.Text = Localizator.SG.Tr("Tools", 1047)
        Me.Text = Localizator.SG.Tr("Tools", 1080)
    End Sub

    ''' <summary>
    ''' Runs inside the constructor after InitializeComponent. The ItemsChanged handler is attached
    ''' before LoadEntries so that the dock title can follow any change made while loading. The
    ''' ribbon is then rebuilt from m_tabs, and persisted sizes and the license UI are applied
    ''' before the form is first shown.
    ''' </summary>
    Private Sub InitializeRibbon()
        Me.m_dockingController.LookAndFeel.SkinName = ""
        AddHandler m_progressTabControl.ItemsChanged, AddressOf OnTasksChanged
        m_progressTabControl.LoadEntries(AppInfo.GetProgressFile())
        ConfigStore.Attach(m_progressTabControl)
        m_progressDockPanel.HideImmediately()
        Me.Text = String.Format("", "", "", "")
        UndoHistory.Load(AppInfo.GetDataFile())
        License.AddActivationChangedHandler(AddressOf OnLicenseChanged)
        ' Only pages with at least one button are added. Each button is also registered in
        ' m_ribbon.Items so that UpdateButtonStates can find it.
        m_ribbon.Pages.Clear()

        For Each page As CategoryPage In m_tabs
            If page.Buttons.Count <> 0 Then
                m_ribbon.Pages.Add(page)
                page.AddItemSelectedHandler(AddressOf OnItemSelected)
                For i As Integer = 0 To page.Buttons.Count - 1
                    m_ribbon.Items.Add(page.Buttons(i))
                Next
            End If
        Next

        ' Preselects the first item of the first supplied page when it has one. An empty m_tabs
        ' array throws here.
        If m_tabs(0).GetItems().Count > 0 Then
            m_tabs(0).SelectItem(m_tabs(0).GetItems()(0))
        End If

        Me.panelControlHost.BackColor = AppInfo.PanelBackColor
        AddHandler Me.Shown, AddressOf OnShown
        AddHandler Me.FormClosed, AddressOf OnFormClosed
        LoadFormSize()
        UpdateLicenseItems()
        m_ribbonStatusBar.AutoSize = False
        m_ribbonStatusBar.Height = 50
        ' The worker is stopped in OnFormClosing by setting CacheMaintenance.Running to False. Its
        ' Refreshed event is routed to OnNavigateRequested below.
        CacheMaintenance.StartBackgroundWorker()
        LoadDockPanelSize()
        AddHandler CacheMaintenance.Refreshed, AddressOf OnNavigateRequested
    End Sub

#Region "Лента"
    ''' <summary>
    ''' Runs on a thread-pool thread through InitializeViewTools. The catalog is initialized and
    ''' refreshed once off the UI thread, before any builder reads AttributeMonitors, Drives or
    ''' Entries. Each builder then runs synchronously on the UI thread through Invoke, with 50 ms
    ''' pauses between them. The refresh thread starts only after all five builders have returned.
    ''' </summary>
    Private Sub PopulateRibbon()
        m_viewTools = New ItemCatalog()
        m_viewTools.Initialize()
        m_viewTools.Refresh()
        Me.Invoke(New MethodInvoker(AddressOf AddSmartValues))
        Thread.Sleep(50)
        Me.Invoke(New MethodInvoker(AddressOf AddSmartHistory))
        Thread.Sleep(50)
        Me.Invoke(New MethodInvoker(AddressOf AddSmartHddInfo))
        Thread.Sleep(50)
        Me.Invoke(New MethodInvoker(AddressOf AddSmartPerformed))
        Thread.Sleep(50)
        Me.Invoke(New MethodInvoker(AddressOf AddSmartHddPerformed))

        ' As a background thread it does not keep the process alive if the join in OnFormClosing
        ' times out.
        m_initializeViewTools = New Thread(AddressOf RefreshLoop)
        m_initializeViewTools.IsBackground = True
        m_initializeViewTools.Start()
    End Sub

    ''' <summary>
    ''' Limits refreshing to roughly one pass per 500 ms. For example, a 120 ms refresh is followed
    ''' by a 380 ms sleep, while a 700 ms refresh gets only a 100 ms sleep. If the flag is cleared
    ''' during Refresh, the early Return skips Shutdown; Shutdown runs only when the flag is found
    ''' False at the top of the loop.
    ''' </summary>
    Private Sub RefreshLoop()
        While m_refreshNeeded
            Dim start As DateTime = DateTime.Now
            m_viewTools.Refresh()
            If Not m_refreshNeeded Then
                Return
            End If

            Dim elapsed As TimeSpan = DateTime.Now - start
            If elapsed.TotalMilliseconds < 500.0 Then
                ' The elapsed time is truncated: 499.7 ms becomes 499, giving a 1 ms sleep.
                Thread.Sleep(500 - CInt(Math.Truncate(elapsed.TotalMilliseconds)))
            Else
                Thread.Sleep(100)
            End If
        End While

        m_viewTools.Shutdown()
    End Sub

    ''' <summary>
    ''' Called after HardwareInfo.Load. The SmartReader is created and initialized on the worker
    ''' thread, and the items are then added on the UI thread. Each drive gets one item whose
    ''' caption uses driveIndex + 1, so the first drive is shown as 1. An exception is logged as a
    ''' warning, and items added before it stay in the ribbon.
    ''' </summary>
    Private Sub AddSmartDriveTabs()
        Dim reader As SmartReader = New SmartReader()
        reader.Init()

        Me.Invoke(New MethodInvoker(
            Sub()
                Try
                    For i As Integer = 0 To reader.HddCount - 1
                        ' Copying the loop counter gives each lambda its own drive index.
                        ' Capturing i directly would share one variable across all iterations.
                        Dim driveIndex As Integer = i
                        Dim smartCommandsGroup As Item = New Item(New ValueProvider(
                            Function() New ItemStackPanel(True, New CollapsiblePanel() {New SmartDetailPanel(reader, driveIndex)})
                        ), "Tools", String.Format(Localizator.SG.Tr("Tools", 1045), driveIndex + 1), Localizator.SG.Tr("Tools", 1046))
                        ' New items always go to the ribbon's first page. The new button is the
                        ' last one in page.Buttons, and it is also added to m_ribbon.Items for
                        ' UpdateButtonStates.
                        Dim page As CategoryPage = DirectCast(m_ribbon.Pages(0), CategoryPage)
                        page.AddItem(smartCommandsGroup)
                        m_ribbon.Items.Add(page.Buttons(page.Buttons.Count - 1))
                    Next
                Catch ex As Exception
                    ErrorLogger.LogWarning(ex)
                End Try
            End Sub
            ))
    End Sub

    ''' <summary>
    ''' Zero and one tasks each have a fixed caption. Any other count is formatted into id 1049; for
    ''' example, 3 tasks gives that text with 3.
    ''' </summary>
    Private Sub OnTasksChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim count As Integer = m_progressTabControl.ItemCount
        Select Case count
            Case 0
                m_progressDockPanel.Text = Localizator.SG.Tr("Tools", 1047)
            Case 1
                m_progressDockPanel.Text = Localizator.SG.Tr("Tools", 1048)
            Case Else
                m_progressDockPanel.Text = String.Format(Localizator.SG.Tr("Tools", 1049), count)
        End Select
    End Sub

    ''' <summary>
    ''' Handles CacheMaintenance.Refreshed, with the sender expected to be a Type; DirectCast throws
    ''' otherwise. The first item on any page whose view type is exactly that Type is activated. If
    ''' its first view item is IRunable and the view is enabled, a run is started, and then that
    ''' page is selected. When activation is refused, the method stops without switching pages.
    ''' </summary>
    Private Sub OnNavigateRequested(ByVal sender As Object, ByVal e As EventArgs)
        Dim targetType As Type = DirectCast(sender, Type)

        For Each page As CategoryPage In m_tabs
            For Each pageItem As Item In page.GetItems()
                If pageItem.GetViewType() Is targetType Then
                    If Not ActivateItem(pageItem) Then
                        Return
                    End If

                    Application.DoEvents()
                    ' Items(0) requires the view to hold at least one item.
                    Dim runable As Interfaces.IRunable = TryCast(pageItem.GetView().Items(0), Interfaces.IRunable)
                    If runable IsNot Nothing AndAlso pageItem.GetView().Enabled Then
                        runable.StartRun()
                    End If

                    m_ribbon.SelectedPage = page
                    Return
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Falls back to 930 x 170 when nothing is stored. On an exception the panel keeps its designer
    ''' size and a warning is logged.
    ''' </summary>
    Private Sub LoadDockPanelSize()
        Try
            Dim width As Integer = ComRegistration.GetValue(Of Integer)(c_mainDockPanelWidth, 930)
            Dim height As Integer = ComRegistration.GetValue(Of Integer)(c_mainDockPanelHeight, 170)
            m_progressDockPanel.Size = New Size(width, height)
        Catch ex As Exception
            ErrorLogger.LogWarning(ex)
        End Try
    End Sub

    Private Sub OnLicenseChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateLicenseItems()
    End Sub

    ''' <summary>
    ''' There are three states. The free edition shows both items with free-edition captions, an
    ''' activated license hides them, and an unactivated trial shows them with their current
    ''' captions.
    ''' </summary>
    Private Sub UpdateLicenseItems()
        If AppInfo.IsFreeEdition Then
            m_quitMenuItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            m_hddSeparator.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            m_hddSeparator.Caption = Localizator.SG.Tr("Tools", 1050)
            m_quitMenuItem.Caption = Localizator.SG.Tr("Tools", 1051)
        ElseIf License.IsActivated() Then
            m_quitMenuItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            m_hddSeparator.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Else
            m_quitMenuItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            m_hddSeparator.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        End If
    End Sub

    ''' <summary>
    ''' The splash close is queued before the license check so that it runs even if CheckLicense
    ''' exits the app. When CheckLicense returns True the application is closing, so the first-run
    ''' notice, background initialization and DPI prompt are all skipped.
    ''' </summary>
    Private Sub OnShown(ByVal sender As Object, ByVal e As EventArgs)
        If Not m_progressTabControl.IsHandleCreated Then
            m_progressTabControl.EnsureHandle()
        End If

        ThreadPool.QueueUserWorkItem(AddressOf CloseSplash)

        If Not AppInfo.IsFreeEdition AndAlso CheckLicense() Then
            Return
        End If

        ' On the first run the flag reads False, so the notice and welcome page are shown and the
        ' flag is stored as True. That also leaves s_visibleSplashScreen False for this session.
        s_visibleSplashScreen = ComRegistration.GetValue(Of Boolean)("", False)
        If Not s_visibleSplashScreen Then
            Notifier.c(Localizator.SG.Tr("Tools", 1052))
            ShowWelcomePage()
            ComRegistration.SetValue(Of Boolean)("", True)
        End If

        ThreadPool.QueueUserWorkItem(AddressOf InitializeViewTools)

        Using graphics As Graphics = Me.CreateGraphics()
            Dim dpi As Single = graphics.DpiX
            ' 96 is the standard DPI, so for example 120 DPI passes the test. The flag is set
            ' whatever the answer, so the question is not repeated once it is stored.
            If dpi > 96.0F AndAlso Not ComRegistration.GetValue(Of Boolean)("", False) Then
                If Notifier.AskQuestion(String.Format(Localizator.SG.Tr("Tools", 2580), "")) = DialogResult.Yes Then
                    Dim startInfo As ProcessStartInfo = New ProcessStartInfo("", "")
                    startInfo.UseShellExecute = True
                    Process.Start(startInfo)
                End If
                ComRegistration.SetValue(Of Boolean)("", True)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Shared method. It runs OpenWebPageAfterEvents under a wait dialog and logs any error instead
    ''' of throwing.
    ''' </summary>
    Private Shared Sub ShowWelcomePage()
        Try
            Dim message As String = Localizator.SG.Tr("Tools", 1053)
            WaitDialog.ShowWaitDialog(Nothing, message, AddressOf OpenWebPageAfterEvents)
        Catch ex As Exception
            ErrorLogger.LogError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' True means the application is closing and the caller must stop. An activated license, or one
    ''' or more days left, returns False at once. Otherwise the user is asked: No exits, Yes opens
    ''' ChangePasswordDialog, and only an OK result lets the app continue.
    ''' </summary>
    Private Function CheckLicense() As Boolean
        If License.IsActivated() Then
            Return False
        End If

        If License.DaysLeft() > 0 Then
            Return False
        End If

        Me.Activate()
        Application.DoEvents()

        If Notifier.AskQuestion(Localizator.SG.Tr("Tools", 1056)) <> DialogResult.Yes Then
            Me.Close()
            Application.Exit()
            Return True
        End If

        If ChangePasswordDialog.Show() = DialogResult.OK Then
            Return False
        End If

        Me.Close()
        Application.Exit()
        Return True
    End Function

    ''' <summary>
    ''' Closes the static Registry root keys, then writes progress entries, unselected items and
    ''' undo history, in that order.
    ''' </summary>
    Private Sub OnFormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        Registry.ClassesRoot.Close()
        Registry.CurrentUser.Close()
        Registry.LocalMachine.Close()
        Registry.Users.Close()
        Registry.CurrentConfig.Close()
        m_progressTabControl.SaveEntries(AppInfo.GetProgressFile())
        Scaners.Base.UnselectedItems.GetInstance(AppInfo.GetDataFile()).Save()
        UndoHistory.Save(AppInfo.GetDataFile())
    End Sub

    ''' <summary>
    ''' Views that are already arranged, or that ActivateItem will refuse (restricted in the free
    ''' edition), are activated directly. All others are activated under a wait dialog, because
    ''' their first activation runs ArrangeItems.
    ''' </summary>
    Private Sub OnItemSelected(ByVal sender As Object, ByVal e As ItemSelectedEventArgs)
        Try
            If e.Item.GetView().IsArranged OrElse (e.Item.GetView().IsRestricted() AndAlso AppInfo.IsFreeEdition) Then
                ActivateItem(e.Item)
            Else
                WaitDialog.ShowWaitDialog(Me, Localizator.SG.Tr("Tools", 1057), Sub() ActivateItem(e.Item))
            End If
        Catch ex As Exception
            ErrorLogger.LogError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when the free edition blocks the view or when an exception is logged. Returns
    ''' True when the item is already selected or has been swapped in. The selection is recorded
    ''' before UpdateButtonStates so that the new button shows as pressed.
    ''' </summary>
    Private Function ActivateItem(ByVal item As Item) As Boolean
        Try
            If item.GetView().IsRestricted() AndAlso AppInfo.IsFreeEdition Then
                Dim lockedForm As FeatureLockedForm = New FeatureLockedForm(item.GetCaption())
                lockedForm.ShowDialog()
                ' m_selectedItem has not changed, so this presses the previous item's button again
                ' rather than the one just clicked.
                UpdateButtonStates()
                Return False
            End If

            If m_selectedItem Is item Then
                Return True
            End If

            m_selectedItem = item
            ' Caption and description are joined with no separator.
            item.GetView().Title = item.GetCaption() & item.GetDescription()
            item.GetView()._note = item.GetDescription()
            UpdateButtonStates()
            Application.DoEvents()
            ' Controls.Clear detaches the previous view without disposing it, so it can be added
            ' again later.
            Me.panelControlHost.Controls.Clear()
            item.GetView().Size = Me.panelControlHost.Size
            item.GetView().Location = New Point(0, 0)
            item.GetView().Dock = DockStyle.Fill
            Me.panelControlHost.Controls.Add(item.GetView())
            Application.DoEvents()
            item.GetView().ArrangeItems()
            item.GetView().RefreshAllControls()
        Catch ex As Exception
            ErrorLogger.LogError(ex)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Sets Down only on the button whose Tag is the very object in m_selectedItem. Ribbon items
    ''' that are not BarButtonItem are skipped.
    ''' </summary>
    Private Sub UpdateButtonStates()
        For i As Integer = 0 To m_ribbon.Items.Count - 1
            Dim button As DevExpress.XtraBars.BarButtonItem = TryCast(m_ribbon.Items(i), DevExpress.XtraBars.BarButtonItem)
            If button IsNot Nothing Then
                button.Down = button.Tag Is m_selectedItem
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stops cache maintenance, then shows the trial reminder if it applies. When restorable
    ''' registry changes exist, Cancel aborts the close, No reverts and clears them, and Yes keeps
    ''' them. Finally it stops the refresh loop, saves sizes and sends a shell notification.
    ''' </summary>
    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        CacheMaintenance.Running = False
        ' True when OnShown read the flag as False, or returned before reading it.
        Dim skipReminder As Boolean = Not s_visibleSplashScreen

        If Not skipReminder AndAlso Not License.IsActivated() AndAlso Not AppInfo.IsFreeEdition Then
            Dim closeForm As TrialReminderForm = New TrialReminderForm(String.Format(Localizator.SG.Tr("Tools", 1058), License.DaysLeft()))
            closeForm.ShowDialog()
        End If

        If RestorableRegistry.Exist() Then
            Dim windowCloseResult As DialogResult = Notifier.Ask(Localizator.SG.Tr("Tools", 1059), MessageBoxButtons.YesNoCancel)

            If windowCloseResult = DialogResult.Cancel Then
                e.Cancel = True
                Return
            End If

            If windowCloseResult = DialogResult.No Then
                RestorableRegistry.Revert()
                RestorableRegistry.Clear()
            End If
        End If

        ' Cleared before the join so that RefreshLoop can leave its loop. JoinRefreshThread waits
        ' at most 2000 ms.
        m_refreshNeeded = False
        If m_initializeViewTools IsNot Nothing Then
            WaitDialog.ShowWaitDialog(Nothing, Localizator.SG.Tr("Tools", 1060), AddressOf JoinRefreshThread)
        End If

        SaveFormSize()
        ' Sends a fixed event id, with zero flags and no items, to the shell.
        SHChangeNotify(134217728UI, 0UI, IntPtr.Zero, IntPtr.Zero)
    End Sub

    ''' <summary>
    ''' Bounds are stored only in the Normal state, so a maximized close keeps the last normal
    ''' bounds. The Minimized state is never stored, so the previous non-minimized state is restored
    ''' next time. Dock-panel state and size are always stored, then flushed by
    ''' ComRegistration.Save.
    ''' </summary>
    Private Sub SaveFormSize()
        If Me.WindowState = FormWindowState.Normal Then
            ComRegistration.SetValue(Of Integer)("", Me.Location.X)
            ComRegistration.SetValue(Of Integer)("", Me.Location.Y)
            ComRegistration.SetValue(Of Integer)("", Me.Width)
            ComRegistration.SetValue(Of Integer)("", Me.Height)
        End If

        If Me.WindowState <> FormWindowState.Minimized Then
            ComRegistration.SetValue(Of FormWindowState)("", Me.WindowState)
        End If

        ComRegistration.SetValue(Of DevExpress.XtraBars.Docking.DockVisibility)(c_mainDockPanelState, m_progressDockPanel.Visibility)
        ComRegistration.SetValue(Of Integer)(c_mainDockPanelWidth, m_progressDockPanel.Size.Width)
        ComRegistration.SetValue(Of Integer)(c_mainDockPanelHeight, m_progressDockPanel.Size.Height)
        ComRegistration.Save()
    End Sub

    ''' <summary>
    ''' The window state is read first, and stored bounds are applied only when it is Normal; the
    ''' defaults are 938 x 663 at (50, 50). On failure a warning is logged and the designer values
    ''' remain.
    ''' </summary>
    Private Sub LoadFormSize()
        Try
            Me.WindowState = ComRegistration.GetValue(Of FormWindowState)("", FormWindowState.Normal)

            If Me.WindowState = FormWindowState.Normal Then
                Me.Width = ComRegistration.GetValue(Of Integer)("", 938)
                Me.Height = ComRegistration.GetValue(Of Integer)("", 663)
                Me.Location = New Point(ComRegistration.GetValue(Of Integer)("", 50), ComRegistration.GetValue(Of Integer)("", 50))
            End If
        Catch ex As Exception
            ErrorLogger.LogWarning(ex)
        End Try
    End Sub

    Private Sub OnHddInformationClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim informationForm As SystemInformationForm = New SystemInformationForm()
        informationForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' After the user confirms, OpenWebPage runs under a wait dialog, and then a message is shown.
    ''' </summary>
    Private Sub OnClearBasketClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If Notifier.AskQuestion(Localizator.SG.Tr("Tools", 1061)) = DialogResult.Yes Then
            Dim message As String = ""
            WaitDialog.ShowWaitDialog(Nothing, message, AddressOf OpenWebPage)
            Notifier.c(Localizator.SG.Tr("Tools", 1062))
        End If
    End Sub

    ''' <summary>
    ''' Only Revert is called here, not Clear.
    ''' </summary>
    Private Sub OnOpenBasketClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If Notifier.AskQuestion(Localizator.SG.Tr("Tools", 1063)) = DialogResult.Yes Then
            RestorableRegistry.Revert()
        End If
    End Sub

    Private Sub OnLogFileClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Me.Close()
    End Sub

    Private Sub OnOpenAppDataClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' These three handlers each make one SessionManager request and then close the form.
        SessionManager.Request(SessionAction.Restart)
        Me.Close()
    End Sub

    Private Sub OnOpenProgramFilesClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        SessionManager.Request(SessionAction.ShutDown)
        Me.Close()
    End Sub

    Private Sub OnRegEditClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        SessionManager.Request(SessionAction.LogOff)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The free edition opens the product page. Otherwise ChangePasswordDialog is shown and its
    ''' result is ignored.
    ''' </summary>
    Private Shared Sub ShowUpgradeOptions()
        If AppInfo.IsFreeEdition Then
            OpenProductPage()
            Return
        End If

        ChangePasswordDialog.Show()
    End Sub

    ''' <summary>
    ''' There are two launch attempts. If both throw, the user sees a formatted message instead of
    ''' an exception.
    ''' </summary>
    Private Shared Sub OpenProductPage()
        Try
            Process.Start("Tools")
        Catch
            Try
                Process.Start("Tools")
            Catch
                Notifier.c(String.Format(Localizator.SG.Tr("Tools", 1064), "Tools"))
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Once a paid edition is activated, the glyph and caption are cleared and the timer is
    ''' switched off; no code here enables it again. Otherwise the glyph alternates and the caption
    ''' shows either the free text or the days left, for example 12 formatted into id 1066.
    ''' </summary>
    Private Sub OnStatusTimerTick(ByVal sender As Object, ByVal e As EventArgs)
        If Not AppInfo.IsFreeEdition AndAlso License.IsActivated() Then
            Me.m_hddSeparator.Glyph = Nothing
            Me.m_hddSeparator.Caption = Nothing
            Me.m_checkHddTimer.Enabled = False
            Return
        End If

        Dim image As Image
        If m_blinkState Then
            image = ImageLoader.GetImage("")
        Else
            image = ImageLoader.GetImage("")
        End If
        Me.m_hddSeparator.Glyph = image

        Dim caption As String
        If AppInfo.IsFreeEdition Then
            caption = Localizator.SG.Tr("Tools", 1065)
        Else
            caption = String.Format(Localizator.SG.Tr("Tools", 1066), License.DaysLeft())
        End If
        Me.m_hddSeparator.Caption = caption
        m_blinkState = Not m_blinkState
    End Sub

    Public Sub HandleStatusClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ShowUpgradeOptions()
    End Sub

    Private Sub OnMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
    End Sub

    ''' <summary>
    ''' Builds a path from the executable's directory with String.Format and starts it; failures are
    ''' logged. OnHelpInfoClick below does the same.
    ''' </summary>
    Private Sub OnHelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            Dim currentExePath As String = IO.Path.GetDirectoryName(Application.ExecutablePath)
            Dim openedDirPath As String = String.Format("Tools", currentExePath)
            Process.Start(openedDirPath)
        Catch ex As Exception
            ErrorLogger.LogError(ex)
        End Try
    End Sub

    Private Sub OnHelpInfoClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            Dim currentExePath As String = IO.Path.GetDirectoryName(Application.ExecutablePath)
            Dim openedDirPath As String = String.Format("Tools", currentExePath)
            Process.Start(openedDirPath)
        Catch ex As Exception
            ErrorLogger.LogError(ex)
        End Try
    End Sub

    Private Shared Sub OnQuitClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ShowUpgradeOptions()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread through Invoke. Each attribute monitor gets one item. A 1-based number
    ''' is added to the caption only when there are two or more monitors.
    ''' </summary>
    Private Sub AddSmartValues()
        Try
            For i As Integer = 0 To m_viewTools.AttributeMonitors.Length - 1
                ' A per-iteration copy, so each view factory captures its own monitor index.
                Dim itemIndex As Integer = i
                Dim observerTab As Item = New Item(New ValueProvider(
                        Function() New ItemStackPanel(New CollapsiblePanel() {New AttributesViewer(m_viewTools, itemIndex)})
                ), "Tools", _
                        String.Format(Localizator.SG.Tr("Tools", 1036), If(m_viewTools.AttributeMonitors.Length > 1, "Tools" & (itemIndex + 1), "")), _
                        Localizator.SG.Tr("Tools", 1037))
                Dim page As CategoryPage = DirectCast(m_ribbon.Pages(0), CategoryPage)
                page.AddItem(observerTab)
                m_ribbon.Items.Add(page.Buttons(page.Buttons.Count - 1))
            Next
        Catch ex As Exception
            ErrorLogger.LogWarning(ex)
        End Try
    End Sub

    Private Sub AddSmartHistory()
        Try
            Dim smartCommandsGroup As Item = New Item(New ValueProvider(AddressOf CreateHistoryValue), "Tools", _
                    Localizator.SG.Tr("Tools", 1038), _
                    Localizator.SG.Tr("Tools", 1039))
            Dim page As CategoryPage = DirectCast(m_ribbon.Pages(0), CategoryPage)
            page.AddItem(smartCommandsGroup)
            m_ribbon.Items.Add(page.Buttons(page.Buttons.Count - 1))
        Catch ex As Exception
            ErrorLogger.LogWarning(ex)
        End Try
    End Sub

    Private Sub AddSmartHddInfo()
        Try
            If m_viewTools.Drives.Length > 0 Then
                ' A VB upper bound of Length - 1 gives Length elements; for example, 3 drives
                ' means indices 0 to 2. The panels are built once here and shared by every view
                ' the factory creates.
                Dim drives(m_viewTools.Drives.Length - 1) As RecordDetailPanel
                For i As Integer = 0 To m_viewTools.Drives.Length - 1
                    drives(i) = New RecordDetailPanel(m_viewTools, i)
                Next

                Dim smartCommandsGroup As Item = New Item(New ValueProvider(
                        Function() New ItemStackPanel(drives)
                ), "Tools", "Tools", _
                        Localizator.SG.Tr("Tools", 1040))
                Dim page As CategoryPage = DirectCast(m_ribbon.Pages(0), CategoryPage)
                page.AddItem(smartCommandsGroup)
                m_ribbon.Items.Add(page.Buttons(page.Buttons.Count - 1))
            End If
        Catch ex As Exception
            ErrorLogger.LogWarning(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each entry gets one item, and its EntryDetailForm is created now and captured by the
    ''' factory. Numbering depends on the AttributeMonitors count, not on Entries: two entries with
    ''' one monitor get no numbers.
    ''' </summary>
    Private Sub AddSmartPerformed()
        Try
            If m_viewTools.Entries.Length > 0 Then
                For i As Integer = 0 To m_viewTools.Entries.Length - 1
                    ' Declared inside the loop body, so each lambda captures its own instance.
                    Dim entry As EntryDetailForm = New EntryDetailForm(m_viewTools, i)
                    Dim smartCommandsGroup As Item = New Item(New ValueProvider(
                            Function() New ItemStackPanel(New CollapsiblePanel() {entry})
                    ), "Tools", _
                            String.Format(Localizator.SG.Tr("Tools", 1041), If(m_viewTools.AttributeMonitors.Length <= 1, "", "Tools" & (i + 1))), _
                            Localizator.SG.Tr("Tools", 1042))
                    Dim page As CategoryPage = DirectCast(m_ribbon.Pages(0), CategoryPage)
                    page.AddItem(smartCommandsGroup)
                    m_ribbon.Items.Add(page.Buttons(page.Buttons.Count - 1))
                Next
            End If
        Catch ex As Exception
            ErrorLogger.LogWarning(ex)
        End Try
    End Sub

    Private Sub AddSmartHddPerformed()
        Try
            Dim smartCommandsGroup As Item = New Item(New ValueProvider(AddressOf CreatePerformanceValue), "Tools", _
                    Localizator.SG.Tr("Tools", 1043), _
                    Localizator.SG.Tr("Tools", 1044))
            Dim page As CategoryPage = DirectCast(m_ribbon.Pages(0), CategoryPage)
            page.AddItem(smartCommandsGroup)
            m_ribbon.Items.Add(page.Buttons(page.Buttons.Count - 1))
        Catch ex As Exception
            ErrorLogger.LogWarning(ex)
        End Try
    End Sub

    ''' <summary>
    ''' viewers(0) declares a one-element array holding the history viewer.
    ''' </summary>
    Private Function CreateHistoryValue() As ItemStackPanel
        Dim viewers(0) As CollapsiblePanel
        viewers(0) = New HistoryViewer(m_viewTools)
        Return New ItemStackPanel(viewers)
    End Function

    Private Function CreatePerformanceValue() As ItemStackPanel
        Return New DataSourcePanel(m_viewTools, False)
    End Function
#End Region

    ''' <summary>
    ''' Runs on a thread-pool thread and waits 100 ms before closing the splash screen.
    ''' </summary>
    Private Sub CloseSplash(ByVal state As Object)
        Thread.Sleep(100)
        m_splashScreenForm.CloseHide()
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread. The two Try blocks are independent, so a failure in
    ''' PopulateRibbon is logged and drive tabs are still attempted.
    ''' </summary>
    Private Sub InitializeViewTools(ByVal state As Object)
        Try
            PopulateRibbon()
        Catch ex As Exception
            ErrorLogger.LogError(ex)
        End Try

        Try
            HardwareInfo.Load()
            AddSmartDriveTabs()
        Catch ex As Exception
            ErrorLogger.LogError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Processes pending messages, then opens a link formatted from the product id and version.
    ''' </summary>
    Private Shared Sub OpenWebPageAfterEvents()
        Application.DoEvents()
        Dim link As WebLink = New WebLink(String.Format("Tools", "Tools", AppInfo.ProductId, AppInfo.ProductVersion))
        link.Open()
    End Sub

    ''' <summary>
    ''' Waits at most 2000 ms. If RefreshLoop is still running after that, closing continues anyway.
    ''' </summary>
    Private Sub JoinRefreshThread()
        m_initializeViewTools.Join(2000)
    End Sub

    ''' <summary>
    ''' Opens the same link as OpenWebPageAfterEvents, without calling DoEvents first.
    ''' </summary>
    Private Shared Sub OpenWebPage()
        Dim link As WebLink = New WebLink(String.Format("Tools", "Tools", AppInfo.ProductId, AppInfo.ProductVersion))
        link.Open()
    End Sub
#End Region
End Class
