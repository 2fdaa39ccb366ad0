Partial Class ProcessTreeForm

    Private components As System.ComponentModel.IContainer
    Private _treeImages As System.Windows.Forms.ImageList
    Public _menuImages As System.Windows.Forms.ImageList
    Public _processTree As DevExpress.XtraTreeList.TreeList
    Private _barManager As DevExpress.XtraBars.BarManager
    Private _toolsBar As DevExpress.XtraBars.Bar
    Private _mainMenuBar As DevExpress.XtraBars.Bar
    Private _barDockControl1 As DevExpress.XtraBars.BarDockControl
    Private _barDockControl2 As DevExpress.XtraBars.BarDockControl
    Private _barDockControl3 As DevExpress.XtraBars.BarDockControl
    Private _barDockControl4 As DevExpress.XtraBars.BarDockControl
    Private _refreshButton As DevExpress.XtraBars.BarButtonItem
    Private _lookupButton As DevExpress.XtraBars.BarButtonItem
    Private _propertiesButton As DevExpress.XtraBars.BarButtonItem
    Private _prioritySubMenu As DevExpress.XtraBars.BarSubItem
    Private _endProcessSubMenu As DevExpress.XtraBars.BarSubItem
    Private _priorityButton3 As DevExpress.XtraBars.BarButtonItem
    Private _priorityButton5 As DevExpress.XtraBars.BarButtonItem
    Private _priorityButton4 As DevExpress.XtraBars.BarButtonItem
    Private _priorityButton1 As DevExpress.XtraBars.BarButtonItem
    Private _priorityButton2 As DevExpress.XtraBars.BarButtonItem
    Private _priorityButton6 As DevExpress.XtraBars.BarButtonItem
    Private _endProcessButton As DevExpress.XtraBars.BarButtonItem
    Private _endTreeButton As DevExpress.XtraBars.BarButtonItem
    Private _spareListSubMenu As DevExpress.XtraBars.BarSubItem
    Private _spareShowListButton As DevExpress.XtraBars.BarButtonItem
    Private _spareAddToListButton As DevExpress.XtraBars.BarButtonItem
    Private _spareEndListButton As DevExpress.XtraBars.BarButtonItem
    Private _barController As DevExpress.XtraBars.BarAndDockingController
    Private _endListSubMenu As DevExpress.XtraBars.BarSubItem
    Private _showListButton As DevExpress.XtraBars.BarButtonItem
    Private _addToListButton As DevExpress.XtraBars.BarButtonItem
    Private _endListButton As DevExpress.XtraBars.BarButtonItem
    Private _detailsLabel As System.Windows.Forms.Label
    Private _verifyButton As DevExpress.XtraBars.BarButtonItem
    Private _warningLabel As System.Windows.Forms.Label
    Private _column0 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private _column6 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private _column1 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private _column2 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private _column3 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private _column8 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private _column4 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private _column5 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private _column9 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private _column7 As DevExpress.XtraTreeList.Columns.TreeListColumn

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (Me.components Is Nothing) Then Me.components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(ProcessTreeForm))

        Me._processTree = New DevExpress.XtraTreeList.TreeList()
        Me._column0 = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me._column1 = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me._column2 = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me._column3 = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me._column4 = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me._column5 = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me._column6 = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me._column7 = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me._column8 = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me._column9 = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me._treeImages = New System.Windows.Forms.ImageList(Me.components)
        Me._menuImages = New System.Windows.Forms.ImageList(Me.components)
        Me._barManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me._toolsBar = New DevExpress.XtraBars.Bar
        Me._refreshButton = New DevExpress.XtraBars.BarButtonItem
        Me._lookupButton = New DevExpress.XtraBars.BarButtonItem
        Me._propertiesButton = New DevExpress.XtraBars.BarButtonItem
        Me._prioritySubMenu = New DevExpress.XtraBars.BarSubItem
        Me._priorityButton1 = New DevExpress.XtraBars.BarButtonItem
        Me._priorityButton2 = New DevExpress.XtraBars.BarButtonItem
        Me._priorityButton3 = New DevExpress.XtraBars.BarButtonItem
        Me._priorityButton4 = New DevExpress.XtraBars.BarButtonItem
        Me._priorityButton5 = New DevExpress.XtraBars.BarButtonItem
        Me._priorityButton6 = New DevExpress.XtraBars.BarButtonItem
        Me._endProcessSubMenu = New DevExpress.XtraBars.BarSubItem
        Me._endProcessButton = New DevExpress.XtraBars.BarButtonItem
        Me._endTreeButton = New DevExpress.XtraBars.BarButtonItem
        Me._endListSubMenu = New DevExpress.XtraBars.BarSubItem
        Me._showListButton = New DevExpress.XtraBars.BarButtonItem
        Me._addToListButton = New DevExpress.XtraBars.BarButtonItem
        Me._endListButton = New DevExpress.XtraBars.BarButtonItem
        Me._verifyButton = New DevExpress.XtraBars.BarButtonItem
        Me._mainMenuBar = New DevExpress.XtraBars.Bar
        Me._barController = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me._barDockControl1 = New DevExpress.XtraBars.BarDockControl
        Me._barDockControl2 = New DevExpress.XtraBars.BarDockControl
        Me._barDockControl3 = New DevExpress.XtraBars.BarDockControl
        Me._barDockControl4 = New DevExpress.XtraBars.BarDockControl
        Me._spareListSubMenu = New DevExpress.XtraBars.BarSubItem
        Me._spareShowListButton = New DevExpress.XtraBars.BarButtonItem
        Me._spareAddToListButton = New DevExpress.XtraBars.BarButtonItem
        Me._spareEndListButton = New DevExpress.XtraBars.BarButtonItem
        Me._detailsLabel = New System.Windows.Forms.Label
        Me._warningLabel = New System.Windows.Forms.Label
        CType(Me._processTree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._barManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._barController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Size = New System.Drawing.Size(909, 18)
        '
        '_processTree
        '
        Me._processTree.AccessibleRole = System.Windows.Forms.AccessibleRole.ScrollBar
        Me._processTree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._processTree.Appearance.Empty.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._processTree.Appearance.Empty.BackColor2 = System.Drawing.Color.White
        Me._processTree.Appearance.Empty.Options.UseBackColor = True
        Me._processTree.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me._processTree.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me._processTree.Appearance.EvenRow.Options.UseBackColor = True
        Me._processTree.Appearance.EvenRow.Options.UseForeColor = True
        Me._processTree.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me._processTree.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me._processTree.Appearance.FocusedCell.Options.UseBackColor = True
        Me._processTree.Appearance.FocusedCell.Options.UseForeColor = True
        Me._processTree.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(194, Byte), Integer))
        Me._processTree.Appearance.FocusedRow.ForeColor = System.Drawing.Color.Black
        Me._processTree.Appearance.FocusedRow.Options.UseBackColor = True
        Me._processTree.Appearance.FocusedRow.Options.UseForeColor = True
        Me._processTree.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(66, Byte), Integer))
        Me._processTree.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(66, Byte), Integer))
        Me._processTree.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me._processTree.Appearance.FooterPanel.Options.UseBackColor = True
        Me._processTree.Appearance.FooterPanel.Options.UseBorderColor = True
        Me._processTree.Appearance.FooterPanel.Options.UseForeColor = True
        Me._processTree.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(66, Byte), Integer))
        Me._processTree.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(66, Byte), Integer))
        Me._processTree.Appearance.GroupButton.Options.UseBackColor = True
        Me._processTree.Appearance.GroupButton.Options.UseBorderColor = True
        Me._processTree.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(95, Byte), Integer))
        Me._processTree.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(95, Byte), Integer))
        Me._processTree.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me._processTree.Appearance.GroupFooter.Options.UseBackColor = True
        Me._processTree.Appearance.GroupFooter.Options.UseBorderColor = True
        Me._processTree.Appearance.GroupFooter.Options.UseForeColor = True
        Me._processTree.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(95, Byte), Integer))
        Me._processTree.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(95, Byte), Integer))
        Me._processTree.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me._processTree.Appearance.HeaderPanel.Options.UseBackColor = True
        Me._processTree.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me._processTree.Appearance.HeaderPanel.Options.UseForeColor = True
        Me._processTree.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.Gainsboro
        Me._processTree.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me._processTree.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me._processTree.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me._processTree.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(175, Byte), Integer))
        Me._processTree.Appearance.HorzLine.Options.UseBackColor = True
        Me._processTree.Appearance.OddRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._processTree.Appearance.OddRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._processTree.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me._processTree.Appearance.OddRow.Options.UseBackColor = True
        Me._processTree.Appearance.OddRow.Options.UseBorderColor = True
        Me._processTree.Appearance.OddRow.Options.UseForeColor = True
        Me._processTree.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me._processTree.Appearance.Preview.Font = New System.Drawing.Font("Tahoma", 7.5!)
        Me._processTree.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me._processTree.Appearance.Preview.Options.UseBackColor = True
        Me._processTree.Appearance.Preview.Options.UseFont = True
        Me._processTree.Appearance.Preview.Options.UseForeColor = True
        Me._processTree.Appearance.Row.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._processTree.Appearance.Row.BorderColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._processTree.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me._processTree.Appearance.Row.Options.UseBackColor = True
        Me._processTree.Appearance.Row.Options.UseBorderColor = True
        Me._processTree.Appearance.Row.Options.UseForeColor = True
        Me._processTree.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me._processTree.Appearance.SelectedRow.ForeColor = System.Drawing.Color.Black
        Me._processTree.Appearance.SelectedRow.Options.UseBackColor = True
        Me._processTree.Appearance.SelectedRow.Options.UseForeColor = True
        Me._processTree.Appearance.TreeLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me._processTree.Appearance.TreeLine.Options.UseBackColor = True
        Me._processTree.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(175, Byte), Integer))
        Me._processTree.Appearance.VertLine.Options.UseBackColor = True
        Me._processTree.BestFitVisibleOnly = True
        Me._processTree.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me._column0, Me._column1, Me._column2, Me._column3, Me._column4, Me._column5, Me._column6, Me._column7, Me._column8, Me._column9})
        Me._processTree.ColumnsImageList = Me._treeImages
        Me._processTree.Location = New System.Drawing.Point(3, 69)
        Me._processTree.LookAndFeel.SkinName = "Tahoma"
        Me._processTree.LookAndFeel.UseDefaultLookAndFeel = False
        Me._processTree.Name = "Tahoma"
        Me._processTree.OptionsBehavior.Editable = False
        Me._processTree.OptionsSelection.EnableAppearanceFocusedCell = False
        Me._processTree.OptionsView.EnableAppearanceEvenRow = True
        Me._processTree.OptionsView.EnableAppearanceOddRow = True
        Me._processTree.SelectImageList = Me._treeImages
        Me._processTree.Size = New System.Drawing.Size(903, 362)
        Me._processTree.TabIndex = 6
        Me._processTree.TreeLineStyle = DevExpress.XtraTreeList.LineStyle.Percent50
        AddHandler Me._processTree.NodeCellStyle, New DevExpress.XtraTreeList.GetCustomNodeCellStyleEventHandler(AddressOf Me.ProcessTree_NodeCellStyle)
        AddHandler Me._processTree.FocusedNodeChanged, New DevExpress.XtraTreeList.FocusedNodeChangedEventHandler(AddressOf Me.ProcessTree_FocusedNodeChanged)
        AddHandler Me._processTree.DoubleClick, New System.EventHandler(AddressOf Me.ShowProcessDetails)
        AddHandler Me._processTree.NodeChanged, New DevExpress.XtraTreeList.NodeChangedEventHandler(AddressOf Me.ProcessTree_NodeChanged)
        '
        '_column0
        '
        Me._column0.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me._column0.AppearanceHeader.Options.UseForeColor = True
        Me._column0.AppearanceHeader.Options.UseTextOptions = True
        Me._column0.Caption = Localizator.SG.Get(1714, "Tahoma")
        Me._column0.FieldName = "Tahoma"
        Me._column0.Name = "Tahoma"
        Me._column0.UnboundType = DevExpress.XtraTreeList.Data.UnboundColumnType.[String]
        Me._column0.Visible = True
        Me._column0.VisibleIndex = 0
        Me._column0.Width = 206
        '
        '_column1
        '
        Me._column1.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me._column1.AppearanceHeader.Options.UseForeColor = True
        Me._column1.Caption = Localizator.SG.Get(1734, "Tahoma")
        Me._column1.FieldName = "Tahoma"
        Me._column1.Name = "Tahoma"
        Me._column1.Visible = True
        Me._column1.VisibleIndex = 1
        Me._column1.Width = 32
        '
        '_column2
        '
        Me._column2.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me._column2.AppearanceHeader.Options.UseForeColor = True
        Me._column2.Caption = Localizator.SG.Get(1735, "Tahoma")
        Me._column2.FieldName = "Tahoma"
        Me._column2.Name = "Tahoma"
        Me._column2.Visible = True
        Me._column2.VisibleIndex = 2
        Me._column2.Width = 57
        '
        '_column3
        '
        Me._column3.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me._column3.AppearanceHeader.Options.UseForeColor = True
        Me._column3.Caption = Localizator.SG.Get(1736, "Tahoma")
        Me._column3.FieldName = "Tahoma"
        Me._column3.Name = "Tahoma"
        Me._column3.Visible = True
        Me._column3.VisibleIndex = 3
        Me._column3.Width = 83
        '
        '_column4
        '
        Me._column4.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me._column4.AppearanceHeader.Options.UseForeColor = True
        Me._column4.Caption = Localizator.SG.Get(1737, "Tahoma")
        Me._column4.FieldName = "Tahoma"
        Me._column4.Name = "Tahoma"
        Me._column4.Visible = True
        Me._column4.VisibleIndex = 4
        Me._column4.Width = 53
        '
        '_column5
        '
        Me._column5.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me._column5.AppearanceHeader.Options.UseForeColor = True
        Me._column5.Caption = Localizator.SG.Get(1738, "Tahoma")
        Me._column5.FieldName = "Tahoma"
        Me._column5.Name = "Tahoma"
        Me._column5.Visible = True
        Me._column5.VisibleIndex = 5
        Me._column5.Width = 206
        '
        '_column6
        '
        Me._column6.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me._column6.AppearanceHeader.Options.UseForeColor = True
        Me._column6.Caption = Localizator.SG.Get(1739, "Tahoma")
        Me._column6.FieldName = "Tahoma"
        Me._column6.Name = "Tahoma"
        Me._column6.Visible = True
        Me._column6.VisibleIndex = 6
        Me._column6.Width = 20
        '
        '_column7
        '
        Me._column7.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me._column7.AppearanceHeader.Options.UseForeColor = True
        Me._column7.Caption = Localizator.SG.Get(1740, "Tahoma")
        Me._column7.FieldName = "Tahoma"
        Me._column7.Name = "Tahoma"
        Me._column7.Visible = True
        Me._column7.VisibleIndex = 7
        Me._column7.Width = 20
        '
        '_column8
        '
        Me._column8.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me._column8.AppearanceHeader.Options.UseForeColor = True
        Me._column8.Caption = Localizator.SG.Get(1707, "Tahoma")
        Me._column8.FieldName = "Tahoma"
        Me._column8.Name = "Tahoma"
        Me._column8.Visible = True
        Me._column8.VisibleIndex = 8
        Me._column8.Width = 122
        '
        '_column9
        '
        Me._column9.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me._column9.AppearanceHeader.Options.UseForeColor = True
        Me._column9.Caption = Localizator.SG.Get(1741, "Tahoma")
        Me._column9.FieldName = "Tahoma"
        Me._column9.Name = "Tahoma"
        Me._column9.Visible = True
        Me._column9.VisibleIndex = 9
        Me._column9.Width = 83
        '
        '_treeImages
        '
        Me._treeImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me._treeImages.ImageSize = New System.Drawing.Size(16, 16)
        Me._treeImages.TransparentColor = System.Drawing.Color.Transparent
        '
        '_menuImages
        '
        Me._menuImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me._menuImages.ImageSize = New System.Drawing.Size(16, 16)
        Me._menuImages.TransparentColor = System.Drawing.Color.Transparent
        '
        '_barManager
        '
        Me._barManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me._toolsBar, Me._mainMenuBar})
        Me._barManager.Controller = Me._barController
        Me._barManager.DockControls.Add(Me._barDockControl1)
        Me._barManager.DockControls.Add(Me._barDockControl2)
        Me._barManager.DockControls.Add(Me._barDockControl3)
        Me._barManager.DockControls.Add(Me._barDockControl4)
        Me._barManager.Form = Me
        Me._barManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me._refreshButton, Me._lookupButton, Me._propertiesButton, Me._prioritySubMenu, Me._endProcessSubMenu, Me._priorityButton3, Me._priorityButton5, Me._priorityButton4, Me._priorityButton1, Me._priorityButton2, Me._priorityButton6, Me._endProcessButton, Me._endTreeButton, Me._spareListSubMenu, Me._spareShowListButton, Me._spareAddToListButton, Me._spareEndListButton, Me._endListSubMenu, Me._showListButton, Me._addToListButton, Me._endListButton, Me._verifyButton})
        Me._barManager.MainMenu = Me._mainMenuBar
        Me._barManager.MaxItemId = 27
        '
        '_toolsBar
        '
        Me._toolsBar.BarName = Localizator.SG.Get(1081, "Tahoma")
        Me._toolsBar.DockCol = 0
        Me._toolsBar.DockRow = 1
        Me._toolsBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me._toolsBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me._refreshButton, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me._lookupButton, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me._propertiesButton, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me._prioritySubMenu, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me._endProcessSubMenu, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me._verifyButton, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me._toolsBar.Text = Localizator.SG.Get(1081, "Tahoma")
        '
        '_refreshButton
        '
        Me._refreshButton.Caption = Localizator.SG.Get(1243, "Tahoma")
        Me._refreshButton.Glyph = CType(resources.GetObject("Tahoma"), System.Drawing.Image)
        Me._refreshButton.Id = 0
        Me._refreshButton.Name = "Tahoma"
        AddHandler Me._refreshButton.ItemClick, New DevExpress.XtraBars.ItemClickEventHandler(AddressOf Me.RefreshButton_ItemClick)
        '
        '_lookupButton
        '
        Me._lookupButton.Caption = Localizator.SG.Get(1694, "Tahoma")
        Me._lookupButton.Glyph = CType(resources.GetObject("Tahoma"), System.Drawing.Image)
        Me._lookupButton.Id = 1
        Me._lookupButton.Name = "Tahoma"
        AddHandler Me._lookupButton.ItemClick, New DevExpress.XtraBars.ItemClickEventHandler(AddressOf Me.LookupButton_ItemClick)
        '
        '_propertiesButton
        '
        Me._propertiesButton.Caption = Localizator.SG.Get(1236, "Tahoma")
        Me._propertiesButton.Glyph = CType(resources.GetObject("Tahoma"), System.Drawing.Image)
        Me._propertiesButton.Id = 2
        Me._propertiesButton.Name = "Tahoma"
        AddHandler Me._propertiesButton.ItemClick, New DevExpress.XtraBars.ItemClickEventHandler(AddressOf Me.PropertiesButton_ItemClick)
        '
        '_prioritySubMenu
        '
        Me._prioritySubMenu.Caption = Localizator.SG.Get(1742, "Tahoma")
        Me._prioritySubMenu.Glyph = CType(resources.GetObject("Tahoma"), System.Drawing.Image)
        Me._prioritySubMenu.Id = 4
        Me._prioritySubMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me._priorityButton1), New DevExpress.XtraBars.LinkPersistInfo(Me._priorityButton2), New DevExpress.XtraBars.LinkPersistInfo(Me._priorityButton3), New DevExpress.XtraBars.LinkPersistInfo(Me._priorityButton4), New DevExpress.XtraBars.LinkPersistInfo(Me._priorityButton5), New DevExpress.XtraBars.LinkPersistInfo(Me._priorityButton6)})
        Me._prioritySubMenu.Name = "Tahoma"
        '
        '_priorityButton1
        '
        Me._priorityButton1.Caption = Localizator.SG.Get(1720, "Tahoma")
        Me._priorityButton1.Id = 9
        Me._priorityButton1.Name = "Tahoma"
        AddHandler Me._priorityButton1.ItemClick, New DevExpress.XtraBars.ItemClickEventHandler(AddressOf Me.PriorityButton1_ItemClick)
        '
        '_priorityButton2
        '
        Me._priorityButton2.Caption = Localizator.SG.Get(1719, "Tahoma")
        Me._priorityButton2.Id = 10
        Me._priorityButton2.Name = "Tahoma"
        AddHandler Me._priorityButton2.ItemClick, New DevExpress.XtraBars.ItemClickEventHandler(AddressOf Me.PriorityButton2_ItemClick)
        '
        '_priorityButton3
        '
        Me._priorityButton3.Caption = Localizator.SG.Get(1718, "Tahoma")
        Me._priorityButton3.Id = 6
        Me._priorityButton3.Name = "Tahoma"
        AddHandler Me._priorityButton3.ItemClick, New DevExpress.XtraBars.ItemClickEventHandler(AddressOf Me.PriorityButton3_ItemClick)
        '
        '_priorityButton4
        '
        Me._priorityButton4.Caption = Localizator.SG.Get(1717, "Tahoma")
        Me._priorityButton4.Id = 8
        Me._priorityButton4.Name = "Tahoma"
        AddHandler Me._priorityButton4.ItemClick, New DevExpress.XtraBars.ItemClickEventHandler(AddressOf Me.PriorityButton4_ItemClick)
        '
        '_priorityButton5
        '
        Me._priorityButton5.Caption = Localizator.SG.Get(1716, "Tahoma")
        Me._priorityButton5.Id = 7
        Me._priorityButton5.Name = "Tahoma"
        AddHandler Me._priorityButton5.ItemClick, New DevExpress.XtraBars.ItemClickEventHandler(AddressOf Me.PriorityButton5_ItemClick)
        '
        '_priorityButton6
        '
        Me._priorityButton6.Caption = Localizator.SG.Get(1715, "Tahoma")
        Me._priorityButton6.Id = 11
        Me._priorityButton6.Name = "Tahoma"
        AddHandler Me._priorityButton6.ItemClick, New DevExpress.XtraBars.ItemClickEventHandler(AddressOf Me.PriorityButton6_ItemClick)
        '
        '_endProcessSubMenu
        '
        Me._endProcessSubMenu.Caption = Localizator.SG.Get(1721, Localizator.SG.Get(1721, "Tahoma"))
        Me._endProcessSubMenu.Glyph = CType(resources.GetObject("Tahoma"), System.Drawing.Image)
        Me._endProcessSubMenu.Id = 5
        Me._endProcessSubMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me._endProcessButton), New DevExpress.XtraBars.LinkPersistInfo(Me._endTreeButton), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me._endListSubMenu, False)})
        Me._endProcessSubMenu.Name = "Tahoma"
        '
        '_endProcessButton
        '
        Me._endProcessButton.Caption = Localizator.SG.Get(1721, Localizator.SG.Get(1721, "Tahoma"))
        Me._endProcessButton.Id = 12
        Me._endProcessButton.Name = "Tahoma"
        AddHandler Me._endProcessButton.ItemClick, New DevExpress.XtraBars.ItemClickEventHandler(AddressOf Me.EndProcessButton_ItemClick)
        '
        '_endTreeButton
        '
        Me._endTreeButton.Caption = Localizator.SG.Get(1743, "Tahoma")
        Me._endTreeButton.Id = 13
        Me._endTreeButton.Name = "Tahoma"
        AddHandler Me._endTreeButton.ItemClick, New DevExpress.XtraBars.ItemClickEventHandler(AddressOf Me.EndTreeButton_ItemClick)
        '
        '_endListSubMenu
        '
        Me._endListSubMenu.Caption = Localizator.SG.Get(1744, Localizator.SG.Get(1744, "Tahoma"))
        Me._endListSubMenu.Id = 21
        Me._endListSubMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me._showListButton), New DevExpress.XtraBars.LinkPersistInfo(Me._addToListButton), New DevExpress.XtraBars.LinkPersistInfo(Me._endListButton)})
        Me._endListSubMenu.Name = "Tahoma"
        '
        '_showListButton
        '
        Me._showListButton.Caption = Localizator.SG.Get(1745, Localizator.SG.Get(1745, "Tahoma"))
        Me._showListButton.Id = 22
        Me._showListButton.Name = "Tahoma"
        AddHandler Me._showListButton.ItemClick, New DevExpress.XtraBars.ItemClickEventHandler(AddressOf Me.ShowListButton_ItemClick)
        '
        '_addToListButton
        '
        Me._addToListButton.Caption = Localizator.SG.Get(1746, Localizator.SG.Get(1746, "Tahoma"))
        Me._addToListButton.Id = 23
        Me._addToListButton.Name = "Tahoma"
        AddHandler Me._addToListButton.ItemClick, New DevExpress.XtraBars.ItemClickEventHandler(AddressOf Me.AddToListButton_ItemClick)
        '
        '_endListButton
        '
        Me._endListButton.Caption = Localizator.SG.Get(1747, "Tahoma")
        Me._endListButton.Id = 24
        Me._endListButton.Name = "Tahoma"
        AddHandler Me._endListButton.ItemClick, New DevExpress.XtraBars.ItemClickEventHandler(AddressOf Me.EndListButton_ItemClick)
        '
        '_verifyButton
        '
        Me._verifyButton.Caption = Localizator.SG.Get(1696, "Tahoma")
        Me._verifyButton.Glyph = CType(resources.GetObject("Tahoma"), System.Drawing.Image)
        Me._verifyButton.Id = 25
        Me._verifyButton.Name = "Tahoma"
        AddHandler Me._verifyButton.ItemClick, New DevExpress.XtraBars.ItemClickEventHandler(AddressOf Me.VerifyButton_ItemClick)
        '
        '_mainMenuBar
        '
        Me._mainMenuBar.BarName = Localizator.SG.Get(1252, "Tahoma")
        Me._mainMenuBar.DockCol = 0
        Me._mainMenuBar.DockRow = 0
        Me._mainMenuBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me._mainMenuBar.OptionsBar.MultiLine = True
        Me._mainMenuBar.OptionsBar.UseWholeRow = True
        Me._mainMenuBar.Text = Localizator.SG.Get(1252, "Tahoma")
        '
        '_barController
        '
        Me._barController.LookAndFeel.SkinName = "Tahoma"
        Me._barController.LookAndFeel.UseDefaultLookAndFeel = False
        Me._barController.PropertiesBar.AllowLinkLighting = False
        '
        '_spareListSubMenu
        '
        Me._spareListSubMenu.Caption = Localizator.SG.Get(1744, Localizator.SG.Get(1744, "Tahoma"))
        Me._spareListSubMenu.Id = 16
        Me._spareListSubMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me._spareShowListButton), New DevExpress.XtraBars.LinkPersistInfo(Me._spareAddToListButton), New DevExpress.XtraBars.LinkPersistInfo(Me._spareEndListButton)})
        Me._spareListSubMenu.Name = "Tahoma"
        '
        '_spareShowListButton
        '
        Me._spareShowListButton.Caption = Localizator.SG.Get(1745, Localizator.SG.Get(1745, "Tahoma"))
        Me._spareShowListButton.Id = 17
        Me._spareShowListButton.Name = "Tahoma"
        '
        '_spareAddToListButton
        '
        Me._spareAddToListButton.Caption = Localizator.SG.Get(1746, Localizator.SG.Get(1746, "Tahoma"))
        Me._spareAddToListButton.Id = 18
        Me._spareAddToListButton.Name = "Tahoma"
        '
        '_spareEndListButton
        '
        Me._spareEndListButton.Caption = Localizator.SG.Get(1747, "Tahoma")
        Me._spareEndListButton.Id = 19
        Me._spareEndListButton.Name = "Tahoma"
        '
        '_detailsLabel
        '
        Me._detailsLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._detailsLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._detailsLabel.ForeColor = System.Drawing.Color.Navy
        Me._detailsLabel.Location = New System.Drawing.Point(3, 434)
        Me._detailsLabel.Name = "Tahoma"
        Me._detailsLabel.Size = New System.Drawing.Size(903, 49)
        Me._detailsLabel.TabIndex = 8
        Me._detailsLabel.Text = Localizator.SG.Get(1748, "Tahoma")
        '
        '_warningLabel
        '
        Me._warningLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._warningLabel.ForeColor = System.Drawing.Color.Red
        Me._warningLabel.Location = New System.Drawing.Point(0, 488)
        Me._warningLabel.Name = "Tahoma"
        Me._warningLabel.Size = New System.Drawing.Size(903, 27)
        Me._warningLabel.TabIndex = 10
        Me._warningLabel.Text = resources.GetString("Tahoma")
        '
        'ProcessTreeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me._warningLabel)
        Me.Controls.Add(Me._detailsLabel)
        Me.Controls.Add(Me._processTree)
        Me.Controls.Add(Me._barDockControl3)
        Me.Controls.Add(Me._barDockControl4)
        Me.Controls.Add(Me._barDockControl2)
        Me.Controls.Add(Me._barDockControl1)
        Me.Name = "Tahoma"
        Me.Size = New System.Drawing.Size(909, 519)
        AddHandler Me.Paint, New System.Windows.Forms.PaintEventHandler(AddressOf Me.ProcessTreeForm_Paint)
        Me.Controls.SetChildIndex(Me._barDockControl1, 0)
        Me.Controls.SetChildIndex(Me._barDockControl2, 0)
        Me.Controls.SetChildIndex(Me._barDockControl4, 0)
        Me.Controls.SetChildIndex(Me._barDockControl3, 0)
        Me.Controls.SetChildIndex(Me._processTree, 0)
        Me.Controls.SetChildIndex(Me._detailsLabel, 0)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        Me.Controls.SetChildIndex(Me._warningLabel, 0)
        CType(Me._processTree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._barManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._barController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
