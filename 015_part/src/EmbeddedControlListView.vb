' A ListView that shows child controls inside cells of its Details view. Each hosted control is
' kept in a private list with its column, the row's ListViewItem and a dock style. On each paint
' message, every record whose row is in view is moved over its cell and recoloured to match
' selection and focus. The cell bounds come from the native column display order. Clicks,
' double-clicks, mouse downs and focus on a hosted control are sent back through the list, so they
' select the owning row as a click on the list would. Items and controls must be removed through
' this class so that handlers, inherited cursors and context menus are unhooked before the record
' is dropped.
Imports System.Runtime.InteropServices

Public Class EmbeddedControlListView
    Inherits ListView

    Private Const LVM_FIRST As Integer = &H1000
    Private Const LVM_GETCOLUMNORDERARRAY As Integer = &H1000 + 59
    ''' <summary>
    ''' The scroll and wheel messages only trigger an invalidate, so the next WM_PAINT moves the
    ''' controls along with their rows.
    ''' </summary>
    Private Const WM_HSCROLL As Integer = &H114
    Private Const WM_MOUSEWHEEL As Integer = &H20A
    Private Const WM_PAINT As Integer = &HF
    Private Const WM_VSCROLL As Integer = &H115

    ''' <summary>
    ''' When true, a hosted control that has no context menu inherits the list's ContextMenu, and
    ''' clicking a hosted control moves focus to the list.
    ''' </summary>
    Private _syncEmbeddedControls As Boolean
    ''' <summary>
    ''' The handler delegates are created once in the constructor and reused, so RemoveHandler in
    ''' DetachControl unhooks the same instances that AddHandler attached.
    ''' </summary>
    Private _doubleClickHandler As EventHandler
    Private _mouseDownHandler As MouseEventHandler
    ''' <summary>
    ''' Holds the button last pressed on a hosted control; HandleControlSelection reads it so that a
    ''' right click on an already selected row keeps the current multi-selection.
    ''' </summary>
    Private _lastMouseButton As MouseButtons
    Private _clickHandler As EventHandler
    ''' <summary>
    ''' Multicast delegates built by the Add and Remove methods below and raised by OnLayoutChanged
    ''' and OnContentRefresh.
    ''' </summary>
    Private _layoutChanged As EventHandler
    Private _contentRefresh As EventHandler

    ''' <summary>
    ''' Used only by GetColumnOrder to ask the native list for its column display order.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessage")> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function

    Private _highlightColor As Color = SystemColors.Highlight
    Private _highlightTextColor As Color = SystemColors.HighlightText
    ''' <summary>
    ''' Records of type EmbeddedControlInfo in insertion order. Adding does not check for an
    ''' existing control in the same cell, and FindEmbeddedControl returns the earliest match.
    ''' </summary>
    Private _controls As IList = New ArrayList
    ''' <summary>
    ''' Back colour for a hosted control in a selected row while the list itself lacks focus.
    ''' </summary>
    Private _inactiveBackColor As Color = SystemColors.Control

    Public Sub New()
        MyBase.New()

        'Nastavi wiw na details a pŠcic na 16 pixeli
        Me.SetDisplayMode(System.Windows.Forms.View.Details)

        'Nastaví pori pŠcika
        Me.SetRowHeight(16)

        'Vyvoie handlery udalostia
        Me._mouseDownHandler = New MouseEventHandler(AddressOf Me.EmbeddedControl_MouseDown)
        Me._clickHandler = New EventHandler(AddressOf Me.EmbeddedControl_Click)
        Me._doubleClickHandler = New EventHandler(AddressOf Me.EmbeddedControl_DoubleClick)

        ' Double buffering cuts the flicker caused by moving controls on every paint.
        Me.DoubleBuffered = True
    End Sub

#Region "Premenne"
    Public Function GetDisplayMode() As View
        Return Me.View
    End Function

    ''' <summary>
    ''' Hosted controls are shown only in Details view, so their visibility is switched before the
    ''' view itself changes.
    ''' </summary>
    Public Sub SetDisplayMode(ByVal mode As View)
        For Each info As EmbeddedControlInfo In Me._controls
            info.HostedControl.Visible = (mode = System.Windows.Forms.View.Details)
        Next

        Me.View = mode
    End Sub

    ''' <summary>
    ''' The height is read back from the small image list, because the details row grows to fit that
    ''' image height; with no image list the default of 16 is reported.
    ''' </summary>
    Public Function GetRowHeight() As Integer
        Dim height As Integer = 16
        If Not Me.SmallImageList Is Nothing Then
            height = Me.SmallImageList.ImageSize.Height
        End If
        Return height
    End Function

    Public Sub SetRowHeight(ByVal height As Integer)
        If Me.SmallImageList Is Nothing Then
            Me.SmallImageList = New ImageList
        End If
        ' The width stays at 16 and only the height drives the row size; ImageList rejects sizes
        ' outside its allowed range, so an out-of-range height throws here.
        Me.SmallImageList.ImageSize = New Size(16, height)
        Me.OnContentRefresh(EventArgs.Empty)
    End Sub

    Public Function GetSyncEmbeddedControls() As Boolean
        Return Me._syncEmbeddedControls
    End Function

    Public Sub SetSyncEmbeddedControls(ByVal sync As Boolean)
        Me._syncEmbeddedControls = sync
        ' Raising LayoutChanged runs SyncContextMenus first, so turning sync on gives existing
        ' menu-less controls the list's menu; turning it off leaves menus already assigned in
        ' place.
        Me.OnLayoutChanged(EventArgs.Empty)
    End Sub

    Public Function GetHighlightTextColor() As Color
        Return Me._highlightTextColor
    End Function

    Public Sub SetHighlightTextColor(ByVal value As Color)
        Me._highlightTextColor = value
        ' Each colour setter restyles all hosted controls at once rather than waiting for the next
        ' paint.
        Me.ApplyStyle()
    End Sub

    Public Function GetHighlightColor() As Color
        Return Me._highlightColor
    End Function

    Public Sub SetHighlightColor(ByVal value As Color)
        Me._highlightColor = value
        Me.ApplyStyle()
    End Sub

    Public Function GetInactiveBackColor() As Color
        Return Me._inactiveBackColor
    End Function

    Public Sub SetInactiveBackColor(ByVal value As Color)
        Me._inactiveBackColor = value
        Me.ApplyStyle()
    End Sub

    Public Sub AddLayoutChanged(ByVal handler As EventHandler)
        ' Delegate.Combine accepts Nothing on either side, and Remove yields Nothing once the last
        ' handler is gone, which is why the On methods test for Nothing.
        Me._layoutChanged = CType([Delegate].Combine(Me._layoutChanged, handler), EventHandler)
    End Sub

    Public Sub RemoveLayoutChanged(ByVal handler As EventHandler)
        Me._layoutChanged = CType([Delegate].Remove(Me._layoutChanged, handler), EventHandler)
    End Sub

    Public Sub AddContentRefresh(ByVal handler As EventHandler)
        Me._contentRefresh = CType([Delegate].Combine(Me._contentRefresh, handler), EventHandler)
    End Sub

    Public Sub RemoveContentRefresh(ByVal handler As EventHandler)
        Me._contentRefresh = CType([Delegate].Remove(Me._contentRefresh, handler), EventHandler)
    End Sub
#End Region

#Region "Public metody"
    Public Sub AddEmbeddedControl(ByVal ctl As Control, ByVal columnIndex As Integer, ByVal rowIndex As Integer)
        ' Fill docking makes the control cover the whole cell.
        Me.AddEmbeddedControlDocked(ctl, columnIndex, rowIndex, DockStyle.Fill)
    End Sub

    ''' <summary>
    ''' Nothing throws, and a control that is not hosted is ignored. Only the first matching record
    ''' is removed, and the Return right after Remove stops the loop over the changed list.
    ''' </summary>
    Public Sub RemoveEmbeddedControl(ByVal ctl As Control)
        If ctl Is Nothing Then
            Throw New ArgumentNullException
        End If
        For Each entry As EmbeddedControlInfo In Me._controls
            If (entry.HostedControl Is ctl) Then
                Me.DetachControl(ctl)
                Me._controls.Remove(entry)
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Matches on the item's current Index, not the stored Row, so lookups follow items after
    ''' earlier rows are removed. Returns Nothing when no record matches.
    ''' </summary>
    Public Function FindEmbeddedControl(ByVal columnIndex As Integer, ByVal rowIndex As Integer) As Control
        Dim control2 As Control = Nothing
        For Each lot1 As EmbeddedControlInfo In Me._controls
            If lot1.Item.Index = rowIndex AndAlso lot1.Column = columnIndex Then
                Return lot1.HostedControl
            End If
        Next
        Return control2
    End Function

    Public Sub RemoveListViewItem(ByVal listItem As ListViewItem)
        If listItem Is Nothing Then
            Throw New ArgumentNullException
        End If
        Me.RemoveItem(listItem.Index)
    End Sub

    Public Sub RemoveItem(ByVal itemIndex As Integer)
        Dim lvi1 As ListViewItem
        If ((itemIndex < 0) OrElse (itemIndex >= MyBase.Items.Count)) Then
            Throw New ArgumentOutOfRangeException
        End If
        lvi1 = MyBase.Items(itemIndex)
        ' Matching records are gathered first and removed in a second pass, because the list
        ' cannot be changed while it is being enumerated.
        Dim removed As New ArrayList
        For Each info As EmbeddedControlInfo In Me._controls
            If (info.Item Is lvi1) Then
                Me.DetachControl(info.HostedControl)
                removed.Add(info)
            End If
        Next
        For Each info As EmbeddedControlInfo In removed
            Me._controls.Remove(info)
        Next
        ' The item goes last, after all its controls have been detached.
        MyBase.Items.RemoveAt(itemIndex)
    End Sub

    Public Sub ClearAllItems()
        ' Walking backwards keeps RemoveAt from shifting the entries not yet visited.
        For i1 As Integer = (Me._controls.Count - 1) To 0 Step -1
            Me.DetachControl(CType(Me._controls.Item(i1), EmbeddedControlInfo).HostedControl)
            Me._controls.RemoveAt(i1)
        Next
        Me.Items.Clear()
    End Sub
#End Region

#Region "Chránené Metody"
    ''' <summary>
    ''' The indices are checked against the current column and item counts. The record stores the
    ''' ListViewItem itself, so later positioning follows the item even if its index changes. The
    ''' control is attached and then placed at once.
    ''' </summary>
    Protected Sub AddEmbeddedControlDocked(ByVal ctl As Control, ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal docker As DockStyle)
        Dim control2 As EmbeddedControlInfo
        If (ctl Is Nothing) Then
            Throw New ArgumentNullException
        End If
        If ((columnIndex < 0) OrElse (columnIndex >= Me.Columns.Count)) Then
            Throw New ArgumentOutOfRangeException
        End If
        If ((rowIndex < 0) OrElse (rowIndex >= Me.Items.Count)) Then
            Throw New ArgumentOutOfRangeException
        End If
        control2 = New EmbeddedControlInfo(ctl, columnIndex, rowIndex, Me.Items(rowIndex), docker)
        Me._controls.Add(control2)
        Me.AttachControl(ctl)
        Me.LocateControl(control2)
    End Sub

    Protected Function GetColumnOrder() As Integer()
        Dim buffer1 As IntPtr
        Dim result1 As IntPtr
        Dim destination1 As Integer() = Nothing
        ' One Integer slot per column; the column count goes in wParam. A nonzero reply means the
        ' array was filled; for example, if column 2 was dragged to the front of three columns,
        ' the array reads 2, 0, 1.
        buffer1 = Marshal.AllocHGlobal((Marshal.SizeOf(GetType(Integer)) * Me.Columns.Count))
        result1 = SendMessage(Me.Handle, LVM_GETCOLUMNORDERARRAY, New IntPtr(Me.Columns.Count), buffer1)
        If (result1 <> IntPtr.Zero) Then
            destination1 = New Integer((Me.Columns.Count) - 1) {}
            Marshal.Copy(buffer1, destination1, 0, Me.Columns.Count)
        End If
        ' The unmanaged buffer is freed after copying, whether or not the message succeeded.
        Marshal.FreeHGlobal(buffer1)
        ' Mono's list view does not answer LVM_GETCOLUMNORDERARRAY; the columns know their display order.
        If destination1 Is Nothing Then destination1 = (From column As ColumnHeader In Me.Columns Order By column.DisplayIndex Select column.Index).ToArray()
        Return destination1
    End Function

    ''' <summary>
    ''' Starts at the item's left edge and adds column widths in display order until the target
    ''' column is reached. The left edge moves with horizontal scrolling, and so do the cells.
    ''' </summary>
    Protected Function GetSubItemBounds(ByVal listItem As ListViewItem, ByVal columnIndex As Integer) As Rectangle
        Dim result As Rectangle = Rectangle.Empty
        Dim rectangle1 As Rectangle
        Dim integer1 As Integer()
        Dim num1 As Integer
        Dim columnHeader As ColumnHeader
        Dim num2 As Integer

        If listItem Is Nothing Then
            Throw New ArgumentNullException
        End If
        integer1 = Me.GetColumnOrder()
        If integer1 Is Nothing Then
            Return result
        End If
        ' A column index beyond the column count throws here rather than producing bounds.
        If columnIndex >= integer1.Length Then
            Throw New IndexOutOfRangeException
        End If
        rectangle1 = listItem.GetBounds(ItemBoundsPortion.Entire)
        num2 = rectangle1.Left
        For num1 = 0 To integer1.Length - 1
            columnHeader = Me.Columns(integer1(num1))
            If columnHeader.Index = columnIndex Then
                Exit For
            End If
            num2 = (num2 + columnHeader.Width)
        Next
        ' With order 2, 0, 1 and widths 50, 80 and 60 for columns 0, 1 and 2, column 1 starts at
        ' left + 60 + 50 = left + 110 and is 80 wide.
        result = New Rectangle(num2, rectangle1.Top, Me.Columns(integer1(num1)).Width, rectangle1.Height)
        Return result
    End Function
