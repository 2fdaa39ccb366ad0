' Shows the items held by a StartupManager in a DevExpress grid and lets the user refresh, open,
' inspect, delete or toggle them. LoadColumnsAndMenu, reached through IArrangeable.ArrangeItems,
' adds the columns of a private DataTable, fills it through RefreshGrid and attaches a context
' menu whose entries, like the bar buttons and grid events, act on the first selected grid row.
' RefreshGrid rebuilds the table from StartupManager._listItems after RefreshAll and stores each
' item's list position in column 0. The delete, toggle and icon code read that number back to
' index _listItems and _icons, so the table must be rebuilt whenever the manager's lists change.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base

'---------------------------------------------------------------------------
Partial Public Class PageListForm
    Implements IArrangeable

    'Fields
    Private _rowIndex As Integer
    ''' <summary>
    ''' Source of the list items and icons; it is created in the constructor and handed to
    ''' FileInfoControl as its ItemRemover when an item is deleted.
    ''' </summary>
    Private ReadOnly _startupManager As StartupManager
    ''' <summary>
    ''' Backing table for the grid for the form's whole life, so its columns are added once and a
    ''' refresh clears only its rows.
    ''' </summary>
    Private ReadOnly _table As New DataTable(Module1.DecodeString("", 8))
    ''' <summary>
    ''' Holds the value exposed through IArrangeable.IsArranged; no other code in this class reads
    ''' or writes it directly.
    ''' </summary>
    Private _busy As Boolean

    Public Sub New()
        Me.InitializeComponent()
        ' The manager must exist before LoadColumnsAndMenu or any handler runs, because every one
        ' of them dereferences it.
        _startupManager = New StartupManager
        Me.m_SkinController.LookAndFeel.SkinName = Module1.DecodeString("", 8)
        Me.gridControl.LookAndFeel.SkinName = Module1.DecodeString("", 8)
        ' Turns off the bar manager's runtime customization, so the toolbar cannot be rearranged
        ' by the user.
        barManager.AllowQuickCustomization = False
        barManager.AllowCustomization = False
        barManager.ShowFullMenus = False
    End Sub 'New

#Region "IArrangeable interface implementation"

    '---------------------------------------------------------------------------
    Public Function GetBusy() As Boolean
        Return Me._busy
    End Function

    '---------------------------------------------------------------------------
    Private Property IArrangeable_GetBusy() As Boolean Implements IArrangeable.IsArranged
        Get
        ' IsArranged reads and writes the same _busy flag as GetBusy and SetBusy, going through
        ' the private wrappers.
        Return Me.GetBusy()
        End Get
        Set(ByVal Value As Boolean)
            Me.IArrangeable_SetBusy(Value)
        End Set
    End Property

    '---------------------------------------------------------------------------
    Public Sub SetBusy(ByVal Value As Boolean)
        Me._busy = Value
    End Sub

    '---------------------------------------------------------------------------
    Private Sub IArrangeable_SetBusy(ByVal Value As Boolean)
        Me.SetBusy(Value)
    End Sub

    '---------------------------------------------------------------------------
    Private Sub IArrangeable_Load() Implements IArrangeable.ArrangeItems
        ' ArrangeItems is the interface entry point; it builds the columns, loads the rows and
        ' installs the context menu in one call.
        Me.LoadColumnsAndMenu()
    End Sub

