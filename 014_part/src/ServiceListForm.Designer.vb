#Region " Imports "

Imports DevExpress.XtraBars
Imports Localizator

#End Region

Partial Class ServiceListForm

#Region " Components "

    Private components As System.ComponentModel.IContainer
    Private Panel1 As System.Windows.Forms.Panel
    Private BarManager1 As DevExpress.XtraBars.BarManager
    Private Bar1 As DevExpress.XtraBars.Bar
    Private BarDockControlTop As DevExpress.XtraBars.BarDockControl
    Private BarDockControlBottom As DevExpress.XtraBars.BarDockControl
    Private BarDockControlLeft As DevExpress.XtraBars.BarDockControl
    Private BarDockControlRight As DevExpress.XtraBars.BarDockControl
    Private BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Private lvServices As System.Windows.Forms.ListView
    Private bbiRefresh As DevExpress.XtraBars.BarButtonItem
    Private barSubItem1 As DevExpress.XtraBars.BarSubItem
    Private barButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Private timerFill As System.Windows.Forms.Timer
    Private imlSmall As System.Windows.Forms.ImageList
    Private backgroundworker1 As System.ComponentModel.BackgroundWorker
    Private barSubItem2 As DevExpress.XtraBars.BarSubItem
    Private bbiEditTask As DevExpress.XtraBars.BarButtonItem
    Private bbiReadSelected As DevExpress.XtraBars.BarButtonItem
    Private columnHeader1 As System.Windows.Forms.ColumnHeader
    Private columnHeader2 As System.Windows.Forms.ColumnHeader
    Private columnHeader3 As System.Windows.Forms.ColumnHeader
    Private columnHeader4 As System.Windows.Forms.ColumnHeader
    Private columnHeader5 As System.Windows.Forms.ColumnHeader
    Private columnHeader6 As System.Windows.Forms.ColumnHeader
    Private colSvcGroup As System.Windows.Forms.ColumnHeader
    Private colSvcCrTime As System.Windows.Forms.ColumnHeader
    Private columnHeader7 As System.Windows.Forms.ColumnHeader
    Private bbiBrowseService As DevExpress.XtraBars.BarButtonItem
    Private bbiOpenFile As DevExpress.XtraBars.BarButtonItem
    Private bbiStartService As DevExpress.XtraBars.BarButtonItem
    Private bbiStopService2 As DevExpress.XtraBars.BarButtonItem
    Private bbiEnableService As DevExpress.XtraBars.BarButtonItem
    Private panel2 As System.Windows.Forms.Panel
    Private bbiDisableService As DevExpress.XtraBars.BarButtonItem
    Private bbiManualService As DevExpress.XtraBars.BarButtonItem
    Private bbiDeleteService As DevExpress.XtraBars.BarButtonItem
    Private barButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Private bbiSimpleMode As DevExpress.XtraBars.BarButtonItem
    Private bbiAdvancedMode As DevExpress.XtraBars.BarButtonItem
    Private bbiStopService As DevExpress.XtraBars.BarButtonItem
    Private Bar2 As DevExpress.XtraBars.Bar
    Private lblFile As System.Windows.Forms.Label
    Private BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Private BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Private BarDockControl3 As DevExpress.XtraBars.BarDockControl
    Private BarDockControl4 As DevExpress.XtraBars.BarDockControl
    Private Bar3 As DevExpress.XtraBars.Bar
    Private BarManager2 As DevExpress.XtraBars.BarManager
    Private Bar4 As DevExpress.XtraBars.Bar
    Private Bar5 As DevExpress.XtraBars.Bar
    Private barButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Private barButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Private barSubItem4 As DevExpress.XtraBars.BarSubItem

#End Region

