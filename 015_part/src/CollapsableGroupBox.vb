''' <summary>
''' A panel control that stacks BaseForm2 child controls vertically under a title label, keeps them
''' laid out as they expand or collapse, and passes their state changes on. The constructors fill
''' the item list and call BindItems, which lays the items out, adds them as child controls and
''' subscribes to their Expanded, Collapsed, Animated and Shown events. The expand and collapse
''' handlers set Modified and move each later item so it follows its predecessor, while the
''' animation and show handlers clear Modified. Through IToggleable, ApplyToItems applies each
''' not-yet-enabled toggleable item once, and RefreshItems walks each item's control tree to refresh
''' values.
''' </summary>
Public Class SectionPanel : Implements IToggleable
  ''' <summary>
  ''' Vertical gap in pixels between one item's bottom and the next item's top, used by both
  ''' ArrangeItems and RepositionAfter.
  ''' </summary>
  Private Const ItemSpacing As Integer = 2

  ''' <summary>
  ''' Shared by all instances and loaded once in the shared constructor; it stays Nothing if loading
  ''' fails, which the Paint handler checks before drawing.
  ''' </summary>
  Private Shared ReadOnly CornerImage As Image
  Private _items As List(Of BaseForm2)
  Public Description As String
  Private Shared ReadOnly CornerImageHeight As Integer
  Private Shared ReadOnly CornerImageWidth As Integer

  Public Event StateChanged As EventHandler(Of FormEventArgs)

  Private _collapsed As Boolean
  Private _highlighted As Boolean
  Private _autoExpand As Boolean
  Private _modified As Boolean
  Private _selected As Boolean

  Public Property Collapsed As Boolean
    Get
      Return _collapsed
    End Get
    Set(value As Boolean)
      _collapsed = value
    End Set
  End Property
  Public Property Highlighted As Boolean
    Get
      Return _highlighted
    End Get
    Set(value As Boolean)
      _highlighted = value
    End Set
  End Property

  ' Load icons
  Shared Sub New()
    ' A load failure is logged instead of thrown, so type initialization still succeeds and the
    ' two size fields stay zero.
    Try
      CornerImage = ImageLoader.a(Module1.Decode("UIComponents.Layout.Containers.Sort.png", 15))
      CornerImageHeight = CornerImage.Height
      CornerImageWidth = CornerImage.Width
    Catch ex As Exception
      ErrorLogger.a(ex)
    End Try
  End Sub

  Public ShowCornerImage As Boolean = True

  Public Sub New()
    InitializeComponent()
    TitleLabel.BackColor = Theme.ah
    TitleLabel.ForeColor = Theme.ai
    ' Hooked up here so every constructor that chains through this one paints the corner image.
    AddHandler Paint, AddressOf SectionPanel_Paint
    AutoScroll = True
    RefreshHint()
  End Sub
  Public Sub RefreshHint()
    HintLabel.Text = Translations.Tr(Module1.Decode("7CF3DDEDC0D6077E039D6105EBB26A1FD553DD9130B92664A8D5B3D7EF78F0A3", 1), 1190)
  End Sub

  Public Sub New(ByVal titleText As String, ByVal ParamArray newItems As BaseForm2())
    Me.New()
    Title = titleText
    ErrorLogger.a(Translations.Tr(Module1.Decode("1C699B46FC1CE5ADF18923CB50432CBCA8B1BA672B5AAFDF78CEAF604603EED1", 16), 1189) & titleText)
    SetItems(newItems)
  End Sub

  Public Sub New(ByVal titleText As String, ByVal descriptionText As String, ByVal isCollapsed As Boolean, ByVal ParamArray newItems As BaseForm2())
    ' Collapsed is assigned after the items are bound, and its setter only stores the flag without
    ' relayout.
    Me.New(titleText, newItems)
    Description = descriptionText
    Collapsed = isCollapsed
  End Sub

  Public Sub New(ByVal titleText As String, ByVal descriptionText As String, ByVal ParamArray newItems As BaseForm2())
    Me.New(titleText, newItems)
    Description = descriptionText
  End Sub

  ''' <summary>
  ''' A Nothing array is treated as empty, so BindItems still runs on an empty list.
  ''' </summary>
  Public Sub New(ByVal ParamArray newItems As BaseForm2())
    Me.New()
    _items = New List(Of BaseForm2)

    If Not newItems Is Nothing Then
      For Each item As BaseForm2 In newItems
        _items.Add(item)
      Next
    End If

    BindItems()
  End Sub
  Public Sub New(ByVal isCollapsed As Boolean, ByVal ParamArray newItems As BaseForm2())
    Me.New(newItems)
    Collapsed = isCollapsed
  End Sub

  Public Property Title As String
    Get
      Return TitleLabel.Text
    End Get
    Set(ByVal value As String)
      TitleLabel.Text = value
    End Set
  End Property

  ''' <summary>
  ''' ToArray returns a new array, so changes callers make to it do not alter the panel's list.
  ''' </summary>
  Public ReadOnly Property Items As BaseForm2()
    Get
      Return _items.ToArray()
    End Get
  End Property

  ''' <summary>
  ''' A call with no arguments passes an empty array, which gives an empty item list.
  ''' </summary>
  Public Sub SetItems(ByVal ParamArray newItems As BaseForm2())
    _items = New List(Of BaseForm2)

    For Each item As BaseForm2 In newItems
      _items.Add(item)
    Next

    BindItems()
  End Sub
  Private Sub ArrangeItems()
    ' Items start 4 pixels below the title. For example, with a title height of 20 and item
    ' heights of 30 and 50, the first item sits at Y=24, the second at 24+30+2=56, and the running
    ' position ends at 108.
    Dim position As New Point(1, TitleLabel.Height + 4)
    TitleLabel.Location = New Point(1, 0)
    TitleLabel.Width = Width - 1

    If Not _items Is Nothing Then
      For Each item As BaseForm2 In _items
        item.Location = position
        position.Y = position.Y + item.Size.Height + ItemSpacing

        ' The width matches the panel minus the 1-pixel left offset, and the anchors keep items
        ' stretching when the panel resizes.
        item.Size = New Size(Me.Width - 1, item.Size.Height)
        item.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
      Next

      ' A lone active item is docked to fill the whole panel instead of keeping its height.
      If _items.Count = 1 AndAlso _items(0).IsActive Then
        _items(0).Dock = DockStyle.Fill
      End If
    End If
  End Sub
  Private Sub BindItems()
    ' Positions are set before the items are added as controls.
    ArrangeItems()

    For Each item As BaseForm2 In _items
      Controls.Add(item)
    Next

    ' Bind the show/hide event
    For Each item As BaseForm2 In _items
      AddHandler item.Expanded, AddressOf OnItemExpanded
      AddHandler item.Collapsed, AddressOf OnItemCollapsed
    Next

    For Each item As BaseForm2 In _items
      AddHandler item.Animated, AddressOf OnItemAnimated
      AddHandler item.Shown, AddressOf OnItemShown
    Next
  End Sub
  Private Sub OnItemExpanded(ByVal sender As Object, ByVal e As EventArgs)
    Modified = True
    RepositionAfter(CType(sender, BaseForm2))
  End Sub
  ''' <summary>
  ''' Each item after the changed one is placed ItemSpacing below its predecessor's current bottom.
  ''' Because the loop runs in list order, the predecessor has already moved. For example, if item 0
  ''' grows to Y=24 with height 80, item 1 moves to 106.
  ''' </summary>
  Private Sub RepositionAfter(ByVal changed As BaseForm2)
    For Each item As BaseForm2 In _items
      If _items.IndexOf(item) > _items.IndexOf(changed) Then
        Dim x As Integer = item.Location.X
        Dim previous As BaseForm2 = _items(_items.IndexOf(item) - 1)
        Dim bottom As Integer = previous.Location.Y + previous.Size.Height

        item.Location = New Point(x, bottom + ItemSpacing)
      End If
    Next
  End Sub
  Private Sub OnItemCollapsed(ByVal sender As Object, ByVal e As EventArgs)
    Modified = True

    ' With AutoExpand on, collapsing any item expands again every item whose ShowBorder is false,
    ' before the later items are repositioned.
    If AutoExpand Then
      ExpandItems()
    End If

    RepositionAfter(CType(sender, BaseForm2))
  End Sub
  Private Sub OnItemAnimated(ByVal sender As Object, ByVal e As EventArgs)
    ' The animated item is both the sender and the item carried in the event args. Modified is
    ' then cleared and all titles are refreshed.
    RaiseEvent StateChanged(sender, New FormEventArgs(CType(sender, BaseForm2)))

    Modified = False

    For Each item As BaseForm2 In _items
      item.RefreshTitle()
    Next
  End Sub
  Private Sub OnItemShown(ByVal sender As Object, ByVal e As EventArgs)
    Modified = False
  End Sub
  Private Property AutoExpand As Boolean
    Get
      Return _autoExpand
    End Get
    Set(value As Boolean)
      _autoExpand = value
    End Set
  End Property
  Private Sub ExpandItems()
    For Each item As BaseForm2 In _items
      If Not item.ShowBorder Then
        item.Expand()
      End If
    Next
  End Sub

  Public Property Modified As Boolean
    Get
      Return _modified
    End Get
    Set(value As Boolean)
      _modified = value
    End Set
  End Property

  Private Sub SectionPanel_SizeChanged(ByVal sender As Object, ByVal e As EventArgs)
  End Sub

  Private Sub SectionPanel_Resize(ByVal sender As Object, ByVal e As EventArgs)
    TitleLabel.Size = New Size(Me.Width, TitleLabel.Height)
  End Sub
  Private Sub SectionPanel_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
    If ShowCornerImage AndAlso Not CornerImage Is Nothing Then
      ' Draws the image in the bottom-right corner of the panel.
      e.Graphics.DrawImage(CornerImage, Me.Width - CornerImageWidth, Me.Height - CornerImageHeight)
    End If
  End Sub

  ''' <summary>
  ''' Implements IToggleable.Enabled, and ApplyToItems uses it as a done flag.
  ''' </summary>
  Public Property Selected As Boolean Implements IToggleable.Enabled
    Get
      Return _selected
    End Get
    Set(value As Boolean)
      _selected = value
    End Set
  End Property

  Public Sub ApplyToItems() Implements IToggleable.Apply
    ' The early return means the items are applied only once until Selected is set back to False.
    If Selected Then
      Return
    End If

    Dim toggle As IToggleable
    For Each item As BaseForm2 In _items
      toggle = TryCast(item, IToggleable)
      ' Only items that implement IToggleable and are not yet enabled are applied, and then they
      ' are marked enabled so later calls skip them.
      If Not toggle Is Nothing AndAlso Not toggle.Enabled Then
        toggle.Apply()
        toggle.Enabled = True
      End If
    Next

    Selected = True
  End Sub

  Public Sub RefreshItems()
    For Each item As BaseForm2 In _items
      RefreshRecursive(item)
    Next
  End Sub
  ''' <summary>
  ''' Depth-first: a control is refreshed before its children, down through the whole control tree.
  ''' </summary>
  Private Shared Sub RefreshRecursive(ByVal target As Control)
    Dim refreshable As Interfaces.IRefreshable = TryCast(target, Interfaces.IRefreshable)
    If Not refreshable Is Nothing Then
      refreshable.RefreshValue()
    End If

    For Each child As Control In target.Controls
      RefreshRecursive(child)
    Next
  End Sub
End Class
