' Shows the machine's services in a list view inside a collapsible panel, with toolbar buttons and
' a context menu to refresh the list, read item details, open or locate a service's executable,
' start or stop a service, change its start mode and delete it. The host calls
' IArrangeable.ArrangeItems, which runs BuildContextMenu; that creates the FileListPopulator,
' builds the menu and fills the list, so it must run before any refresh. Each context menu handler
' forwards to the matching toolbar handler. State changes go through WmiQuery.QueryWmiValue with
' the shared WmiQuery._sharedText and the selected item's text; a result equal to SG.Get(1752, "")
' updates the row in place, and any other result is shown to the user. The mode buttons reset
' WmiQuery._sharedText and reload the list.
#Region " Imports "

Imports DevExpress.XtraBars
Imports Localizator
Imports System.ComponentModel
Imports System.ServiceProcess

#End Region

Partial Public Class ServiceListForm : Inherits CollapsiblePanel : Implements IArrangeable

#Region " Declarations "

    ''' <summary>
    ''' Built in BuildContextMenu and attached to lvServices, so right-click does nothing before
    ''' ArrangeItems has run.
    ''' </summary>
    Private ServicesMenu As ContextMenuStrip
    ''' <summary>
    ''' Loads the list rows; it is Nothing until BuildContextMenu runs, and FillServices relies on
    ''' it being set.
    ''' </summary>
    Private oServices As FileListPopulator
    ''' <summary>
    ''' Backing flag for IArrangeable.IsArranged, read and written only through IsBusy2 and SetBusy.
    ''' </summary>
    Private resumed As Boolean

#End Region

#Region " Constructor "

    ''' <summary>
    ''' Clearing SkinName makes the bar controller use no named skin. The mode buttons are shown
    ''' only when Theme.HideLicenseOwner is False, and Simple mode starts out with the raised
    ''' border. Turning off every kind of bar customization keeps users from rearranging the
    ''' toolbar.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        BarAndDockingController1.LookAndFeel.SkinName = ""
        If Not Theme.HideLicenseOwner Then
            bbiSimpleMode.Visibility = BarItemVisibility.Always
            bbiAdvancedMode.Visibility = BarItemVisibility.Always
            bbiSimpleMode.Border = DevExpress.XtraEditors.Controls.BorderStyles.Simple
            bbiAdvancedMode.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        End If
        BarManager1.AllowQuickCustomization = False
        BarManager1.AllowCustomization = False
        BarManager1.ShowFullMenus = False
    End Sub

#End Region

#Region " CreateMenu "

    ''' <summary>
    ''' Subscribes the panel's own Resize event, not the list's, to lvServices_Resize, so column 3
    ''' is resized whenever the panel is. The menu items are added in display order, each wired
    ''' straight to its click handler. Any exception, including one raised while filling the list,
    ''' is logged rather than passed to the host.
    ''' </summary>
    Public Sub BuildContextMenu()
        Try
            oServices = New FileListPopulator
            AddHandler Me.Resize, AddressOf lvServices_Resize
            ServicesMenu = New ContextMenuStrip

            ServicesMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
            ServicesMenu.Items.Add(SG.Get(1243, ""), ImageLoader.GetImage(""), AddressOf miRefresh_Click)
            ServicesMenu.Items.Add(SG.Get(1813, ""), ImageLoader.GetImage(""), AddressOf miDetails_Click)
            ServicesMenu.Items.Add(SG.Get(1694, ""), ImageLoader.GetImage(""), AddressOf miBrowseService_Click)
            ServicesMenu.Items.Add(SG.Get(1814, ""), ImageLoader.GetImage(""), AddressOf miStartService_Click)
            ServicesMenu.Items.Add(SG.Get(1815, ""), ImageLoader.GetImage(""), AddressOf miStopService_Click)
            ServicesMenu.Items.Add(SG.Get(1786, SG.Get(1786, "")), ImageLoader.GetImage(""), AddressOf miEnableService_Click)
            ServicesMenu.Items.Add(SG.Get(1778, SG.Get(1778, "")), ImageLoader.GetImage(""), AddressOf miDisableService_Click)
            ServicesMenu.Items.Add(SG.Get(1779, SG.Get(1779, "")), ImageLoader.GetImage(""), AddressOf miManualService_Click)
            ServicesMenu.Items.Add(SG.Get(1307, ""), ImageLoader.GetImage(""), AddressOf miDeleteService_Click)
            lvServices.ContextMenuStrip = ServicesMenu

            ' The first load happens here, after oServices exists; the timer is started only after
            ' the list has been filled.
            FillServices()
            timerFill.Enabled = True

        Catch ex As Exception
            ErrorLogger.LogError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The only IArrangeable entry point that builds the panel; everything else waits until the
    ''' host calls it.
    ''' </summary>
    Private Sub IArrangeable_Initialize() Implements IArrangeable.ArrangeItems
        BuildContextMenu()
    End Sub