#Region " Dispose "

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (Not components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region " InitializeComponent "

    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ServiceListForm))
        Panel1 = New System.Windows.Forms.Panel()
        panel2 = New System.Windows.Forms.Panel()
        lblFile = New System.Windows.Forms.Label()
        lvServices = New System.Windows.Forms.ListView()
        columnHeader1 = New System.Windows.Forms.ColumnHeader()
        columnHeader2 = New System.Windows.Forms.ColumnHeader()
        columnHeader3 = New System.Windows.Forms.ColumnHeader()
        columnHeader4 = New System.Windows.Forms.ColumnHeader()
        columnHeader5 = New System.Windows.Forms.ColumnHeader()
        columnHeader6 = New System.Windows.Forms.ColumnHeader()
        colSvcGroup = New System.Windows.Forms.ColumnHeader()
        colSvcCrTime = New System.Windows.Forms.ColumnHeader()
        columnHeader7 = New System.Windows.Forms.ColumnHeader()
        BarManager1 = New DevExpress.XtraBars.BarManager(components)
        Bar2 = New DevExpress.XtraBars.Bar()
        bbiRefresh = New DevExpress.XtraBars.BarButtonItem()
        bbiBrowseService = New DevExpress.XtraBars.BarButtonItem()
        bbiOpenFile = New DevExpress.XtraBars.BarButtonItem()
        bbiStartService = New DevExpress.XtraBars.BarButtonItem()
        bbiStopService = New DevExpress.XtraBars.BarButtonItem()
        bbiEnableService = New DevExpress.XtraBars.BarButtonItem()
        bbiDisableService = New DevExpress.XtraBars.BarButtonItem()
        bbiManualService = New DevExpress.XtraBars.BarButtonItem()
        bbiDeleteService = New DevExpress.XtraBars.BarButtonItem()
        barSubItem2 = New DevExpress.XtraBars.BarSubItem()
        bbiEditTask = New DevExpress.XtraBars.BarButtonItem()
        bbiReadSelected = New DevExpress.XtraBars.BarButtonItem()
        Bar1 = New DevExpress.XtraBars.Bar()
        bbiSimpleMode = New DevExpress.XtraBars.BarButtonItem()
        bbiAdvancedMode = New DevExpress.XtraBars.BarButtonItem()
        BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(components)
        BarDockControlTop = New DevExpress.XtraBars.BarDockControl()
        BarDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        BarDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        BarDockControlRight = New DevExpress.XtraBars.BarDockControl()
        barSubItem1 = New DevExpress.XtraBars.BarSubItem()
        barButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        bbiStopService2 = New DevExpress.XtraBars.BarButtonItem()
        barButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        barButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        barButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        barSubItem4 = New DevExpress.XtraBars.BarSubItem()
        timerFill = New System.Windows.Forms.Timer(components)
        imlSmall = New System.Windows.Forms.ImageList(components)
        backgroundworker1 = New System.ComponentModel.BackgroundWorker()
        Bar3 = New DevExpress.XtraBars.Bar()
        BarManager2 = New DevExpress.XtraBars.BarManager(components)
        Bar4 = New DevExpress.XtraBars.Bar()
        Bar5 = New DevExpress.XtraBars.Bar()
        BarDockControl4 = New DevExpress.XtraBars.BarDockControl()
        BarDockControl3 = New DevExpress.XtraBars.BarDockControl()
        BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Panel1.SuspendLayout()
        panel2.SuspendLayout()
        CType(BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(BarAndDockingController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(BarManager2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        TitleLabel.Location = New System.Drawing.Point(0, 0)
        TitleLabel.Size = New System.Drawing.Size(881, 18)
        '
        'Panel1
        '
        Panel1.Controls.Add(panel2)
        Panel1.Controls.Add(lvServices)
        Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Panel1.Location = New System.Drawing.Point(0, 116)
        Panel1.Name = ""
        Panel1.Size = New System.Drawing.Size(881, 326)
        Panel1.TabIndex = 0
        '
        'panel2
        '
        panel2.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        panel2.Controls.Add(lblFile)
        panel2.Location = New System.Drawing.Point(3, 259)
        panel2.Name = ""
        panel2.Size = New System.Drawing.Size(875, 65)
        panel2.TabIndex = 1
        '
        'lblFile
        '
        lblFile.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        lblFile.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblFile.ForeColor = System.Drawing.Color.Navy
        lblFile.Location = New System.Drawing.Point(0, 0)
        lblFile.Name = ""
        lblFile.Size = New System.Drawing.Size(872, 64)
        lblFile.TabIndex = 9
        lblFile.Text = SG.Get(1822, "")
        '
        'lvServices
        '
        lvServices.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        lvServices.AutoArrange = False
        lvServices.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        lvServices.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {columnHeader1, columnHeader2, columnHeader3, columnHeader4, columnHeader5, columnHeader6, colSvcGroup, colSvcCrTime, columnHeader7})
        lvServices.ForeColor = System.Drawing.Color.Black
        lvServices.FullRowSelect = True
        lvServices.GridLines = True
        lvServices.Location = New System.Drawing.Point(0, 0)
        lvServices.MultiSelect = False
        lvServices.Name = ""
        lvServices.Size = New System.Drawing.Size(881, 256)
        lvServices.TabIndex = 0
        lvServices.UseCompatibleStateImageBehavior = False
        lvServices.View = System.Windows.Forms.View.Details
        AddHandler lvServices.Resize, AddressOf lvServices_Resize
        AddHandler lvServices.SelectedIndexChanged, AddressOf lvServices_SelectedIndexChanged
        AddHandler lvServices.DoubleClick, AddressOf lvServices_DoubleClick
        AddHandler lvServices.ColumnClick, AddressOf dsTasks_ColumnClick
        '
        'columnHeader1
        '
        columnHeader1.Text = SG.Get(1251, "")
        columnHeader1.Width = 180
        '
        'columnHeader2
        '
        columnHeader2.Text = SG.Get(1295, "")
        '
        'columnHeader3
        '
        columnHeader3.Text = SG.Get(1788, "")
        columnHeader3.Width = 80
        '
        'columnHeader4
        '
        columnHeader4.Text = SG.Get(1823, "")
        columnHeader4.Width = 245
        '
        'columnHeader5
        '
        columnHeader5.Text = SG.Get(1824, "")
        columnHeader5.Width = 100
        '
        'columnHeader6
        '
        columnHeader6.Text = SG.Get(1223, "")
        columnHeader6.Width = 0
        '
        'colSvcGroup
        '
        colSvcGroup.Text = SG.Get(1825, "")
        colSvcGroup.Width = 223
        '
        'colSvcCrTime
        '
        colSvcCrTime.Text = SG.Get(1741, "")
        colSvcCrTime.Width = 100
        '
        'columnHeader7
        '
        columnHeader7.Text = SG.Get(1826, "")
        columnHeader7.Width = 0
        '
        'BarManager1
        '
        BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Bar2, Bar1})
        BarManager1.Controller = BarAndDockingController1
        BarManager1.DockControls.Add(BarDockControlTop)
        BarManager1.DockControls.Add(BarDockControlBottom)
        BarManager1.DockControls.Add(BarDockControlLeft)
        BarManager1.DockControls.Add(BarDockControlRight)
        BarManager1.Form = Me
        BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {barSubItem1, bbiRefresh, barButtonItem1, barSubItem2, bbiEditTask, bbiReadSelected, bbiBrowseService, bbiOpenFile, bbiStartService, bbiStopService2, bbiEnableService, bbiDisableService, bbiManualService, bbiDeleteService, barButtonItem4, bbiSimpleMode, bbiAdvancedMode, bbiStopService, barButtonItem2, barButtonItem3, barSubItem4})
        BarManager1.MainMenu = Bar1
        BarManager1.MaxItemId = 25
        '
        'Bar2
        '
        Bar2.BarName = SG.Get(1081, SG.Get(1081, ""))
        Bar2.DockCol = 0
        Bar2.DockRow = 1
        Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {
            New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, bbiRefresh, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph),
            New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, bbiBrowseService, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph),
            New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, bbiOpenFile, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph),
            New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, bbiStartService, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph),
            New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, bbiStopService, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph),
            New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, bbiEnableService, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph),
            New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, bbiDisableService, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph),
            New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, bbiManualService, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph),
            New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, bbiDeleteService, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph),
            New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, barSubItem2, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Bar2.Text = SG.Get(1081, SG.Get(1081, ""))
        '
        'bbiRefresh
        '
        bbiRefresh.Caption = SG.Get(1243, "")
        bbiRefresh.Glyph = CType(resources.GetObject(""), System.Drawing.Image)
        bbiRefresh.Id = 1
        bbiRefresh.Name = ""
        AddHandler bbiRefresh.ItemClick, AddressOf bbiRefresh_ItemClick
        '
        'bbiBrowseService
        '
        bbiBrowseService.Caption = SG.Get(1694, "")
        bbiBrowseService.Glyph = CType(resources.GetObject(""), System.Drawing.Image)
        bbiBrowseService.Id = 6
        bbiBrowseService.Name = ""
        AddHandler bbiBrowseService.ItemClick, AddressOf bbiBrowseService_ItemClick
        '
        'bbiOpenFile
        '
        bbiOpenFile.Caption = SG.Get(1827, "")
        bbiOpenFile.Glyph = CType(resources.GetObject(""), System.Drawing.Image)
        bbiOpenFile.Id = 7
        bbiOpenFile.Name = ""
        AddHandler bbiOpenFile.ItemClick, AddressOf bbiOpenFile_ItemClick
        '
        'bbiStartService
        '
        bbiStartService.Caption = SG.Get(1814, "")
        bbiStartService.Glyph = CType(resources.GetObject(""), System.Drawing.Image)
        bbiStartService.Id = 8
        bbiStartService.Name = ""
        AddHandler bbiStartService.ItemClick, AddressOf bbiStartService_ItemClick
        '
        'bbiStopService
        '
        bbiStopService.Caption = SG.Get(1815, SG.Get(1815, ""))
        bbiStopService.Glyph = CType(resources.GetObject(""), System.Drawing.Image)
        bbiStopService.Id = 19
        bbiStopService.Name = ""
        AddHandler bbiStopService.ItemClick, AddressOf bbiStopService_ItemClick
        '
        'bbiEnableService
        '
        bbiEnableService.Caption = SG.Get(1786, "")
        bbiEnableService.Glyph = CType(resources.GetObject(""), System.Drawing.Image)
        bbiEnableService.Id = 11
        bbiEnableService.Name = ""
        AddHandler bbiEnableService.ItemClick, AddressOf bbiEnableService_ItemClick
        '
        'bbiDisableService
        '
        bbiDisableService.Caption = SG.Get(1778, "")
        bbiDisableService.Glyph = CType(resources.GetObject(""), System.Drawing.Image)
        bbiDisableService.Id = 12
        bbiDisableService.Name = ""
        AddHandler bbiDisableService.ItemClick, AddressOf bbiDisableService_ItemClick
        '
        'bbiManualService
        '
        bbiManualService.Caption = SG.Get(1779, "")
        bbiManualService.Glyph = CType(resources.GetObject(""), System.Drawing.Image)
        bbiManualService.Id = 13
        bbiManualService.Name = ""
        AddHandler bbiManualService.ItemClick, AddressOf bbiManualService_ItemClick
        '
        'bbiDeleteService
        '
        bbiDeleteService.Caption = SG.Get(1307, "")
        bbiDeleteService.Glyph = CType(resources.GetObject(""), System.Drawing.Image)
        bbiDeleteService.Id = 14
        bbiDeleteService.Name = ""
        AddHandler bbiDeleteService.ItemClick, AddressOf bbiDeleteService_ItemClick
        '
        'barSubItem2
        '
        barSubItem2.Caption = SG.Get(1828, "")
        barSubItem2.Glyph = CType(resources.GetObject(""), System.Drawing.Image)
        barSubItem2.Id = 3
        barSubItem2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {
            New DevExpress.XtraBars.LinkPersistInfo(bbiEditTask),
            New DevExpress.XtraBars.LinkPersistInfo(bbiReadSelected)})
        barSubItem2.Name = ""
        '
        'bbiEditTask
        '
        bbiEditTask.Caption = SG.Get(1829, SG.Get(1829, ""))
        bbiEditTask.Id = 4
        bbiEditTask.Name = ""
        AddHandler bbiEditTask.ItemClick, AddressOf bbiEditTask_ItemClick
        '
        'bbiReadSelected
        '
        bbiReadSelected.Caption = SG.Get(1813, SG.Get(1813, ""))
        bbiReadSelected.Id = 5
        bbiReadSelected.Name = ""
        AddHandler bbiReadSelected.ItemClick, AddressOf bbiReadSelected_ItemClick
        '
        'Bar1
        '
        Bar1.BarName = SG.Get(1252, SG.Get(1252, SG.Get(1252, "")))
        Bar1.DockCol = 0
        Bar1.DockRow = 0
        Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Bar1.FloatLocation = New System.Drawing.Point(-35, 176)
        Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {
            New DevExpress.XtraBars.LinkPersistInfo(bbiSimpleMode, True),
            New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, bbiAdvancedMode, True)})
        Bar1.OptionsBar.MultiLine = True
        Bar1.OptionsBar.UseWholeRow = True
        Bar1.Text = SG.Get(1252, SG.Get(1252, SG.Get(1252, "")))
        Bar1.Visible = False
        '
        'bbiSimpleMode
        '
        bbiSimpleMode.Caption = SG.Get(1099, "")
        bbiSimpleMode.Id = 17
        bbiSimpleMode.Name = ""
        bbiSimpleMode.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        AddHandler bbiSimpleMode.ItemClick, AddressOf bbiSimpleMode_ItemClick
        '
        'bbiAdvancedMode
        '
        bbiAdvancedMode.Caption = SG.Get(1830, "")
        bbiAdvancedMode.Enabled = False
        bbiAdvancedMode.Id = 18
        bbiAdvancedMode.Name = ""
        bbiAdvancedMode.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        AddHandler bbiAdvancedMode.ItemClick, AddressOf bbiAdvancedMode_ItemClick
        '
        'BarAndDockingController1
        '
        BarAndDockingController1.LookAndFeel.SkinName = ""
        BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False
        BarAndDockingController1.PropertiesBar.AllowLinkLighting = False
        '
        'barSubItem1
        '
        barSubItem1.Caption = ""
        barSubItem1.Id = 0
        barSubItem1.Name = ""
        '
        'barButtonItem1
        '
        barButtonItem1.Caption = ""
        barButtonItem1.Id = 2
        barButtonItem1.Name = ""
        '
        'bbiStopService2
        '
        bbiStopService2.Caption = SG.Get(1815, SG.Get(1815, ""))
        bbiStopService2.Id = 9
        bbiStopService2.Name = ""
        AddHandler bbiStopService2.ItemClick, AddressOf bbiStopService2_ItemClick
        '
        'barButtonItem4
        '
        barButtonItem4.Caption = SG.Get(1264, "")
        barButtonItem4.Id = 15
        barButtonItem4.Name = ""
        AddHandler barButtonItem4.ItemClick, AddressOf barButtonItem4_ItemClick
        '
        'barButtonItem2
        '
        barButtonItem2.Caption = SG.Get(1829, SG.Get(1829, ""))
        barButtonItem2.Id = 22
        barButtonItem2.Name = ""
        '
        'barButtonItem3
        '
        barButtonItem3.Caption = SG.Get(1813, SG.Get(1813, ""))
        barButtonItem3.Id = 23
        barButtonItem3.Name = ""
        '
        'barSubItem4
        '
        barSubItem4.Caption = ""
        barSubItem4.Id = 24
        barSubItem4.Name = ""
        '
        'timerFill
        '
        AddHandler timerFill.Tick, AddressOf timerFill_Tick
        '
        'imlSmall
        '
        imlSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        imlSmall.ImageSize = New System.Drawing.Size(16, 16)
        imlSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'backgroundworker1
        '
        AddHandler backgroundworker1.DoWork, AddressOf BackgroundWorker1_DoWork
        AddHandler backgroundworker1.RunWorkerCompleted, AddressOf BackgroundWorker1_RunWorkerCompleted
        '
        'Bar3
        '
        Bar3.BarName = SG.Get(1252, SG.Get(1252, SG.Get(1252, "")))
        Bar3.DockCol = 0
        Bar3.DockRow = 0
        Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Bar3.FloatLocation = New System.Drawing.Point(-35, 176)
        Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {
            New DevExpress.XtraBars.LinkPersistInfo(bbiSimpleMode, True),
            New DevExpress.XtraBars.LinkPersistInfo(bbiAdvancedMode, True)})
        Bar3.OptionsBar.MultiLine = True
        Bar3.OptionsBar.UseWholeRow = True
        Bar3.Text = SG.Get(1252, SG.Get(1252, SG.Get(1252, "")))
        '
        'BarManager2
        '
        BarManager2.Bars.AddRange(New DevExpress.XtraBars.Bar() {Bar4, Bar5})
        BarManager2.Controller = BarAndDockingController1
        BarManager2.DockControls.Add(BarDockControl4)
        BarManager2.DockControls.Add(BarDockControl3)
        BarManager2.DockControls.Add(BarDockControl1)
        BarManager2.DockControls.Add(BarDockControl2)
        BarManager2.Form = Me
        BarManager2.MainMenu = Bar5
        BarManager2.MaxItemId = 0
        '
        'Bar4
        '
        Bar4.BarName = SG.Get(1081, SG.Get(1081, ""))
        Bar4.DockCol = 0
        Bar4.DockRow = 1
        Bar4.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Bar4.Text = SG.Get(1081, SG.Get(1081, ""))
        Bar4.Visible = False
        '
        'Bar5
        '
        Bar5.BarName = SG.Get(1252, SG.Get(1252, SG.Get(1252, "")))
        Bar5.DockCol = 0
        Bar5.DockRow = 0
        Bar5.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Bar5.OptionsBar.MultiLine = True
        Bar5.OptionsBar.UseWholeRow = True
        Bar5.Text = SG.Get(1252, SG.Get(1252, SG.Get(1252, "")))
        '
        'ServiceListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0F, 13.0F)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Panel1)
        Me.Controls.Add(BarDockControlLeft)
        Me.Controls.Add(BarDockControlRight)
        Me.Controls.Add(BarDockControlBottom)
        Me.Controls.Add(BarDockControlTop)
        Me.Controls.Add(BarDockControl1)
        Me.Controls.Add(BarDockControl2)
        Me.Controls.Add(BarDockControl3)
        Me.Controls.Add(BarDockControl4)
        Me.Name = ""
        Me.Size = New System.Drawing.Size(881, 442)
        Me.Controls.SetChildIndex(BarDockControl4, 0)
        Me.Controls.SetChildIndex(BarDockControl3, 0)
        Me.Controls.SetChildIndex(BarDockControl2, 0)
        Me.Controls.SetChildIndex(BarDockControl1, 0)
        Me.Controls.SetChildIndex(BarDockControlTop, 0)
        Me.Controls.SetChildIndex(BarDockControlBottom, 0)
        Me.Controls.SetChildIndex(BarDockControlRight, 0)
        Me.Controls.SetChildIndex(BarDockControlLeft, 0)
        Me.Controls.SetChildIndex(Panel1, 0)
        Me.Controls.SetChildIndex(TitleLabel, 0)
        Panel1.ResumeLayout(False)
        panel2.ResumeLayout(False)
        CType(BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(BarAndDockingController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(BarManager2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

#End Region

End Class