#End Region

#Region "Metody"
    Protected Overrides Sub WndProc(ByRef m As Message)
        Select Case m.Msg
            Case WM_PAINT
                If Me.GetDisplayMode() = System.Windows.Forms.View.Details Then
                    ' The client height bounds the visible range; a row whose top lies in 0 to
                    ' Height is placed even if only partly visible, and a row whose top is above 0
                    ' is hidden.
                    Dim globalLocation As Integer = Me.Height
                    For Each entry As EmbeddedControlInfo In Me._controls
                        Dim top As Integer = entry.Item.Bounds.Top
                        If (top >= 0) AndAlso (top < globalLocation) Then
                            Me.LocateControl(entry)
                            Me.ApplyItemStyle(entry)
                        ElseIf entry.HostedControl.Visible Then
                            ' Focus moves to the list before a focused control is hidden, so
                            ' keyboard focus does not stay on an invisible control.
                            If entry.HostedControl.Focused Then
                                Me.Focus()
                            End If
                            entry.HostedControl.Visible = False
                        End If
                    Next
                End If
            Case WM_HSCROLL, WM_VSCROLL, WM_MOUSEWHEEL
                Me.Invalidate()
        End Select
        ' The base handler always runs after the controls are adjusted, so the list paints over
        ' their new positions.
        MyBase.WndProc(m)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Try
            MyBase.OnPaint(e)
        Catch ex As Exception
            ' Exceptions from base painting go to ErrorLogger.b instead of propagating out of
            ' OnPaint.
            ErrorLogger.b(ex)
        End Try
    End Sub

    Protected Overridable Sub OnLayoutChanged(ByVal e As EventArgs)
        ' Context menus are synced before subscribers run, so handlers see the updated menus.
        Me.SyncContextMenus()
        If (Not Me._layoutChanged Is Nothing) Then
            Me._layoutChanged.Invoke(Me, e)
        End If
    End Sub

    Protected Overridable Sub OnContentRefresh(ByVal e As EventArgs)
        If (Not Me._contentRefresh Is Nothing) Then
            Me._contentRefresh.Invoke(Me, e)
        End If
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        ' Gaining or losing focus switches hosted controls between the highlight and inactive
        ' colours.
        Me.ApplyStyle()
        MyBase.OnGotFocus(e)
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
        Me.ApplyStyle()
        MyBase.OnLostFocus(e)
    End Sub

    Protected Overrides Sub OnContextMenuChanged(ByVal e As EventArgs)
        Me.SyncContextMenus()
        MyBase.OnContextMenuChanged(e)
    End Sub

    Protected Overrides Sub OnCursorChanged(ByVal e As EventArgs)
        ' Only hosted controls still on the default cursor take the list's new cursor.
        Me.SyncCursors()
        MyBase.OnCursorChanged(e)
    End Sub