#End Region

    '---------------------------------------------------------------------------
    Public Sub LoadColumnsAndMenu()
        Dim cts As ContextMenuStrip
        ' Columns are added in the same order as the seven values RefreshGrid puts into each row,
        ' and DataTable matches those values by position: row number, name, two flags from
        ' sub-item text, a text field, the checked state, and the text later read as a path. This
        ' must run only once per table, since adding a column name that already exists makes
        ' DataTable throw and the Catch would then skip the menu.
        Try
            'Create columns.
            _table.Columns.Add(Localizator.SG.Get(1238, Localizator.SG.Get(1238, Module1.DecodeString("", 10))), GetType(Int32))
            _table.Columns.Add(Localizator.SG.Get(1239, Module1.DecodeString("", 10)), GetType(String))
            _table.Columns.Add(Localizator.SG.Get(1240, Module1.DecodeString("", 10)), GetType(Boolean))
            _table.Columns.Add(Localizator.SG.Get(1241, Module1.DecodeString("", 10)), GetType(String))
            _table.Columns.Add(Localizator.SG.Get(1020, Module1.DecodeString("", 10)), GetType(Boolean))
            _table.Columns.Add(Localizator.SG.Get(1242, Localizator.SG.Get(1242, Module1.DecodeString("", 10))), GetType(Boolean))
            _table.Columns.Add(Localizator.SG.Get(1221, Module1.DecodeString("", 10)), GetType(String))

            UiDispatcher.b(New MethodInvoker(AddressOf Me.RefreshGrid))

            'Load data to table.
            Me.RefreshGrid()

            ' Menu images come from ImageLoader.a and are shown at 24 by 24 pixels.
            cts = New ContextMenuStrip() With {.ImageScalingSize = New Size(24, 24)}
            cts.Items.Add(Localizator.SG.Get(1243, Module1.DecodeString("", 10)), ImageLoader.a(Module1.DecodeString("", 10)), AddressOf RefreshMenu_Click)
            cts.Items.Add(Localizator.SG.Get(1236, Module1.DecodeString("", 10)), ImageLoader.a(Module1.DecodeString("", 10)), AddressOf ShowSelectedDetails)
            cts.Items.Add(Localizator.SG.Get(1221, Module1.DecodeString("", 10)), ImageLoader.a(Module1.DecodeString("", 10)), AddressOf DeleteSelected)
            cts.Items.Add(Localizator.SG.Get(1247, Module1.DecodeString("", 10)), ImageLoader.a(Module1.DecodeString("", 10)), AddressOf OpenSelectedFile)

            Me.gridControl.ContextMenuStrip = cts

        Catch exc As Exception
            ErrorLogger.b(exc)
        End Try 'Try/Catch
    End Sub

    '---------------------------------------------------------------------------
    Private Sub OpenSelectedFile(ByVal sender As Object, ByVal e As EventArgs)
        Dim fts As FileInfoControl
        Dim path As String
        Try
            fts = New FileInfoControl
            ' The path is the display text of the first selected row in the column keyed by string
            ' 1221; with no row selected the array is empty, GetValue(0) throws and the Catch
            ' handles it.
            path = Me.gridView.GetRowCellDisplayText(DirectCast(Me.gridView.GetSelectedRows.GetValue(0), Integer), Me.gridView.Columns(Localizator.SG.Get(1221, Module1.DecodeString("", 19))))
            fts.SetFilePath(path)
            fts.OpenFile(sender, e)
            ' Reloads the table afterwards so the grid shows the manager's state after the open.
            Me.RefreshGrid()
        Catch exc As Exception
            ErrorLogger.b(exc)
        End Try
    End Sub

    '---------------------------------------------------------------------------
    Private Sub ShowSelectedDetails(ByVal sender As Object, ByVal e As EventArgs)
        Dim fts As FileInfoControl
        Dim path As String
        Dim name As String
        Try
            fts = New FileInfoControl

            ' Path and name both come from the same first selected row, from two different
            ' columns.
            path = Me.gridView.GetRowCellDisplayText(DirectCast(Me.gridView.GetSelectedRows.GetValue(0), Integer), Me.gridView.Columns(Localizator.SG.Get(1221, Module1.DecodeString("", 18))))
            name = Me.gridView.GetRowCellDisplayText(DirectCast(Me.gridView.GetSelectedRows.GetValue(0), Integer), Me.gridView.Columns(Localizator.SG.Get(1239, Module1.DecodeString("", 18))))
            fts.SetFilePath(path)
            fts.SetDisplayName(name)

            fts.ShowDetails(sender, e)
        Catch exc As Exception
            ErrorLogger.b(exc)
        End Try
    End Sub

    '---------------------------------------------------------------------------
    Private Sub DeleteSelected(ByVal sender As Object, ByVal e As EventArgs)
        Dim fts As FileInfoControl
        Dim cp As String
        Try
            fts = New FileInfoControl
            ' Only the display name is read from the cells here; the item itself is located
            ' through column 0 below.
            cp = Me.gridView.GetRowCellDisplayText(DirectCast(Me.gridView.GetSelectedRows.GetValue(0), Integer), Me.gridView.Columns(Localizator.SG.Get(1239, Module1.DecodeString("", 3))))
            fts.SetDisplayName(cp)
            ' Passing the manager as ItemRemover makes the delete go through the same object whose
            ' lists the grid shows.
            fts.ItemRemover = Me._startupManager
            ' Column 0 holds the position from RefreshGrid rather than the grid row handle; for
            ' example the third item loaded has value 2, so _listItems(2) is handed over even when
            ' the grid is sorted.
            fts.ListItem = Me._startupManager._listItems(CInt(DirectCast(Me.gridView.GetRow(DirectCast(Me.gridView.GetSelectedRows.GetValue(0), Integer)), DataRowView)(0)))

            fts.DeleteItem(sender, e)
            ' Reloading renumbers column 0 to match the manager's list again; without it later
            ' actions would index stale positions.
            Me.RefreshGrid()
        Catch exc As Exception
            ErrorLogger.b(exc)
        End Try
    End Sub

    '---------------------------------------------------------------------------
    Private Sub RefreshGrid()
        Dim result As ListViewItem
        Dim enumerator As List(Of ListViewItem).Enumerator
        Dim values() As Object
        Try
            ' Clear removes only the rows, keeping the columns added by LoadColumnsAndMenu.
            Me._table.Clear()
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' The manager rebuilds its lists before enumeration, and the counter restarts at zero
            ' so the stored positions line up with the fresh list.
            Me._startupManager.RefreshAll()
            Me._rowIndex = 0
            enumerator = Me._startupManager._listItems.GetEnumerator
            Try
                While enumerator.MoveNext()
                    result = enumerator.Current
                    With Me._table.Rows
                        ' obj2(6) gives seven slots, indices 0 to 6, one per column; sub-item 1 is
                        ' not used.
                        Dim obj2(6) As Object
                        obj2(0) = Me._rowIndex
                        obj2(1) = result.SubItems(0).Text
                        ' Each flag column is True only when the sub-item text equals localized
                        ' string 1034; any other text gives False.
                        obj2(2) = (result.SubItems(2).Text = Localizator.SG.Get(1034, Localizator.SG.Get(1034, Module1.DecodeString("", 7))))
                        obj2(3) = result.SubItems(3).Text
                        obj2(4) = (result.SubItems(4).Text = Localizator.SG.Get(1034, Localizator.SG.Get(1034, Module1.DecodeString("", 7))))
                        obj2(5) = result.Checked
                        obj2(6) = result.SubItems(5).Text
                        values = obj2
                        .Add(values)
                    End With
                    Me._rowIndex += 1
                End While
            Finally
                ' Disposed in Finally so the enumerator is released even when building a row
                ' throws.
                enumerator.Dispose()
            End Try

            'Set Grid Control data source to our table.
            Me.gridControl.DataSource = Me._table
        Catch exc As Exception
            ErrorLogger.b(exc)
        Finally
            ' The cursor is restored whether or not loading failed.
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    '---------------------------------------------------------------------------
    Private Sub ToggleSelected(ByVal e As EventArgs)
        Dim item As ListViewItem
        Dim val As String
        Dim isEnabled As Boolean
        If e Is Nothing Then
            ' This check sits outside the Try, so a null argument reaches the caller instead of
            ' ErrorLogger.b.
            Throw New ArgumentNullException(Module1.DecodeString("", 6))
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            item = Me._startupManager._listItems(CInt(DirectCast(Me.gridView.GetRow(DirectCast(Me.gridView.GetSelectedRows.GetValue(0), Integer)), DataRowView)(0)))
            val = Me.gridView.GetRowCellDisplayText(DirectCast(Me.gridView.GetSelectedRows.GetValue(0), Integer), Me.gridView.Columns(Localizator.SG.Get(1242, Localizator.SG.Get(1242, Module1.DecodeString("", 6)))))
            ' The state passed to ToggleItemFile is whether the cell's display text equals
            ' localized string 1249; the item is again found by its column 0 position.
            isEnabled = (val = Localizator.SG.Get(1249, Module1.DecodeString("", 6)))
            Me._startupManager.ToggleItemFile(item, isEnabled)
        Catch exc As Exception
            ErrorLogger.b(exc)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '---------------------------------------------------------------------------
    Private Sub RefreshMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.RefreshGrid()
    End Sub

    '---------------------------------------------------------------------------
    Private Sub PageListForm_Load(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    '---------------------------------------------------------------------------
    Private Sub GridView_CustomUnboundColumnData(ByVal sender As Object, ByVal e As CustomColumnDataEventArgs)
        Dim index As Integer
        ' Only the unbound column keyed by string 1250 is filled; its value comes from _icons at
        ' the row's column 0 position, so the code treats _icons as indexed like _listItems.
        If e.Column.FieldName = Localizator.SG.Get(1250, Module1.DecodeString("", 14)) Then
            If e.IsGetData Then
                index = DirectCast(Me.gridView.GetRowCellValue(e.RowHandle, Localizator.SG.Get(1238, Localizator.SG.Get(1238, Module1.DecodeString("", 14)))), Integer)
                ' A missing icon leaves e.Value unset, so that cell shows nothing.
                If Me._startupManager._icons(index) Is Nothing Then
                    Return
                End If

                Dim bmp As Bitmap
                ' A new Bitmap is built from the icon's bitmap and given to the cell.
                bmp = New Bitmap(Me._startupManager._icons(index).ToBitmap())
                e.Value = bmp
            End If 'If e.IsGetData Then
        End If

    End Sub

    '---------------------------------------------------------------------------
    Private Sub GridView_CellValueChanging(ByVal sender As Object, ByVal e As CellValueChangedEventArgs)
        ' Any cell edit in the view toggles the selected row's item, whichever column changed.
        Me.ToggleSelected(e)
    End Sub

    '---------------------------------------------------------------------------
    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Double-clicking shows the details of the first selected row, the same as the context
        ' menu entry.
        Me.ShowSelectedDetails(sender, e)
    End Sub

    '---------------------------------------------------------------------------
    Private Sub RefreshButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Me.RefreshGrid()
    End Sub

    '---------------------------------------------------------------------------
    Private Sub DetailsButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        ' Bar buttons forward their own event args, and only non-null args reach the shared
        ' handler; the delete and open buttons below follow the same rule.
        If e IsNot Nothing Then
            Me.ShowSelectedDetails(sender, e)
        End If
    End Sub

    '---------------------------------------------------------------------------
    Private Sub DeleteButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        If e IsNot Nothing Then
            Me.DeleteSelected(sender, e)
        End If
    End Sub

    '---------------------------------------------------------------------------
    Private Sub OpenButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        If e IsNot Nothing Then
            Me.OpenSelectedFile(sender, e)
        End If
    End Sub

End Class 'PageListForm