#End Region

#Region " Context menu "

    ''' <summary>
    ''' The ToolStrip click passes a plain EventArgs, so TryCast gives Nothing. The toolbar handlers
    ''' either ignore e or only pass it on, so forwarding Nothing works for this and the other menu
    ''' handlers.
    ''' </summary>
    Private Sub miDeleteService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        bbiDeleteService_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub miManualService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        bbiManualService_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub miDisableService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        bbiDisableService_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub miEnableService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        bbiEnableService_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub miStopService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        bbiStopService_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub miStartService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        bbiStartService_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    ''' <summary>
    ''' Same logic as bbiBrowseService_ItemClick, but exceptions are dropped here without being
    ''' logged. Column 3 holds the service command line, and ExtractExecutablePath takes the
    ''' executable path out of it. Explorer's "/select," switch opens the folder with that file
    ''' highlighted. The action is skipped when column 4 matches SG.Get(1034, ...).
    ''' </summary>
    Private Sub miBrowseService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lvServices.SelectedItems.Count = 0 Then
            Return
        End If
        If lvServices.SelectedItems(0).SubItems(4).Text <> SG.Get(1034, SG.Get(1034, SG.Get(1034, ""))) Then
            Try
                System.Diagnostics.Process.Start("explorer.exe", "/select, " + CommandPathResolver.ExtractExecutablePath(lvServices.SelectedItems(0).SubItems(3).Text))
            Catch
            End Try
        End If
    End Sub

    Private Sub miDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        bbiReadSelected_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub miRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FillServices()
    End Sub

#End Region

#Region " OnResize "

    ''' <summary>
    ''' Gives column 3 whatever width is left over. The sum starts with a 120-pixel reserve and adds
    ''' every column from 0 to Count-3 except column 3, so the last two columns are never counted.
    ''' For example, with six columns, a panel 800 wide and columns 0–2 at 150, 80 and 90, sum = 440
    ''' and column 3 becomes 360. It needs at least three columns, because CByte of a negative count
    ''' throws OverflowException.
    ''' </summary>
    Private Sub lvServices_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim sum As Integer = 120
        For i As Byte = 0 To CByte(lvServices.Columns.Count - 3)
            If i <> 3 Then
                sum += lvServices.Columns(i).Width
            End If
        Next
        lvServices.Columns(3).Width = Panel1.Width - sum
    End Sub

#End Region

#Region " timerFill_Tick "

    ''' <summary>
    ''' Disposing the timer on its first tick stops it, so it fires at most once after
    ''' BuildContextMenu enables it.
    ''' </summary>
    Private Sub timerFill_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        timerFill.Dispose()
    End Sub

#End Region

#Region " BGW "

    ''' <summary>
    ''' Invoke marshals ReadAllDetails onto the UI thread, so the whole loop runs there and the
    ''' worker thread only waits. That is why ReadAllDetails can touch the list directly.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Me.Invoke(New MethodInvoker(AddressOf ReadAllDetails))
    End Sub

    ''' <summary>
    ''' Formats every row in turn. EnsureVisible scrolls to the row being worked on, and DoEvents
    ''' lets the UI repaint between rows, since this runs on the UI thread. Finally restores the
    ''' cursor even if FormatItem throws.
    ''' </summary>
    Private Sub ReadAllDetails()
        Try
            Cursor = Cursors.WaitCursor
            Dim lvwItem As ListViewItem
            For Each lvwItem In lvServices.Items
                lvwItem.EnsureVisible()
                FileListPopulator.FormatItem(lvwItem, "")
                Application.DoEvents()
            Next
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Undoes what bbiEditTask_ItemClick turned off, once the worker has finished or failed.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        lvServices.Enabled = True
        bbiSimpleMode.Enabled = True
        bbiAdvancedMode.Enabled = True
    End Sub

#End Region

