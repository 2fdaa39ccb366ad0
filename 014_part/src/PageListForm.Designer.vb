Partial Class PageListForm
    Inherits CollapsiblePanel

    '---------------------------------------------------------------------------
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Me.components IsNot Nothing Then
                Me.components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub


#Region "Component Designer generated code"

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    Private gridControl As DevExpress.XtraGrid.GridControl
    Private gridView As DevExpress.XtraGrid.Views.Grid.GridView
    Private idColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private pictureColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private programColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private pictureEdit As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Private startupColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private groupColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private pathColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private enabledColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private directoryColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private barManager As DevExpress.XtraBars.BarManager
    Private toolBar As DevExpress.XtraBars.Bar
    Private mainMenuBar As DevExpress.XtraBars.Bar
    Private m_SkinController As DevExpress.XtraBars.BarAndDockingController
    Private barDockControlTop As DevExpress.XtraBars.BarDockControl
    Private barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Private barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Private barDockControlRight As DevExpress.XtraBars.BarDockControl
    Private refreshButton As DevExpress.XtraBars.BarButtonItem
    Private detailsButton As DevExpress.XtraBars.BarButtonItem
    Private deleteButton As DevExpress.XtraBars.BarButtonItem
    Private openButton As DevExpress.XtraBars.BarButtonItem

    'NOTE: The following procedure is required by the Component Designer.
    'It can be modified using the Component Designer.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager
        resources = New System.ComponentModel.ComponentResourceManager(GetType(PageListForm)) 'Retrieve resources from executable.
        Me.gridControl = New DevExpress.XtraGrid.GridControl
        Me.gridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.idColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.pictureColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.pictureEdit = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
        Me.programColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.startupColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.groupColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.pathColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.enabledColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.directoryColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.barManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.toolBar = New DevExpress.XtraBars.Bar
        Me.refreshButton = New DevExpress.XtraBars.BarButtonItem
        Me.detailsButton = New DevExpress.XtraBars.BarButtonItem
        Me.deleteButton = New DevExpress.XtraBars.BarButtonItem
        Me.openButton = New DevExpress.XtraBars.BarButtonItem
        Me.mainMenuBar = New DevExpress.XtraBars.Bar
        Me.m_SkinController = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        CType(Me.gridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.barManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_SkinController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.ForeColor = System.Drawing.Color.SteelBlue
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Size = New System.Drawing.Size(900, 18)
        Me.TitleLabel.Text = Localizator.SG.Get(1094, Localizator.SG.Get(1094, Module1.DecodeString("", 3)))
        '
        'gridControl
        '
        Me.gridControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gridControl.Location = New System.Drawing.Point(3, 68)
        Me.gridControl.LookAndFeel.SkinName = Module1.DecodeString("", 3)
        Me.gridControl.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gridControl.MainView = Me.gridView
        Me.gridControl.Name = Module1.DecodeString("", 3)
        Me.gridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.pictureEdit})
        Me.gridControl.Size = New System.Drawing.Size(894, 342)
        Me.gridControl.TabIndex = 9
        Me.gridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridView})
        '
        'gridView
        '
        Me.gridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.idColumn, Me.pictureColumn, Me.programColumn, Me.startupColumn, Me.groupColumn, Me.pathColumn, Me.enabledColumn, Me.directoryColumn})
        Me.gridView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.gridView.GridControl = Me.gridControl
        Me.gridView.Name = Module1.DecodeString("", 3)
        Me.gridView.OptionsCustomization.AllowColumnMoving = False
        Me.gridView.OptionsCustomization.AllowFilter = False
        Me.gridView.OptionsCustomization.AllowSort = False
        Me.gridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gridView.OptionsView.ShowGroupPanel = False
        Me.gridView.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowForFocusedRow
        AddHandler Me.gridView.CustomUnboundColumnData, AddressOf Me.GridView_CustomUnboundColumnData
        AddHandler Me.gridView.CellValueChanging, AddressOf Me.GridView_CellValueChanging
        AddHandler Me.gridView.DoubleClick, AddressOf Me.GridView_DoubleClick
        '
        'idColumn
        '
        Me.idColumn.AppearanceCell.ForeColor = System.Drawing.Color.Navy
        Me.idColumn.AppearanceCell.Options.UseForeColor = True
        Me.idColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.idColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.idColumn.Caption = Localizator.SG.Get(1238, Localizator.SG.Get(1238, Module1.DecodeString("", 3)))
        Me.idColumn.FieldName = Localizator.SG.Get(1238, Localizator.SG.Get(1238, Module1.DecodeString("", 3)))
        Me.idColumn.Name = Localizator.SG.Get(1238, Localizator.SG.Get(1238, Module1.DecodeString("", 3)))
        Me.idColumn.OptionsColumn.AllowEdit = False
        Me.idColumn.OptionsColumn.ReadOnly = True
        Me.idColumn.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.idColumn.Visible = True
        Me.idColumn.VisibleIndex = 0
        Me.idColumn.Width = 43
        '
        'pictureColumn
        '
        Me.pictureColumn.AppearanceCell.ForeColor = System.Drawing.Color.Navy
        Me.pictureColumn.AppearanceCell.Options.UseForeColor = True
        Me.pictureColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.pictureColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.pictureColumn.Caption = Localizator.SG.Get(1250, Localizator.SG.Get(1250, Module1.DecodeString("", 3)))
        Me.pictureColumn.ColumnEdit = Me.pictureEdit
        Me.pictureColumn.FieldName = Localizator.SG.Get(1250, Localizator.SG.Get(1250, Module1.DecodeString("", 3)))
        Me.pictureColumn.Name = Localizator.SG.Get(1250, Localizator.SG.Get(1250, Module1.DecodeString("", 3)))
        Me.pictureColumn.OptionsColumn.AllowEdit = False
        Me.pictureColumn.OptionsColumn.ReadOnly = True
        Me.pictureColumn.UnboundType = DevExpress.Data.UnboundColumnType.[Object]
        Me.pictureColumn.Visible = True
        Me.pictureColumn.VisibleIndex = 1
        Me.pictureColumn.Width = 38
        '
        'pictureEdit
        '
        Me.pictureEdit.Name = Module1.DecodeString("", 3)
        '
        'programColumn
        '
        Me.programColumn.AppearanceCell.ForeColor = System.Drawing.Color.Navy
        Me.programColumn.AppearanceCell.Options.UseForeColor = True
        Me.programColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.programColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.programColumn.Caption = Localizator.SG.Get(1251, Module1.DecodeString("", 3))
        Me.programColumn.FieldName = Localizator.SG.Get(1239, Module1.DecodeString("", 3))
        Me.programColumn.Name = Localizator.SG.Get(1239, Module1.DecodeString("", 3))
        Me.programColumn.OptionsColumn.AllowEdit = False
        Me.programColumn.OptionsColumn.ReadOnly = True
        Me.programColumn.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.programColumn.Visible = True
        Me.programColumn.VisibleIndex = 2
        Me.programColumn.Width = 144
        '
        'startupColumn
        '
        Me.startupColumn.AppearanceCell.ForeColor = System.Drawing.Color.Navy
        Me.startupColumn.AppearanceCell.Options.UseForeColor = True
        Me.startupColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.startupColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.startupColumn.Caption = Localizator.SG.Get(1240, Localizator.SG.Get(1240, Module1.DecodeString("", 3)))
        Me.startupColumn.FieldName = Localizator.SG.Get(1240, Localizator.SG.Get(1240, Module1.DecodeString("", 3)))
        Me.startupColumn.Name = Localizator.SG.Get(1240, Localizator.SG.Get(1240, Module1.DecodeString("", 3)))
        Me.startupColumn.OptionsColumn.AllowEdit = False
        Me.startupColumn.OptionsColumn.ReadOnly = True
        Me.startupColumn.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.startupColumn.Visible = True
        Me.startupColumn.VisibleIndex = 3
        Me.startupColumn.Width = 41
        '
        'groupColumn
        '
        Me.groupColumn.AppearanceCell.ForeColor = System.Drawing.Color.Navy
        Me.groupColumn.AppearanceCell.Options.UseForeColor = True
        Me.groupColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.groupColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.groupColumn.Caption = Localizator.SG.Get(1020, Localizator.SG.Get(1020, Module1.DecodeString("", 3)))
        Me.groupColumn.FieldName = Localizator.SG.Get(1020, Localizator.SG.Get(1020, Module1.DecodeString("", 3)))
        Me.groupColumn.Name = Localizator.SG.Get(1020, Localizator.SG.Get(1020, Module1.DecodeString("", 3)))
        Me.groupColumn.OptionsColumn.AllowEdit = False
        Me.groupColumn.OptionsColumn.ReadOnly = True
        Me.groupColumn.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.groupColumn.Visible = True
        Me.groupColumn.VisibleIndex = 4
        Me.groupColumn.Width = 69
        '
        'pathColumn
        '
        Me.pathColumn.AppearanceCell.ForeColor = System.Drawing.Color.Navy
        Me.pathColumn.AppearanceCell.Options.UseForeColor = True
        Me.pathColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.pathColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.pathColumn.Caption = Localizator.SG.Get(1241, Localizator.SG.Get(1241, Module1.DecodeString("", 3)))
        Me.pathColumn.FieldName = Localizator.SG.Get(1241, Localizator.SG.Get(1241, Module1.DecodeString("", 3)))
        Me.pathColumn.Name = Module1.DecodeString("", 3)
        Me.pathColumn.OptionsColumn.AllowEdit = False
        Me.pathColumn.OptionsColumn.ReadOnly = True
        Me.pathColumn.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.pathColumn.Visible = True
        Me.pathColumn.VisibleIndex = 5
        Me.pathColumn.Width = 475
        '
        'enabledColumn
        '
        Me.enabledColumn.AppearanceCell.ForeColor = System.Drawing.Color.Navy
        Me.enabledColumn.AppearanceCell.Options.UseForeColor = True
        Me.enabledColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.enabledColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.enabledColumn.Caption = Localizator.SG.Get(1222, Module1.DecodeString("", 3))
        Me.enabledColumn.FieldName = Localizator.SG.Get(1242, Module1.DecodeString("", 3))
        Me.enabledColumn.Name = Localizator.SG.Get(1242, Module1.DecodeString("", 3))
        Me.enabledColumn.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.enabledColumn.Visible = True
        Me.enabledColumn.VisibleIndex = 6
        Me.enabledColumn.Width = 63
        '
        'directoryColumn
        '
        Me.directoryColumn.AppearanceCell.ForeColor = System.Drawing.Color.Navy
        Me.directoryColumn.AppearanceCell.Options.UseForeColor = True
        Me.directoryColumn.AppearanceHeader.Options.UseTextOptions = True
        Me.directoryColumn.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.directoryColumn.Caption = Localizator.SG.Get(1221, Localizator.SG.Get(1221, Localizator.SG.Get(1221, Module1.DecodeString("", 3))))
        Me.directoryColumn.FieldName = Localizator.SG.Get(1221, Localizator.SG.Get(1221, Localizator.SG.Get(1221, Module1.DecodeString("", 3))))
        Me.directoryColumn.Name = Localizator.SG.Get(1221, Localizator.SG.Get(1221, Localizator.SG.Get(1221, Module1.DecodeString("", 3))))
        Me.directoryColumn.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        '
        'barManager
        '
        Me.barManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.toolBar, Me.mainMenuBar})
        Me.barManager.Controller = Me.m_SkinController
        Me.barManager.DockControls.Add(Me.barDockControlTop)
        Me.barManager.DockControls.Add(Me.barDockControlBottom)
        Me.barManager.DockControls.Add(Me.barDockControlLeft)
        Me.barManager.DockControls.Add(Me.barDockControlRight)
        Me.barManager.Form = Me
        Me.barManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.refreshButton, Me.detailsButton, Me.deleteButton, Me.openButton})
        Me.barManager.MainMenu = Me.mainMenuBar
        Me.barManager.MaxItemId = 4
        '
        'toolBar
        '
        Me.toolBar.BarName = Localizator.SG.Get(1081, Localizator.SG.Get(1081, Module1.DecodeString("", 3)))
        Me.toolBar.DockCol = 0
        Me.toolBar.DockRow = 1
        Me.toolBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.toolBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.refreshButton, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.detailsButton, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.deleteButton, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.openButton, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.toolBar.Text = Localizator.SG.Get(1081, Localizator.SG.Get(1081, Module1.DecodeString("", 3)))
        '
        'refreshButton
        '
        Me.refreshButton.Caption = Localizator.SG.Get(1243, Module1.DecodeString("", 3))
        Me.refreshButton.Glyph = CType(resources.GetObject(Module1.DecodeString("", 3)), System.Drawing.Image)
        Me.refreshButton.Id = 0
        Me.refreshButton.Name = Module1.DecodeString("", 3)
        AddHandler Me.refreshButton.ItemClick, AddressOf Me.RefreshButton_ItemClick
        '
        'detailsButton
        '
        Me.detailsButton.Caption = Localizator.SG.Get(1236, Module1.DecodeString("", 3))
        Me.detailsButton.Glyph = CType(resources.GetObject(Module1.DecodeString("", 3)), System.Drawing.Image)
        Me.detailsButton.Id = 1
        Me.detailsButton.Name = Module1.DecodeString("", 3)
        AddHandler Me.detailsButton.ItemClick, AddressOf Me.DetailsButton_ItemClick
        '
        'deleteButton
        '
        Me.deleteButton.Caption = Localizator.SG.Get(1221, Localizator.SG.Get(1221, Localizator.SG.Get(1221, Module1.DecodeString("", 3))))
        Me.deleteButton.Glyph = CType(resources.GetObject(Module1.DecodeString("", 3)), System.Drawing.Image)
        Me.deleteButton.Id = 2
        Me.deleteButton.Name = Module1.DecodeString("", 3)
        AddHandler Me.deleteButton.ItemClick, AddressOf Me.DeleteButton_ItemClick
        '
        'openButton
        '
        Me.openButton.Caption = Localizator.SG.Get(1247, Module1.DecodeString("", 3))
        Me.openButton.Glyph = CType(resources.GetObject(Module1.DecodeString("", 3)), System.Drawing.Image)
        Me.openButton.Id = 3
        Me.openButton.Name = Module1.DecodeString("", 3)
        AddHandler Me.openButton.ItemClick, AddressOf Me.OpenButton_ItemClick
        '
        'mainMenuBar
        '
        Me.mainMenuBar.BarName = Localizator.SG.Get(1252, Localizator.SG.Get(1252, Module1.DecodeString("", 3)))
        Me.mainMenuBar.DockCol = 0
        Me.mainMenuBar.DockRow = 0
        Me.mainMenuBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.mainMenuBar.OptionsBar.MultiLine = True
        Me.mainMenuBar.OptionsBar.UseWholeRow = True
        Me.mainMenuBar.Text = Localizator.SG.Get(1252, Localizator.SG.Get(1252, Module1.DecodeString("", 3)))
        '
        'm_SkinController
        '
        Me.m_SkinController.LookAndFeel.SkinName = Module1.DecodeString("", 3)
        Me.m_SkinController.LookAndFeel.UseDefaultLookAndFeel = False
        Me.m_SkinController.PropertiesBar.AllowLinkLighting = False
        '
        'PageListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle(Localizator.SG.Get(1094, Localizator.SG.Get(1094, Module1.DecodeString("", 3))))
        Me.Controls.Add(Me.gridControl)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Name = Module1.DecodeString("", 3)
        Me.Size = New System.Drawing.Size(900, 413)
        AddHandler Me.Load, AddressOf Me.PageListForm_Load
        Me.Controls.SetChildIndex(Me.barDockControlTop, 0)
        Me.Controls.SetChildIndex(Me.barDockControlBottom, 0)
        Me.Controls.SetChildIndex(Me.barDockControlRight, 0)
        Me.Controls.SetChildIndex(Me.barDockControlLeft, 0)
        Me.Controls.SetChildIndex(Me.gridControl, 0)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        CType(Me.gridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.barManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_SkinController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
