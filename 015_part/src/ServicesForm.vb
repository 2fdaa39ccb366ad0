' Shows system services in a list view and lets the user reload the list, open a row's path,
' change a service's running state or startup type, delete it, and run FormatItem checks on one
' row or on every row. The constructor sets the skin, the toolbar options and the captions.
' InitializeServices, the IToggleable.Apply entry point, must run afterwards: it creates the
' Populator and the context menu and does the first load. Handlers act on SelectedItems(0) and use
' fixed sub-item indexes: 1 receives status text, 2 startup-type text, 3 the path, 4 is compared
' to a translated text, and 5 fills DescriptionLabel. Service operations call AppConstants.a with
' AppConstants.vy as the first argument, and the Predefined and Custom buttons switch vy between
' two values and reload the list.
Imports System.ServiceProcess
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls

Partial Public Class ServicesForm
    Implements IToggleable

    ''' <summary>
    ''' Built in InitializeServices and attached to ServicesListView; it stays Nothing until that
    ''' method runs.
    ''' </summary>
    Private ServiceMenu As ContextMenuStrip
    ''' <summary>
    ''' Created only in InitializeServices, so a RefreshList before that fails on a Nothing
    ''' reference and the exception goes to ErrorLogger.b.
    ''' </summary>
    Private Populator As FileListPopulator
    Private _loaded As Boolean

    Public Sub New()
        InitializeComponent()
        BarController.LookAndFeel.SkinName = "Metropolis"
        ' When Theme.v is false, both mode buttons are shown and Predefined starts borderless, the
        ' same border state PredefinedButton_ItemClick sets to mark it as the active mode.
        If Not Theme.v Then
            PredefinedButton.Visibility = BarItemVisibility.Always
            CustomButton.Visibility = BarItemVisibility.Always
            PredefinedButton.Border = BorderStyles.NoBorder
            CustomButton.Border = BorderStyles.Default
        End If
        ' These three settings stop users from customizing or rearranging the bar manager's bars
        ' and keep menus showing every item.
        MainBarManager.AllowQuickCustomization = False
        MainBarManager.AllowCustomization = False
        MainBarManager.ShowFullMenus = False
        ' Captions are filled here, so the form shows its texts even before InitializeServices has
        ' run.
        RefreshItemCaptions()
    End Sub

    ''' <summary>
    ''' Wires the resize handler, builds the context menu, loads the list and starts StartupTimer,
    ''' in that order. An exception skips the remaining steps and is logged, so a failure while
    ''' building the menu leaves the list unloaded. Calling this a second time adds a second Resize
    ''' subscription and replaces the populator and the menu.
    ''' </summary>
    Public Sub InitializeServices() Implements IToggleable.Apply
        Try
            Populator = New FileListPopulator
            ' This subscribes to the form's Resize, not the list's, so the columns are refitted
            ' whenever the window size changes.
            AddHandler Me.Resize, AddressOf ServicesListView_Resize
            ServiceMenu = New ContextMenuStrip
            ServiceMenu.ImageScalingSize = New Size(24, 24)
            ' Each item takes a translated caption, an icon from ImageLoader.a and the handler
            ' passed with it. The handler, not the caption, decides which action runs.
            ServiceMenu.Items.Add(Translations.Tr("Refresh", 1243), ImageLoader.a("refresh"), AddressOf RefreshMenu_Click)
            ServiceMenu.Items.Add(Translations.Tr("Advanced properties", 1813), ImageLoader.a("properties"), AddressOf CheckSelectedMenu_Click)
            ServiceMenu.Items.Add(Translations.Tr("Properties", 1694), ImageLoader.a("properties"), AddressOf PropertiesMenu_Click)
            ServiceMenu.Items.Add(Translations.Tr("Registry and files", 1814), ImageLoader.a("registry"), AddressOf StartServiceMenu_Click)
            ServiceMenu.Items.Add(Translations.Tr("Log on", 1815), ImageLoader.a("begin"), AddressOf StopServiceMenu_Click)
            ServiceMenu.Items.Add(Translations.Tr(Translations.Tr("Log off", 1786), 1786), ImageLoader.a("end"), AddressOf StartupType1Menu_Click)
            ServiceMenu.Items.Add(Translations.Tr(Translations.Tr("Start", 1778), 1778), ImageLoader.a("start"), AddressOf StartupType2Menu_Click)
            ServiceMenu.Items.Add(Translations.Tr(Translations.Tr("Stop", 1779), 1779), ImageLoader.a("stop"), AddressOf StartupType3Menu_Click)
            ServiceMenu.Items.Add(Translations.Tr("Delete", 1307), ImageLoader.a("delete"), AddressOf DeleteMenu_Click)
            ServicesListView.ContextMenuStrip = ServiceMenu
            RefreshList()
            ' The first tick disposes the timer, so it fires at most once.
            StartupTimer.Enabled = True
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Plain get and set over _loaded with no side effects.
    ''' </summary>
    Public Property Loaded As Boolean Implements IToggleable.Enabled
        Get
            Return _loaded
        End Get
        Set(ByVal value As Boolean)
            _loaded = value
        End Set
    End Property

    ''' <summary>
    ''' Reassigns every label, column header, bar and button caption through Translations.Tr with a
    ''' literal text and a numeric id. Because it also overwrites DescriptionLabel, calling it
    ''' replaces any service description currently shown.
    ''' </summary>
    Public Sub RefreshItemCaptions()
        DescriptionLabel.Text = Translations.Tr("Area description message", 1822)
        NameColumnHeader.Text = Translations.Tr("Name", 1251)
        DescriptionColumnHeader.Text = Translations.Tr("Description", 1295)
        StatusColumnHeader.Text = Translations.Tr("Status", 1788)
        PathColumnHeader.Text = Translations.Tr("Path", 1823)
        StartupTypeColumnHeader.Text = Translations.Tr("Startup type", 1824)
        AccountColumnHeader.Text = Translations.Tr("Account", 1223)
        GroupColumnHeader.Text = Translations.Tr("Group", 1825)
        DependenciesColumnHeader.Text = Translations.Tr("Dependencies", 1741)
        DelayedStatusColumnHeader.Text = Translations.Tr("Delayed status", 1826)
        ' Nested Tr calls pass the result of one lookup back in as the text for the same id.
        ToolsBar.BarName = Translations.Tr(Translations.Tr("Tools", 1081), 1081)
        ToolsBar.Text = Translations.Tr(Translations.Tr("Tools", 1081), 1081)
        RefreshButton.Caption = Translations.Tr("Refresh", 1243)
        PropertiesButton.Caption = Translations.Tr("Properties", 1694)
        OpenFileButton.Caption = Translations.Tr("Registry and files", 1827)
        StartServiceButton.Caption = Translations.Tr("Log on", 1814)
        StopServiceButton.Caption = Translations.Tr(Translations.Tr("Log off", 1815), 1815)
        StartupType1Button.Caption = Translations.Tr("Jump to file", 1786)
        StartupType2Button.Caption = Translations.Tr("Start", 1778)
        StartupType3Button.Caption = Translations.Tr("Stop", 1779)
        DeleteButton.Caption = Translations.Tr("Delete", 1307)
        AdvancedSubItem.Caption = Translations.Tr("Advanced", 1828)
        CheckAllButton.Caption = Translations.Tr(Translations.Tr("Advanced properties", 1829), 1829)
        CheckSelectedButton.Caption = Translations.Tr(Translations.Tr("Check update", 1813), 1813)
        MainMenuBar.BarName = Translations.Tr(Translations.Tr(Translations.Tr("Main menu", 1252), 1252), 1252)
        MainMenuBar.Text = Translations.Tr(Translations.Tr(Translations.Tr("Main menu", 1252), 1252), 1252)
        PredefinedButton.Caption = Translations.Tr("Predefine", 1099)
        CustomButton.Caption = Translations.Tr("Custom", 1830)
        StopItem.Caption = Translations.Tr(Translations.Tr("Properties", 1815), 1815)
        RefreshCursorItem.Caption = Translations.Tr("Refresh", 1264)
        SpareCheckAllItem.Caption = Translations.Tr(Translations.Tr("Advanced properties", 1829), 1829)
        SpareCheckSelectedItem.Caption = Translations.Tr(Translations.Tr("Check update", 1813), 1813)
        SpareMenuBar.BarName = Translations.Tr(Translations.Tr(Translations.Tr("Main menu", 1252), 1252), 1252)
        SpareMenuBar.Text = Translations.Tr(Translations.Tr(Translations.Tr("Main menu", 1252), 1252), 1252)
        SpareToolsBar.BarName = Translations.Tr(Translations.Tr("Tools", 1081), 1081)
        SpareToolsBar.Text = Translations.Tr(Translations.Tr("Tools", 1081), 1081)
        SpareMainMenuBar.BarName = Translations.Tr(Translations.Tr(Translations.Tr("Main menu", 1252), 1252), 1252)
        SpareMainMenuBar.Text = Translations.Tr(Translations.Tr(Translations.Tr("Main menu", 1252), 1252), 1252)
    End Sub

    ''' <summary>
    ''' The context menu raises plain System.EventArgs, so TryCast yields Nothing. The handlers
    ''' these adapters forward to never read e, and the startup-type handlers only pass it on to the
    ''' selection handler, which ignores it.
    ''' </summary>
    Private Sub DeleteMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DeleteButton_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub StartupType3Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        StartupType3Button_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub StartupType2Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        StartupType2Button_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub StartupType1Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        StartupType1Button_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub StopServiceMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        StopServiceButton_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub StartServiceMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        StartServiceButton_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    ''' <summary>
    ''' Does the same as PropertiesButton_ItemClick, except that a launch error is ignored here
    ''' instead of logged.
    ''' </summary>
    Private Sub PropertiesMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If ServicesListView.SelectedItems.Count = 0 Then
            Return
        End If
        ' Does nothing when the row's sub-item 4 equals the translated text for id 1034.
        If ServicesListView.SelectedItems(0).SubItems(4).Text <> Translations.Tr(Translations.Tr(Translations.Tr(Module1.Decode("", 19), 1034), 1034), 1034) Then
            Try
                ' Starts a process whose arguments are a fixed prefix followed by sub-item 3
                ' resolved through PathResolver.ResolveExecutablePath.
                Process.Start(Module1.Decode("", 19), Module1.Decode("", 19) & PathResolver.ResolveExecutablePath(ServicesListView.SelectedItems(0).SubItems(3).Text))
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub CheckSelectedMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CheckSelectedButton_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub RefreshMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RefreshList()
    End Sub

    ''' <summary>
    ''' Makes column 3 take whatever panel width is left over. It adds 120 to the widths of columns
    ''' 0 through Count-3, skipping column 3, so the last two columns are not counted.
    ''' </summary>
    Private Sub ServicesListView_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim total As Integer = 120
        ' Example: with 9 columns, last is 6 and columns 0, 1, 2, 4, 5 and 6 are summed. If those
        ' widths total 500 and the panel is 1000 wide, column 3 becomes 1000 - 620 = 380. The
        ' method needs at least three columns, because CByte of a negative value throws
        ' OverflowException.
        Dim last As Byte = CByte(ServicesListView.Columns.Count - 3)
        For index As Byte = 0 To last
            If index <> 3 Then
                total += ServicesListView.Columns(index).Width
            End If
        Next
        ServicesListView.Columns(3).Width = ContentPanel.Width - total
    End Sub

    Private Sub StartupTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        StartupTimer.Dispose()
    End Sub

    ''' <summary>
    ''' The worker thread only marshals CheckAllItems to the UI thread and waits inside Invoke, so
    ''' the whole loop runs on the UI thread. RunWorkerCompleted fires only after the loop returns.
    ''' </summary>
    Private Sub CheckWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Me.Invoke(New MethodInvoker(AddressOf CheckAllItems))
    End Sub

    Private Sub CheckAllItems()
        Try
            Me.Cursor = Cursors.WaitCursor
            For Each item As ListViewItem In ServicesListView.Items
                item.EnsureVisible()
                FileListPopulator.FormatItem(item, "")
                ' DoEvents between items lets the window repaint and handle input during the loop,
                ' and EnsureVisible scrolls each row into view as it is checked.
                Application.DoEvents()
            Next
        Finally
            ' The cursor is restored even if FormatItem throws. The exception then travels back
            ' through Invoke into DoWork, and the BackgroundWorker passes it to
            ' RunWorkerCompleted, which still re-enables the controls.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Re-enables what CheckAllButton_ItemClick turned off, whether the check finished or threw.
    ''' </summary>
    Private Sub CheckWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ServicesListView.Enabled = True
        PredefinedButton.Enabled = True
        CustomButton.Enabled = True
    End Sub

    Private Sub RefreshButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        RefreshList()
    End Sub

    Private Sub RefreshList()
        Try
            ' Flushes pending paint and input before the reload.
            Application.DoEvents()
            Populator.LoadServices(ServicesListView, ServiceImages)
            ' On an empty list, selecting row 0 throws. That exception is logged like any other
            ' load error.
            ServicesListView.Items(0).Selected = True
            ServicesListView.Focus()
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Checks only the first selected row.
    ''' </summary>
    Private Sub CheckSelectedButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        If ServicesListView.SelectedItems.Count = 0 Then
            Return
        End If
        FileListPopulator.FormatItem(ServicesListView.SelectedItems(0), "")
    End Sub

    ''' <summary>
    ''' While they are disabled, the mode buttons cannot change AppConstants.vy or reload the list
    ''' during the check. RunWorkerAsync throws InvalidOperationException if the worker is still
    ''' busy from an earlier click.
    ''' </summary>
    Private Sub CheckAllButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        PredefinedButton.Enabled = False
        CustomButton.Enabled = False
        ServicesListView.Enabled = True
        CheckWorker.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Same skip test and launch as PropertiesMenu_Click, but errors are logged here.
    ''' </summary>
    Private Sub PropertiesButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        If ServicesListView.SelectedItems.Count = 0 Then
            Return
        End If
        If ServicesListView.SelectedItems(0).SubItems(4).Text <> Translations.Tr(Translations.Tr(Translations.Tr(Module1.Decode("", 2), 1034), 1034), 1034) Then
            Try
                Process.Start(Module1.Decode("", 2), Module1.Decode("", 2) & PathResolver.ResolveExecutablePath(ServicesListView.SelectedItems(0).SubItems(3).Text))
            Catch ex As Exception
                ErrorLogger.b(ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' There is no selection check: with nothing selected, SelectedItems(0) throws and the error is
    ''' logged.
    ''' </summary>
    Private Sub OpenFileButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Try
            ShellExecuteInfo.OpenPath(PathResolver.ResolveExecutablePath(ServicesListView.SelectedItems(0).SubItems(3).Text))
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the row's first-column text and the dc.b / b.a pair to AppConstants.a. A result equal
    ''' to the translated id 1752 text counts as success, and only the status cell is updated, with
    ''' no reload. Any other result is shown as is. Exceptions, including having no selection, are
    ''' swallowed, and only the cursor is reset.
    ''' </summary>
    Private Sub StartServiceButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim result As String = AppConstants.a(AppConstants.vy, ServicesListView.SelectedItems(0).Text, AppConstants.dc.b, AppConstants.b.a)
            If result = Translations.Tr(Module1.Decode("", 2), 1752) Then
                ServicesListView.SelectedItems(0).SubItems(1).Text = FileListPopulator.GetStatusText(ServiceControllerStatus.Running)
            Else
                MessageBox.Show(result)
            End If
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Makes the same call as StopServiceButton_ItemClick (dc.a with b.a) and, on success, sets the
    ''' status cell to Stopped.
    ''' </summary>
    Private Sub StopItem_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim result As String = AppConstants.a(AppConstants.vy, ServicesListView.SelectedItems(0).Text, AppConstants.dc.a, AppConstants.b.a)
            If result = Translations.Tr(Module1.Decode("", 0), 1752) Then
                ServicesListView.SelectedItems(0).SubItems(1).Text = FileListPopulator.GetStatusText(ServiceControllerStatus.Stopped)
            Else
                MessageBox.Show(result)
            End If
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The three startup-type handlers all pass dc.d and differ only in the AppConstants.b member
    ''' (c, d or e) and in the text written to sub-item 2 (ids 1786, 1778 and 1779). After a success
    ''' they rerun the selection handler so DescriptionLabel shows the selected row's sub-item 5
    ''' again.
    ''' </summary>
    Private Sub StartupType1Button_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim result As String = AppConstants.a(AppConstants.vy, ServicesListView.SelectedItems(0).Text, AppConstants.dc.d, AppConstants.b.c)
            If result = Translations.Tr(Module1.Decode("", 5), 1752) Then
                ServicesListView.SelectedItems(0).SubItems(2).Text = Translations.Tr(Translations.Tr(Module1.Decode("", 5), 1786), 1786)
                ServicesListView_SelectedIndexChanged(sender, e)
            Else
                MessageBox.Show(result)
            End If
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' With no selection, the label keeps its current text.
    ''' </summary>
    Private Sub ServicesListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If ServicesListView.SelectedItems.Count > 0 Then
                DescriptionLabel.Text = ServicesListView.SelectedItems(0).SubItems(5).Text
            End If
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sorting state and comparison are left to ColumnSorter.HandleColumnClick.
    ''' </summary>
    Private Sub ServicesListView_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs)
        ColumnSorter.HandleColumnClick(ServicesListView, e)
    End Sub

    ''' <summary>
    ''' Sends b.d and, on success, writes the id 1778 text to sub-item 2.
    ''' </summary>
    Private Sub StartupType2Button_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim result As String = AppConstants.a(AppConstants.vy, ServicesListView.SelectedItems(0).Text, AppConstants.dc.d, AppConstants.b.d)
            If result = Translations.Tr(Module1.Decode("", 19), 1752) Then
                ServicesListView.SelectedItems(0).SubItems(2).Text = Translations.Tr(Translations.Tr(Module1.Decode("", 19), 1778), 1778)
                ServicesListView_SelectedIndexChanged(sender, e)
            Else
                MessageBox.Show(result)
            End If
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Sends b.e and, on success, writes the id 1779 text to sub-item 2.
    ''' </summary>
    Private Sub StartupType3Button_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim result As String = AppConstants.a(AppConstants.vy, ServicesListView.SelectedItems(0).Text, AppConstants.dc.d, AppConstants.b.e)
            If result = Translations.Tr(Module1.Decode("", 8), 1752) Then
                ServicesListView.SelectedItems(0).SubItems(2).Text = Translations.Tr(Translations.Tr(Module1.Decode("", 8), 1779), 1779)
                ServicesListView_SelectedIndexChanged(sender, e)
            Else
                MessageBox.Show(result)
            End If
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub DeleteButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        If ServicesListView.SelectedItems.Count = 0 Then
            Return
        End If
        Dim result As String
        ' The row index is saved before the call, so a nearby row can be reselected after the list
        ' changes.
        Dim index As Short = CShort(ServicesListView.SelectedItems(0).Index)
        Try
            ' Both branches ask the same Yes/No question and differ only in how the id 1818 title
            ' is translated. Answering No returns before anything is changed.
            If ServicesListView.SelectedItems(0).SubItems(4).Text = Translations.Tr(Translations.Tr(Translations.Tr(Module1.Decode("", 19), 1034), 1034), 1034) Then
                If MessageBox.Show(Translations.Tr(Module1.Decode("", 19), 1817) & Module1.Decode("", 19) & ServicesListView.SelectedItems(0).Text & Module1.Decode("", 19), Translations.Tr(Translations.Tr(Translations.Tr(Module1.Decode("", 19), 1818), 1818), 1818), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                    Return
                End If
            Else
                If MessageBox.Show(Translations.Tr(Module1.Decode("", 19), 1817) & Module1.Decode("", 19) & ServicesListView.SelectedItems(0).Text & Module1.Decode("", 19), Translations.Tr(Module1.Decode("", 19), 1818), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                    Return
                End If
            End If
            ' Makes the call with dc.c / b.a. Success hands the list to ListViewRefresher.a; any
            ' other result is shown with the id 1527 title.
            result = AppConstants.a(AppConstants.vy, ServicesListView.SelectedItems(0).Text, AppConstants.dc.c, AppConstants.b.a)
            If result = Translations.Tr(Module1.Decode("", 19), 1752) Then
                ListViewRefresher.a(ServicesListView)
            Else
                MessageBox.Show(result & Module1.Decode("", 19), Translations.Tr(Module1.Decode("", 19), 1527), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        Catch ex As Exception
        End Try
        ' Reselection runs even after a swallowed exception. Example: with 5 rows, deleting row 4
        ' leaves 4 rows, so index equals Count and row 0 is selected. Deleting row 2 selects the
        ' new row 2, which was the next row.
        If ServicesListView.Items.Count > 0 Then
            If index = ServicesListView.Items.Count Then
                ServicesListView.Items(0).Selected = True
            Else
                ServicesListView.Items(index).Selected = True
            End If
        End If
        ServicesListView.Focus()
    End Sub

    Private Sub RefreshCursorItem_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.Default
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Sets AppConstants.vy to one fixed value and reloads only when that changes it, so clicking
    ''' the active mode just reapplies the borders. The borderless button marks the active mode.
    ''' </summary>
    Private Sub PredefinedButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Try
            If AppConstants.vy <> Module1.Decode("", 16) Then
                AppConstants.vy = Module1.Decode("", 16)
                RefreshList()
            End If
            PredefinedButton.Border = BorderStyles.NoBorder
            CustomButton.Border = BorderStyles.Default
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same switch as PredefinedButton_ItemClick, with a different value. When the value changes, a
    ''' two-line warning is shown before the reload.
    ''' </summary>
    Private Sub CustomButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Try
            If AppConstants.vy <> Module1.Decode("", 18) Then
                AppConstants.vy = Module1.Decode("", 18)
                MessageBox.Show(Translations.Tr(Module1.Decode("", 18), 1820) & Environment.NewLine & Translations.Tr(Module1.Decode("", 18), 1821), Translations.Tr(Translations.Tr(Translations.Tr(Module1.Decode("", 18), 1818), 1818), 1818), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                RefreshList()
            End If
            PredefinedButton.Border = BorderStyles.Default
            CustomButton.Border = BorderStyles.NoBorder
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sends dc.a / b.a and, on success, sets the status cell to Stopped. Other results are shown,
    ''' and exceptions are swallowed.
    ''' </summary>
    Private Sub StopServiceButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim result As String = AppConstants.a(AppConstants.vy, ServicesListView.SelectedItems(0).Text, AppConstants.dc.a, AppConstants.b.a)
            If result = Translations.Tr(Module1.Decode("", 8), 1752) Then
                ServicesListView.SelectedItems(0).SubItems(1).Text = FileListPopulator.GetStatusText(ServiceControllerStatus.Stopped)
            Else
                MessageBox.Show(result)
            End If
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking opens the selected row's path through OpenFileButton_ItemClick, which does
    ''' not read the Nothing that TryCast produces.
    ''' </summary>
    Private Sub ServicesListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor
            OpenFileButton_ItemClick(sender, TryCast(e, ItemClickEventArgs))
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