#Region " bbiRefresh_ItemClick "

    Private Sub bbiRefresh_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        FillServices()
    End Sub

    ''' <summary>
    ''' LoadServices fills lvServices and its icons from imlSmall. After that the first row is
    ''' selected and the list gets focus, so the keyboard and the lblFile label have a current item.
    ''' An empty list makes Items(0) throw; the Catch logs that and leaves the list empty.
    ''' </summary>
    Private Sub FillServices()
        Try
            Application.DoEvents()

            oServices.LoadServices(lvServices, imlSmall)

            lvServices.Items(0).Selected = True
            lvServices.Focus()

        Catch ex As Exception
            ErrorLogger.LogError(ex)
        End Try
    End Sub

#End Region

#Region " bbiReadSelected_ItemClick "

    ''' <summary>
    ''' Re-reads only the first selected row; with no selection it does nothing.
    ''' </summary>
    Private Sub bbiReadSelected_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If lvServices.SelectedItems.Count > 0 Then
            FileListPopulator.FormatItem(lvServices.SelectedItems(0), "")
        End If
    End Sub

#End Region

#Region " bbiEditTask_ItemClick "

    ''' <summary>
    ''' Starts the full read of every row. The mode buttons stay disabled until RunWorkerCompleted,
    ''' so the list cannot be reloaded while it is being walked. A second click while the worker is
    ''' running would make RunWorkerAsync throw.
    ''' </summary>
    Private Sub bbiEditTask_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        bbiSimpleMode.Enabled = False
        bbiAdvancedMode.Enabled = False
        lvServices.Enabled = True
        backgroundworker1.RunWorkerAsync()
    End Sub

#End Region

#Region " bbiBrowseService_ItemClick "

    ''' <summary>
    ''' Opens Explorer with the service executable selected, unless column 4 matches SG.Get(1034,
    ''' ...). A failure to start Explorer is logged.
    ''' </summary>
    Private Sub bbiBrowseService_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If lvServices.SelectedItems.Count = 0 Then
            Return
        End If
        If lvServices.SelectedItems(0).SubItems(4).Text <> SG.Get(1034, SG.Get(1034, SG.Get(1034, ""))) Then
            Try
                System.Diagnostics.Process.Start("explorer.exe", "/select, " + CommandPathResolver.ExtractExecutablePath(lvServices.SelectedItems(0).SubItems(3).Text))
            Catch ex As Exception
                ErrorLogger.LogError(ex)
            End Try
        End If
    End Sub

#End Region

#Region " bbiOpenFile_ItemClick "

    ''' <summary>
    ''' Opens the executable taken from column 3's command line. With no selection, SelectedItems(0)
    ''' throws and the error is logged.
    ''' </summary>
    Private Sub bbiOpenFile_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            ShellExecuteInfo.OpenPath(CommandPathResolver.ExtractExecutablePath(lvServices.SelectedItems(0).SubItems(3).Text))
        Catch ex As Exception
            ErrorLogger.LogError(ex)
        End Try
    End Sub

#End Region

#Region " bbiStartService_ItemClick "

    ''' <summary>
    ''' Uses the Remote scope and Raw result mode. On the success result only the status column (1)
    ''' is rewritten, with the Running text, and the list is not reloaded. Any other result string
    ''' is shown as is. Exceptions, including one from having no row selected, are swallowed, and
    ''' Finally always restores the cursor.
    ''' </summary>
    Private Sub bbiStartService_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim RetString As String

        Try
            Cursor = Cursors.WaitCursor

            RetString = WmiQuery.QueryWmiValue(WmiQuery._sharedText, lvServices.SelectedItems(0).Text, WmiQuery.QueryScope.Remote, WmiQuery.ResultMode.Raw)
            If RetString = SG.Get(1752, "") Then
                lvServices.SelectedItems(0).SubItems(1).Text = FileListPopulator.GetStatusText(ServiceControllerStatus.Running)
            Else
                MessageBox.Show(RetString)
            End If
        Catch
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region " bbiStopService2_ItemClick "

    Private Sub bbiStopService2_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim RetString As String

        Try
            Cursor = Cursors.WaitCursor

            RetString = WmiQuery.QueryWmiValue(WmiQuery._sharedText, lvServices.SelectedItems(0).Text, WmiQuery.QueryScope.Local, WmiQuery.ResultMode.Raw)
            If RetString = SG.Get(1752, "") Then
                lvServices.SelectedItems(0).SubItems(1).Text = FileListPopulator.GetStatusText(ServiceControllerStatus.Stopped)
            Else
                MessageBox.Show(RetString)
            End If
        Catch
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region " bbiEnableService_ItemClick "

    ''' <summary>
    ''' Uses the Cached scope and Quoted mode. On success it writes the start-mode text into column
    ''' 2 and re-runs the selection handler so lblFile is refreshed. e is passed through unchanged
    ''' and may be Nothing.
    ''' </summary>
    Private Sub bbiEnableService_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim RetString As String

        Try
            Cursor = Cursors.WaitCursor

            RetString = WmiQuery.QueryWmiValue(WmiQuery._sharedText, lvServices.SelectedItems(0).Text, WmiQuery.QueryScope.Cached, WmiQuery.ResultMode.Quoted)
            If RetString = SG.Get(1752, "") Then
                lvServices.SelectedItems(0).SubItems(2).Text = SG.Get(1786, SG.Get(1786, ""))
                lvServices_SelectedIndexChanged(sender, e)
            Else
                MessageBox.Show(RetString)
            End If
        Catch
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region " lvServices_SelectedIndexChanged "

    ''' <summary>
    ''' Shows column 5 of the first selected row in lblFile. It does nothing when the selection
    ''' becomes empty, and an error from a row with fewer than six columns is logged.
    ''' </summary>
    Private Sub lvServices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lvServices.SelectedItems.Count > 0 Then
            Try
                If WmiQuery._sharedText = "" Then
                    lblFile.Text = lvServices.SelectedItems(0).SubItems(5).Text
                Else
                    lblFile.Text = lvServices.SelectedItems(0).SubItems(5).Text
                End If
            Catch ex As Exception
                ErrorLogger.LogError(ex)
            End Try
        End If
    End Sub

