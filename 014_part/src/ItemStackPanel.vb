' Stacks CollapsiblePanel items vertically under a title label inside a scrolling panel and keeps
' them packed as their heights change. The constructors or SetItems fill the item list and call
' AttachItems, which lays the items out, adds them as child controls and subscribes to their
' state, resize, settle and collapse events. StateChanged and Resized move each later item to sit
' 2 pixels below its predecessor, while Settled raises ItemSelected and refreshes all item titles.
' ArrangeItems and RefreshAllControls pass work down to items implementing IArrangeable or
' IRefreshable, and the paint handler draws a shared corner image.
Imports Interfaces

Public Class ItemStackPanel
    Implements IArrangeable

    ''' <summary>
    ''' Loaded once for all instances by the shared constructor; it stays Nothing if loading fails,
    ''' which the paint handler checks before drawing.
    ''' </summary>
    Private Shared ReadOnly CornerImage As Image
    Private _items As New List(Of CollapsiblePanel)
    Public _note As String
    Private Shared ReadOnly CornerImageHeight As Integer
    Private Shared ReadOnly CornerImageWidth As Integer
    Private _isExpanded As Boolean
    Private _isCompact As Boolean
    Private _autoCollapse As Boolean
    Private _isUpdating As Boolean
    Private _isArranged As Boolean
    Public ShowBackground As Boolean = True

    Public Event ItemSelected As EventHandler(Of TweakEventArgs)

    Public Property IsExpanded() As Boolean
        Get
            Return _isExpanded
        End Get
        Set(ByVal value As Boolean)
            _isExpanded = value
        End Set
    End Property

    Public Property IsCompact() As Boolean
        Get
            Return _isCompact
        End Get
        Set(ByVal value As Boolean)
            _isCompact = value
        End Set
    End Property

    ''' <summary>
    ''' A load failure is logged rather than thrown, so the type still initializes and the two size
    ''' fields stay 0.
    ''' </summary>
    Shared Sub New()
        Dim stringKey As Integer = 18
        Try
            CornerImage = ImageLoader.Load(Module1.DecodeString("", stringKey))
            CornerImageHeight = CornerImage.Height
            CornerImageWidth = CornerImage.Width
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    Public Sub New()
        Me.InitializeComponent()
        lblTitle.BackColor = Theme.PanelTitleBackColor
        lblTitle.ForeColor = Theme.PanelTitleForeColor
        AddHandler Me.Paint, AddressOf ItemStackPanel_Paint
        Me.AutoScroll = True
    End Sub

    Public Sub New(ByVal ParamArray items As CollapsiblePanel())
        ' Me.New() must run first because it creates lblTitle, whose height LayoutItems reads. A
        ' Nothing array leaves the stack empty.
        Me.New()
        _items = New List(Of CollapsiblePanel)()
        If Not items Is Nothing Then
            For Each item As CollapsiblePanel In items
                _items.Add(item)
            Next
        End If
        AttachItems()
    End Sub

    Public Sub New(ByVal expanded As Boolean, ByVal ParamArray items As CollapsiblePanel())
        Me.New(items)
        Me.IsExpanded = expanded
    End Sub

    Public WriteOnly Property Title() As String
        Set(ByVal value As String)
            lblTitle.Text = value
        End Set
    End Property

    Public ReadOnly Property Items() As CollapsiblePanel()
        Get
            Return _items.ToArray()
        End Get
    End Property

    Public Sub SetItems(ByVal ParamArray items As CollapsiblePanel())
        _items = New List(Of CollapsiblePanel)()
        For Each item As CollapsiblePanel In items
            _items.Add(item)
        Next
        AttachItems()
    End Sub

    Private Sub LayoutItems()
        ' Items start 4 pixels below the title and each following item 2 pixels below the previous
        ' one. With a 20-pixel title and items 100 and 60 high, they sit at y 24 and y 126.
        Dim location As New Point(1, lblTitle.Height + 4)
        Me.lblTitle.Location = New Point(1, 0)
        Me.lblTitle.Width = Me.Width - 1
        If Me._items Is Nothing Then
            Return
        End If

        For Each item As CollapsiblePanel In Me._items
            item.Location = location
            location = New Point(location.X, location.Y + item.Size.Height + 2)
            ' Each item spans the panel width less the 1-pixel left offset, and the right anchor
            ' keeps it stretching as the panel widens.
            item.Size = New Size(Me.Width - 1, item.Size.Height)
            item.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
        Next

        ' A lone item that allows interaction fills the whole panel instead of keeping its stacked
        ' height.
        If Me._items.Count = 1 AndAlso Me._items(0).GetAllowInteraction() Then
            Me._items(0).Dock = DockStyle.Fill
        End If
    End Sub

    Private Sub AttachItems()
        ' Layout runs before the items join Controls, so they appear already positioned.
        Me.LayoutItems()

        For Each item As CollapsiblePanel In Me._items
            Me.Controls.Add(item)
        Next

        For Each item As CollapsiblePanel In Me._items
            AddHandler item.StateChanged, AddressOf Me.Item_StateChanged
            AddHandler item.Resized, AddressOf Me.Item_Resized
        Next

        For Each item As CollapsiblePanel In Me._items
            AddHandler item.Settled, AddressOf Me.Item_Settled
            AddHandler item.Collapsed, AddressOf Me.Item_Collapsed
        Next
    End Sub

    Private Sub Item_StateChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.IsUpdating = True
        Me.ShiftItemsBelow(DirectCast(sender, CollapsiblePanel))
    End Sub

    Private Sub ShiftItemsBelow(ByVal changed As CollapsiblePanel)
        For Each item As CollapsiblePanel In Me._items
            ' Only items after the changed one move. The list is walked in order, so each
            ' predecessor has already been placed earlier in this loop. Example: a predecessor at
            ' y 24 with height 150 puts the item at y 176.
            If Me._items.IndexOf(item) > Me._items.IndexOf(changed) Then
                Dim previous As CollapsiblePanel = Me._items(Me._items.IndexOf(item) - 1)
                Dim previousBottom As Integer = previous.Location.Y + previous.Size.Height
                item.Location = New Point(item.Location.X, previousBottom + 2)
            End If
        Next
    End Sub

    Private Sub Item_Resized(ByVal sender As Object, ByVal e As EventArgs)
        Me.IsUpdating = True
        ' When auto-collapse is on, each item whose IsExpanded reports False starts its collapse
        ' animation before the stack is re-packed.
        If Me.AutoCollapse Then
            Me.CollapseItems()
        End If
        Me.ShiftItemsBelow(DirectCast(sender, CollapsiblePanel))
    End Sub

    Private Sub Item_Settled(ByVal sender As Object, ByVal e As EventArgs)
        ' ItemSelected fires before the titles refresh and carries the settled panel as both the
        ' sender and the event payload.
        RaiseEvent ItemSelected(sender, New TweakEventArgs(DirectCast(sender, CollapsiblePanel)))

        Me.IsUpdating = False
        For Each item As CollapsiblePanel In Me._items
            item.RefreshTitle()
        Next
    End Sub

    Private Sub Item_Collapsed(ByVal sender As Object, ByVal e As EventArgs)
        Me.IsUpdating = False
    End Sub

    Private ReadOnly Property AutoCollapse() As Boolean
        Get
            Return Me._autoCollapse
        End Get
    End Property

    Private Sub CollapseItems()
        For Each item As CollapsiblePanel In Me._items
            If Not item.IsExpanded() Then
                item.CollapseAnimated()
            End If
        Next
    End Sub

    Public WriteOnly Property IsUpdating() As Boolean
        Set(ByVal value As Boolean)
            Me._isUpdating = value
        End Set
    End Property

    Private Sub ItemStackPanel_SizeChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub ItemStackPanel_Resize(ByVal sender As Object, ByVal e As EventArgs)
        ' Keeps the title as wide as the panel; the items follow through the right anchors set in
        ' LayoutItems.
        Me.lblTitle.Size = New Size(Me.Width, Me.lblTitle.Height)
    End Sub

    Private Sub ItemStackPanel_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        If ShowBackground AndAlso Not CornerImage Is Nothing Then
            ' Draws the image flush against the bottom-right corner of the panel.
            e.Graphics.DrawImage(CornerImage, Me.Width - CornerImageWidth, Me.Height - CornerImageHeight)
            Return
        End If
    End Sub

    Public Property IsArranged() As Boolean Implements IArrangeable.IsArranged
        Get
            Return Me._isArranged
        End Get
        Set(ByVal value As Boolean)
            Me._isArranged = value
        End Set
    End Property

    Public Sub ArrangeItems() Implements IArrangeable.ArrangeItems
        ' The IsArranged flag makes this run once. Each nested arrangeable item is arranged at
        ' most once and is then flagged so it is not arranged again.
        If Me.IsArranged Then Return
        Dim arrangeable As IArrangeable
        For Each item As CollapsiblePanel In Me._items
            arrangeable = TryCast(item, IArrangeable)
            If Not arrangeable Is Nothing AndAlso Not arrangeable.IsArranged Then
                arrangeable.ArrangeItems()
                arrangeable.IsArranged = True
            End If
        Next
        Me.IsArranged = True
    End Sub

    ''' <summary>Whether the view is held back in the free edition; none is in this one.</summary>
    Public Function IsRestricted() As Boolean
        Return False
    End Function

    Public Sub RefreshAllControls()
        For Each item As CollapsiblePanel In Me._items
            RefreshControl(item)
        Next
    End Sub

    Private Shared Sub RefreshControl(ByVal control As Control)
        ' Walks the whole control tree depth-first from each item, so nested controls implementing
        ' IRefreshable are refreshed as well as the item itself.
        Dim refreshable As IRefreshable = TryCast(control, IRefreshable)
        If Not refreshable Is Nothing Then
            refreshable.RefreshValue()
        End If

        For Each child As Control In control.Controls
            RefreshControl(child)
        Next
    End Sub

End Class