#End Region

#Region "Private metody"
    Private Sub AttachControl(ByVal gu1 As Control)
        AddHandler gu1.MouseDown, Me._mouseDownHandler
        AddHandler gu1.Click, Me._clickHandler
        AddHandler gu1.DoubleClick, Me._doubleClickHandler
        ' GotFocus is wired to the click handler, so tabbing into a hosted control selects its row
        ' just as a click does.
        AddHandler gu1.GotFocus, Me._clickHandler
        If Me.GetSyncEmbeddedControls() AndAlso (gu1.ContextMenu Is Nothing) Then
            gu1.ContextMenu = Me.ContextMenu
        End If
        If (gu1.Cursor = Cursors.Default) Then
            gu1.Cursor = Me.Cursor
        End If
        ' Adding the control to the list's Controls makes it a child of the list, so its bounds
        ' are in the list's client coordinates.
        Me.Controls.Add(gu1)
    End Sub

    Private Sub DetachControl(ByVal gu1 As Control)
        Me.Controls.Remove(gu1)
        RemoveHandler gu1.MouseDown, Me._mouseDownHandler
        RemoveHandler gu1.Click, Me._clickHandler
        RemoveHandler gu1.DoubleClick, Me._doubleClickHandler
        RemoveHandler gu1.GotFocus, Me._clickHandler
        ' Only properties that still match the list's values are cleared; a menu or cursor the
        ' control set for itself is kept.
        If (gu1.ContextMenu Is Me.ContextMenu) Then
            gu1.ContextMenu = Nothing
        End If
        If (gu1.Cursor = Me.Cursor) Then
            gu1.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub LocateControl(ByVal consoleControl As EmbeddedControlInfo)
        Dim rectangle As Rectangle = Me.GetSubItemBounds(consoleControl.Item, consoleControl.Column)
        ' A cell whose top is within one font height of the top is taken to be under the column
        ' header and is hidden; with a 13-pixel font, a cell at top 10 is hidden.
        If Me.HeaderStyle <> ColumnHeaderStyle.None AndAlso (rectangle.Top < Me.Font.Height) Then
            If consoleControl.HostedControl.Focused Then
                Me.Focus()
            End If
            consoleControl.HostedControl.Visible = False
            Return
        End If
        ' None keeps the control's own size at the cell's top left, Top and Bottom keep its height
        ' across the full width, Left and Right keep its width, and Fill uses the cell as is. For
        ' Bottom, with a 16-pixel cell and a 12-pixel control, the offset is 4.
        Select Case consoleControl.Dock
            Case DockStyle.None
                rectangle.Size = consoleControl.HostedControl.Size
            Case DockStyle.Top
                rectangle.Height = consoleControl.HostedControl.Height
            Case DockStyle.Bottom
                rectangle.Offset(0, (rectangle.Height - consoleControl.HostedControl.Height))
                rectangle.Height = consoleControl.HostedControl.Height
            Case DockStyle.Left
                rectangle.Width = consoleControl.HostedControl.Width
            Case DockStyle.Right
                rectangle.Offset((rectangle.Width - consoleControl.HostedControl.Width), 0)
                rectangle.Width = consoleControl.HostedControl.Width
        End Select
        consoleControl.HostedControl.Bounds = rectangle
        consoleControl.HostedControl.Visible = True
    End Sub

    Private Sub ApplyStyle()
        For Each entry As EmbeddedControlInfo In Me._controls
            Me.ApplyItemStyle(entry)
        Next
    End Sub

    Private Sub ApplyItemStyle(ByVal consoleControl As EmbeddedControlInfo)
        ' Selection colours apply only to column 0 or, with FullRowSelect, to every column,
        ' matching where the list itself draws the highlight.
        If Me.FullRowSelect OrElse consoleControl.Column = 0 Then
            ' A selected row is styled when the list has focus, or when HideSelection is off so
            ' the selection stays visible without focus.
            If consoleControl.Item.Selected AndAlso ((Not Me.HideSelection) OrElse Me.Focused) Then
                If Me.Focused Then
                    If Me.GetHighlightTextColor() <> Color.Empty Then
                        consoleControl.HostedControl.ForeColor = Me.GetHighlightTextColor()
                    End If
                    If Me.GetHighlightColor() <> Color.Empty Then
                        consoleControl.HostedControl.BackColor = Me.GetHighlightColor()
                    End If
                Else
                    If Me.GetHighlightTextColor() <> Color.Empty Then
                        consoleControl.HostedControl.ResetForeColor()
                    End If
                    If Me.GetInactiveBackColor() <> Color.Empty Then
                        consoleControl.HostedControl.BackColor = Me.GetInactiveBackColor()
                    End If
                End If
                Return
            End If
        End If
        ' An Empty colour means that property is left alone; otherwise an unselected cell's
        ' colours are reset to their defaults.
        If Me.GetHighlightTextColor() <> Color.Empty Then
            consoleControl.HostedControl.ResetForeColor()
        End If
        If Me.GetHighlightColor() <> Color.Empty OrElse Me.GetInactiveBackColor() <> Color.Empty Then
            consoleControl.HostedControl.ResetBackColor()
        End If
    End Sub

    Private Sub SyncContextMenus()
        If Me.GetSyncEmbeddedControls() Then
            For Each entry As EmbeddedControlInfo In Me._controls
                If (entry.HostedControl.ContextMenu Is Nothing) Then
                    entry.HostedControl.ContextMenu = Me.ContextMenu
                End If
            Next
        End If
    End Sub

    Private Sub SyncCursors()
        For Each entry As EmbeddedControlInfo In Me._controls
            If (entry.HostedControl.Cursor = Cursors.Default) Then
                entry.HostedControl.Cursor = Me.Cursor
            End If
        Next
    End Sub

    Private Sub HandleControlSelection(ByVal entry As EmbeddedControlInfo)
        Dim focusedIndex As Integer
        Dim targetIndex As Integer
        Dim index As Integer
        Dim focusedSelected As Boolean
        ' BeginUpdate and EndUpdate wrap all selection changes, so the list repaints once.
        Me.BeginUpdate()
        Dim controlPressed As Boolean = (Control.ModifierKeys And Keys.Control) = Keys.Control
        Dim shiftPressed As Boolean = (Control.ModifierKeys And Keys.Shift) = Keys.Shift
        ' Without Ctrl in a multi-select list, the selection is cleared, except on a right click
        ' over a row that is already selected.
        If Not (Me.MultiSelect AndAlso controlPressed) Then
            If (Not entry.Item.Selected) OrElse (Me.SelectedItems.Count > 0 AndAlso Me._lastMouseButton <> System.Windows.Forms.MouseButtons.Right) Then
                Me.SelectedItems.Clear()
            End If
        End If
        If Me.GetSyncEmbeddedControls() Then
            Me.Focus()
        End If
        ' Shift extends from the focused item toward the clicked one, leaving out the target
        ' itself, which is set below. With focus on item 2 and a click on item 5, the loop selects
        ' 2, 3 and 4. With Ctrl, the range copies the focused item's selected state.
        If shiftPressed AndAlso (Not Me.FocusedItem Is Nothing) Then
            focusedIndex = Me.FocusedItem.Index
            targetIndex = entry.Item.Index
            index = focusedIndex
            focusedSelected = Me.FocusedItem.Selected
            While index <> targetIndex
                If controlPressed Then
                    Me.Items(index).Selected = focusedSelected
                Else
                    Me.Items(index).Selected = True
                End If
                If focusedIndex < targetIndex Then
                    index = index + 1
                Else
                    index = index - 1
                End If
            End While
        End If
        ' The focused item moves only without Shift, so it stays the anchor for the next Shift
        ' click.
        If Not shiftPressed Then
            entry.Item.Focused = True
        End If
        If controlPressed Then
            entry.Item.Selected = Not entry.Item.Selected
        Else
            entry.Item.Selected = True
        End If
        Me.EndUpdate()
    End Sub

    Private Sub EmbeddedControl_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim hitItem As ListViewItem
        Me._lastMouseButton = e.Button
        If (e.Button = System.Windows.Forms.MouseButtons.Right) Then
            Dim source As Control = TryCast(sender, Control)
            ' The mouse point is converted from the hosted control's coordinates to the list's by
            ' adding the control's Left and Top.
            hitItem = Me.GetItemAt((e.X + source.Left), (e.Y + source.Top))
            ' A right click on an unselected row selects only that row before any context menu
            ' opens; an already selected row keeps the current selection.
            If (Not hitItem Is Nothing) AndAlso (Not hitItem.Selected) Then
                Me.BeginUpdate()
                Me.SelectedItems.Clear()
                hitItem.Selected = True
                Me.EndUpdate()
            End If
        End If
    End Sub

    Private Sub EmbeddedControl_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The sender is matched by reference; events from controls with no record are ignored.
        For Each entry As EmbeddedControlInfo In Me._controls
            If (entry.HostedControl Is sender) Then
                Me.HandleControlSelection(entry)
                Return
            End If
        Next
    End Sub

    Private Sub EmbeddedControl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A double click on a hosted control is raised as the list's own DoubleClick, with empty
        ' event arguments.
        Me.OnDoubleClick(EventArgs.Empty)
    End Sub
#End Region

    ''' <summary>
    ''' Immutable record of one hosted control. Row is the index at the time it was added, while
    ''' lookups and removals use Item and Item.Index.
    ''' </summary>
    Private Class EmbeddedControlInfo
        Public ReadOnly Column As Integer
        Public ReadOnly HostedControl As Control
        Public ReadOnly Dock As DockStyle
        Public ReadOnly Item As ListViewItem
        Public ReadOnly Row As Integer

        Public Sub New(ByVal hostedCtl As Control, _
                       ByVal columnIndex As Integer, _
                       ByVal rowIndex As Integer, _
                       ByVal listItem As ListViewItem, _
                       ByVal dockMode As DockStyle)
            Me.HostedControl = hostedCtl
            Me.Column = columnIndex
            Me.Row = rowIndex
            Me.Item = listItem
            Me.Dock = dockMode
        End Sub
    End Class

End Class