#End Region

#Region " dsTasks_ColumnClick "

    ''' <summary>
    ''' Sorting is left to ListViewColumnSorter, which is given the clicked column from e.
    ''' </summary>
    Private Sub dsTasks_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        ListViewColumnSorter.SortOnColumnClick(lvServices, e)
    End Sub

#End Region

#Region " bbiDisableService_ItemClick "

    ''' <summary>
    ''' Same flow as the Enable handler, but with Escaped result mode and a different start-mode
    ''' text in column 2.
    ''' </summary>
    Private Sub bbiDisableService_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim RetString As String

        Try
            Cursor = Cursors.WaitCursor

            RetString = WmiQuery.QueryWmiValue(WmiQuery._sharedText, lvServices.SelectedItems(0).Text, WmiQuery.QueryScope.Cached, WmiQuery.ResultMode.Escaped)
            If RetString = SG.Get(1752, "") Then
                lvServices.SelectedItems(0).SubItems(2).Text = SG.Get(1778, SG.Get(1778, ""))
                lvServices_SelectedIndexChanged(sender, e)
            Else
                MessageBox.Show(RetString)
            End If
        Catch
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region " bbiManualService_ItemClick "

    ''' <summary>
    ''' Same flow as the Enable handler, but with Default result mode and the start-mode text for
    ''' key 1779.
    ''' </summary>
    Private Sub bbiManualService_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim RetString As String

        Try
            Cursor = Cursors.WaitCursor

            RetString = WmiQuery.QueryWmiValue(WmiQuery._sharedText, lvServices.SelectedItems(0).Text, WmiQuery.QueryScope.Cached, WmiQuery.ResultMode.Default)
            If RetString = SG.Get(1752, "") Then
                lvServices.SelectedItems(0).SubItems(2).Text = SG.Get(1779, SG.Get(1779, ""))
                lvServices_SelectedIndexChanged(sender, e)
            Else
                MessageBox.Show(RetString)
            End If
        Catch
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region " bbiDeleteService_ItemClick "

    ''' <summary>
    ''' Deletes the selected service after the user confirms. The warning text depends on whether
    ''' column 4 matches SG.Get(1034, ...). Answering No returns before the selection is restored.
    ''' WmiQuery is called with Global scope; only the success result removes the row, and any other
    ''' result is shown with a trailing period.
    ''' </summary>
    Private Sub bbiDeleteService_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim strServicePath As String
        Dim WasOneSelected As Short

        If lvServices.SelectedItems.Count = 0 Then
            Return
        End If
        ' Remembers the position so a nearby row can be selected afterward. It is stored as a
        ' Short, which limits it to 32767.
        WasOneSelected = CShort(lvServices.SelectedItems(0).Index)

        Try
            If lvServices.SelectedItems(0).SubItems(4).Text = SG.Get(1034, SG.Get(1034, SG.Get(1034, ""))) Then
                If (MessageBox.Show(SG.Get(1817, "") + lvServices.SelectedItems(0).Text + " <?", SG.Get(1818, SG.Get(1818, SG.Get(1818, ""))), MessageBoxButtons.YesNo, MessageBoxIcon.Warning)) = DialogResult.No Then
                    Return
                End If
            Else
                If (MessageBox.Show(SG.Get(1819, "") + lvServices.SelectedItems(0).Text + " <?", SG.Get(1818, SG.Get(1818, SG.Get(1818, ""))), MessageBoxButtons.YesNo, MessageBoxIcon.Warning)) = DialogResult.No Then
                    Return
                End If
            End If

            strServicePath = WmiQuery.QueryWmiValue(WmiQuery._sharedText, lvServices.SelectedItems(0).Text, WmiQuery.QueryScope.Global, WmiQuery.ResultMode.Raw)
            If strServicePath = SG.Get(1752, "") Then
                ListViewHelper.RemoveSelectedItems(lvServices)
            Else
                MessageBox.Show(strServicePath + ".", SG.Get(1527, ""), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch
        End Try

        ' After a removal the next row moves into the old index. If the removed row was the last
        ' one, the old index now equals Count, so selection wraps to row 0. For example, with 5
        ' rows: deleting index 2 selects the new index 2 (the old row 3), while deleting index 4
        ' leaves 4 rows and selects row 0. If nothing was removed, the same row is selected again.
        If lvServices.Items.Count > 0 Then
            If WasOneSelected = lvServices.Items.Count Then
                lvServices.Items(0).Selected = True
            Else
                lvServices.Items(WasOneSelected).Selected = True
            End If
        End If
        lvServices.Focus()
    End Sub

#End Region

#Region " barButtonItem4_ItemClick "

    Private Sub barButtonItem4_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            Cursor = Cursors.WaitCursor
            Cursor = Cursors.Default
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region " Modes "

    ''' <summary>
    ''' Clears WmiQuery._sharedText and reloads, but only when it was not already empty. Either way,
    ''' it moves the raised border to the Simple button.
    ''' </summary>
    Private Sub bbiSimpleMode_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            If WmiQuery._sharedText <> "" Then
                WmiQuery._sharedText = ""
                FillServices()
            End If
            bbiSimpleMode.Border = DevExpress.XtraEditors.Controls.BorderStyles.Simple
            bbiAdvancedMode.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Catch ex As Exception
            ErrorLogger.LogError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Like Simple mode, but it also shows a warning before reloading. The raised border moves to
    ''' the Advanced button.
    ''' </summary>
    Private Sub bbiAdvancedMode_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            If WmiQuery._sharedText <> "" Then
                WmiQuery._sharedText = ""
                MessageBox.Show(SG.Get(1820, "") + Environment.NewLine + SG.Get(1821, ""), SG.Get(1818, SG.Get(1818, SG.Get(1818, ""))), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                FillServices()
            End If
            bbiSimpleMode.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            bbiAdvancedMode.Border = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Catch ex As Exception
            ErrorLogger.LogError(ex)
        End Try
    End Sub

#End Region

#Region " bbiStopService_ItemClick "

    ''' <summary>
    ''' Uses the Local scope. On success it sets column 1 to the Stopped text; otherwise it shows
    ''' the result. Exceptions are swallowed and the cursor is restored.
    ''' </summary>
    Private Sub bbiStopService_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim RetString As String

        Try
            Cursor = Cursors.WaitCursor

            RetString = WmiQuery.QueryWmiValue(WmiQuery._sharedText, lvServices.SelectedItems(0).Text, WmiQuery.QueryScope.Local, WmiQuery.ResultMode.Raw)
            If RetString = SG.Get(1752, "") Then
                lvServices.SelectedItems(0).SubItems(1).Text = FileListPopulator.GetStatusText(ServiceControllerStatus.Stopped)
            Else
                MessageBox.Show(RetString)
            End If

        Catch
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region " lvServices_DoubleClick "

    ''' <summary>
    ''' Double-clicking a row opens its executable through the Open File handler, with a wait cursor
    ''' while that runs.
    ''' </summary>
    Private Sub lvServices_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Cursor = Cursors.WaitCursor
            bbiOpenFile_ItemClick(sender, TryCast(e, ItemClickEventArgs))
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region " Busy "

    Public Function IsBusy2() As Boolean
        Return resumed
    End Function

    ''' <summary>
    ''' The IArrangeable IsArranged property is carried by the same resumed flag: the getter reads
    ''' it through IsBusy2, and the setter writes it through IArrangeable_SetBusy and SetBusy.
    ''' </summary>
    Private Property IArrangeable_IsBusy() As Boolean Implements IArrangeable.IsArranged
        Get
        Return IsBusy2()
        End Get
        Set(ByVal value As Boolean)
            IArrangeable_SetBusy(value)
        End Set
    End Property

    Public Sub SetBusy(ByVal value As Boolean)
        resumed = value
    End Sub

    Private Sub IArrangeable_SetBusy(ByVal value As Boolean)
        SetBusy(value)
    End Sub

#End Region

End Class
