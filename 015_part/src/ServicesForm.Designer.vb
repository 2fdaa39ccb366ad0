Partial Class ServicesForm

    Inherits BaseForm2

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Private ContentPanel As System.Windows.Forms.Panel
    Private MainBarManager As DevExpress.XtraBars.BarManager
    Private MainMenuBar As DevExpress.XtraBars.Bar
    Private BarDockTop As DevExpress.XtraBars.BarDockControl
    Private BarDockBottom As DevExpress.XtraBars.BarDockControl
    Private BarDockLeft As DevExpress.XtraBars.BarDockControl
    Private BarDockRight As DevExpress.XtraBars.BarDockControl
    Private BarController As DevExpress.XtraBars.BarAndDockingController
    Private ServicesListView As System.Windows.Forms.ListView
    Private RefreshButton As DevExpress.XtraBars.BarButtonItem
    Private NewSubItem As DevExpress.XtraBars.BarSubItem
    Private RefreshItem As DevExpress.XtraBars.BarButtonItem
    Private StartupTimer As System.Windows.Forms.Timer
    Private ServiceImages As System.Windows.Forms.ImageList
    Private CheckWorker As System.ComponentModel.BackgroundWorker
    Private AdvancedSubItem As DevExpress.XtraBars.BarSubItem
    Private CheckAllButton As DevExpress.XtraBars.BarButtonItem
    Private CheckSelectedButton As DevExpress.XtraBars.BarButtonItem
    Private NameColumnHeader As System.Windows.Forms.ColumnHeader
    Private DescriptionColumnHeader As System.Windows.Forms.ColumnHeader
    Private StatusColumnHeader As System.Windows.Forms.ColumnHeader
    Private PathColumnHeader As System.Windows.Forms.ColumnHeader
    Private StartupTypeColumnHeader As System.Windows.Forms.ColumnHeader
    Private AccountColumnHeader As System.Windows.Forms.ColumnHeader
    Private GroupColumnHeader As System.Windows.Forms.ColumnHeader
    Private DependenciesColumnHeader As System.Windows.Forms.ColumnHeader
    Private DelayedStatusColumnHeader As System.Windows.Forms.ColumnHeader
    Private PropertiesButton As DevExpress.XtraBars.BarButtonItem
    Private OpenFileButton As DevExpress.XtraBars.BarButtonItem
    Private StartServiceButton As DevExpress.XtraBars.BarButtonItem
    Private StopItem As DevExpress.XtraBars.BarButtonItem
    Private StartupType1Button As DevExpress.XtraBars.BarButtonItem
    Private DescriptionPanel As System.Windows.Forms.Panel
    Private StartupType2Button As DevExpress.XtraBars.BarButtonItem
    Private StartupType3Button As DevExpress.XtraBars.BarButtonItem
    Private DeleteButton As DevExpress.XtraBars.BarButtonItem
    Private RefreshCursorItem As DevExpress.XtraBars.BarButtonItem
    Private PredefinedButton As DevExpress.XtraBars.BarButtonItem
    Private CustomButton As DevExpress.XtraBars.BarButtonItem
    Private StopServiceButton As DevExpress.XtraBars.BarButtonItem
    Private ToolsBar As DevExpress.XtraBars.Bar
    Private DescriptionLabel As System.Windows.Forms.Label
    Private SpareDockLeft As DevExpress.XtraBars.BarDockControl
    Private SpareDockRight As DevExpress.XtraBars.BarDockControl
    Private SpareDockBottom As DevExpress.XtraBars.BarDockControl
    Private SpareDockTop As DevExpress.XtraBars.BarDockControl
    Private SpareMenuBar As DevExpress.XtraBars.Bar
    Private SpareBarManager As DevExpress.XtraBars.BarManager
    Private SpareToolsBar As DevExpress.XtraBars.Bar
    Private SpareMainMenuBar As DevExpress.XtraBars.Bar
    Private SpareCheckAllItem As DevExpress.XtraBars.BarButtonItem
    Private SpareCheckSelectedItem As DevExpress.XtraBars.BarButtonItem
    Private SpareAdvancedSubItem As DevExpress.XtraBars.BarSubItem

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ServicesForm))
        Me.ContentPanel = New System.Windows.Forms.Panel
        Me.DescriptionPanel = New System.Windows.Forms.Panel
        Me.DescriptionLabel = New System.Windows.Forms.Label
        Me.ServicesListView = New System.Windows.Forms.ListView
        Me.NameColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.DescriptionColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.StatusColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.PathColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.StartupTypeColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.AccountColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.GroupColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.DependenciesColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.DelayedStatusColumnHeader = New System.Windows.Forms.ColumnHeader
        Me.MainBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.ToolsBar = New DevExpress.XtraBars.Bar
        Me.RefreshButton = New DevExpress.XtraBars.BarButtonItem
        Me.PropertiesButton = New DevExpress.XtraBars.BarButtonItem
        Me.OpenFileButton = New DevExpress.XtraBars.BarButtonItem
        Me.StartServiceButton = New DevExpress.XtraBars.BarButtonItem
        Me.StopServiceButton = New DevExpress.XtraBars.BarButtonItem
        Me.StartupType1Button = New DevExpress.XtraBars.BarButtonItem
        Me.StartupType2Button = New DevExpress.XtraBars.BarButtonItem
        Me.StartupType3Button = New DevExpress.XtraBars.BarButtonItem
        Me.DeleteButton = New DevExpress.XtraBars.BarButtonItem
        Me.AdvancedSubItem = New DevExpress.XtraBars.BarSubItem
        Me.CheckAllButton = New DevExpress.XtraBars.BarButtonItem
        Me.CheckSelectedButton = New DevExpress.XtraBars.BarButtonItem
        Me.MainMenuBar = New DevExpress.XtraBars.Bar
        Me.PredefinedButton = New DevExpress.XtraBars.BarButtonItem
        Me.CustomButton = New DevExpress.XtraBars.BarButtonItem
        Me.BarController = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.BarDockTop = New DevExpress.XtraBars.BarDockControl
        Me.BarDockBottom = New DevExpress.XtraBars.BarDockControl
        Me.BarDockLeft = New DevExpress.XtraBars.BarDockControl
        Me.BarDockRight = New DevExpress.XtraBars.BarDockControl
        Me.NewSubItem = New DevExpress.XtraBars.BarSubItem
        Me.RefreshItem = New DevExpress.XtraBars.BarButtonItem
        Me.StopItem = New DevExpress.XtraBars.BarButtonItem
        Me.RefreshCursorItem = New DevExpress.XtraBars.BarButtonItem
        Me.SpareCheckAllItem = New DevExpress.XtraBars.BarButtonItem
        Me.SpareCheckSelectedItem = New DevExpress.XtraBars.BarButtonItem
        Me.SpareAdvancedSubItem = New DevExpress.XtraBars.BarSubItem
        Me.StartupTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ServiceImages = New System.Windows.Forms.ImageList(Me.components)
        Me.CheckWorker = New System.ComponentModel.BackgroundWorker
        Me.SpareMenuBar = New DevExpress.XtraBars.Bar
        Me.SpareBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.SpareToolsBar = New DevExpress.XtraBars.Bar
        Me.SpareMainMenuBar = New DevExpress.XtraBars.Bar
        Me.SpareDockTop = New DevExpress.XtraBars.BarDockControl
        Me.SpareDockBottom = New DevExpress.XtraBars.BarDockControl
        Me.SpareDockLeft = New DevExpress.XtraBars.BarDockControl
        Me.SpareDockRight = New DevExpress.XtraBars.BarDockControl
        Me.ContentPanel.SuspendLayout()
        Me.DescriptionPanel.SuspendLayout()
        CType(Me.MainBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpareBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_titleLabel
        '
        Me._titleLabel.Location = New System.Drawing.Point(0, 0)
        Me._titleLabel.Size = New System.Drawing.Size(881, 18)
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.DescriptionPanel)
        Me.ContentPanel.Controls.Add(Me.ServicesListView)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Location = New System.Drawing.Point(0, 116)
        Me.ContentPanel.Name = "vk"
        Me.ContentPanel.Size = New System.Drawing.Size(881, 326)
        Me.ContentPanel.TabIndex = 0
        '
        'DescriptionPanel
        '
        Me.DescriptionPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DescriptionPanel.Controls.Add(Me.DescriptionLabel)
        Me.DescriptionPanel.Location = New System.Drawing.Point(3, 259)
        Me.DescriptionPanel.Name = "ah"
        Me.DescriptionPanel.Size = New System.Drawing.Size(875, 65)
        Me.DescriptionPanel.TabIndex = 1
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DescriptionLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Navy
        Me.DescriptionLabel.Location = New System.Drawing.Point(0, 0)
        Me.DescriptionLabel.Name = "aq"
        Me.DescriptionLabel.Size = New System.Drawing.Size(872, 64)
        Me.DescriptionLabel.TabIndex = 9
        Me.DescriptionLabel.Text = Translations.Tr("Area description message", 1822)
        '
        'ServicesListView
        '
        Me.ServicesListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ServicesListView.AutoArrange = False
        Me.ServicesListView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ServicesListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NameColumnHeader, Me.DescriptionColumnHeader, Me.StatusColumnHeader, Me.PathColumnHeader, Me.StartupTypeColumnHeader, Me.AccountColumnHeader, Me.GroupColumnHeader, Me.DependenciesColumnHeader, Me.DelayedStatusColumnHeader})
        Me.ServicesListView.ForeColor = System.Drawing.Color.Black
        Me.ServicesListView.FullRowSelect = True
        Me.ServicesListView.GridLines = True
        Me.ServicesListView.Location = New System.Drawing.Point(0, 0)
        Me.ServicesListView.MultiSelect = False
        Me.ServicesListView.Name = "vs"
        Me.ServicesListView.Size = New System.Drawing.Size(881, 256)
        Me.ServicesListView.TabIndex = 0
        Me.ServicesListView.UseCompatibleStateImageBehavior = False
        Me.ServicesListView.View = System.Windows.Forms.View.Details
        AddHandler Me.ServicesListView.Resize, AddressOf Me.ServicesListView_Resize
        AddHandler Me.ServicesListView.SelectedIndexChanged, AddressOf Me.ServicesListView_SelectedIndexChanged
        AddHandler Me.ServicesListView.DoubleClick, AddressOf Me.ServicesListView_DoubleClick
        AddHandler Me.ServicesListView.ColumnClick, AddressOf Me.ServicesListView_ColumnClick
        '
        'NameColumnHeader
        '
        Me.NameColumnHeader.Text = Translations.Tr("Name", 1251)
        Me.NameColumnHeader.Width = 180
        '
        'DescriptionColumnHeader
        '
        Me.DescriptionColumnHeader.Text = Translations.Tr("Description", 1295)
        '
        'StatusColumnHeader
        '
        Me.StatusColumnHeader.Text = Translations.Tr("Status", 1788)
        Me.StatusColumnHeader.Width = 80
        '
        'PathColumnHeader
        '
        Me.PathColumnHeader.Text = Translations.Tr("Path", 1823)
        Me.PathColumnHeader.Width = 245
        '
        'StartupTypeColumnHeader
        '
        Me.StartupTypeColumnHeader.Text = Translations.Tr("Startup type", 1824)
        Me.StartupTypeColumnHeader.Width = 100
        '
        'AccountColumnHeader
        '
        Me.AccountColumnHeader.Text = Translations.Tr("Account", 1223)
        Me.AccountColumnHeader.Width = 0
        '
        'GroupColumnHeader
        '
        Me.GroupColumnHeader.Text = Translations.Tr("Group", 1825)
        Me.GroupColumnHeader.Width = 223
        '
        'DependenciesColumnHeader
        '
        Me.DependenciesColumnHeader.Text = Translations.Tr("Dependencies", 1741)
        Me.DependenciesColumnHeader.Width = 100
        '
        'DelayedStatusColumnHeader
        '
        Me.DelayedStatusColumnHeader.Text = Translations.Tr("Delayed status", 1826)
        Me.DelayedStatusColumnHeader.Width = 0
        '
        'MainBarManager
        '
        Me.MainBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.ToolsBar, Me.MainMenuBar})
        Me.MainBarManager.Controller = Me.BarController
        Me.MainBarManager.DockControls.Add(Me.BarDockTop)
        Me.MainBarManager.DockControls.Add(Me.BarDockBottom)
        Me.MainBarManager.DockControls.Add(Me.BarDockLeft)
        Me.MainBarManager.DockControls.Add(Me.BarDockRight)
        Me.MainBarManager.Form = Me
        Me.MainBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.NewSubItem, Me.RefreshButton, Me.RefreshItem, Me.AdvancedSubItem, Me.CheckAllButton, Me.CheckSelectedButton, Me.PropertiesButton, Me.OpenFileButton, Me.StartServiceButton, Me.StopItem, Me.StartupType1Button, Me.StartupType2Button, Me.StartupType3Button, Me.DeleteButton, Me.RefreshCursorItem, Me.PredefinedButton, Me.CustomButton, Me.StopServiceButton, Me.SpareCheckAllItem, Me.SpareCheckSelectedItem, Me.SpareAdvancedSubItem})
        Me.MainBarManager.MainMenu = Me.MainMenuBar
        Me.MainBarManager.MaxItemId = 25
        '
        'ToolsBar
        '
        Me.ToolsBar.BarName = Translations.Tr(Translations.Tr("Tools", 1081), 1081)
        Me.ToolsBar.DockCol = 0
        Me.ToolsBar.DockRow = 1
        Me.ToolsBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.ToolsBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.RefreshButton, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.PropertiesButton, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.OpenFileButton, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.StartServiceButton, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.StopServiceButton, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.StartupType1Button, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.StartupType2Button, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.StartupType3Button, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.DeleteButton, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.AdvancedSubItem, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.ToolsBar.Text = Translations.Tr(Translations.Tr("Tools", 1081), 1081)
        '
        'RefreshButton
        '
        Me.RefreshButton.Caption = Translations.Tr("Refresh", 1243)
        Me.RefreshButton.Glyph = CType(resources.GetObject("vt.Glyph"), System.Drawing.Image)
        Me.RefreshButton.Id = 1
        Me.RefreshButton.Name = "vt"
        AddHandler Me.RefreshButton.ItemClick, AddressOf Me.RefreshButton_ItemClick
        '
        'PropertiesButton
        '
        Me.PropertiesButton.Caption = Translations.Tr("Properties", 1694)
        Me.PropertiesButton.Glyph = CType(resources.GetObject("ac.Glyph"), System.Drawing.Image)
        Me.PropertiesButton.Id = 6
        Me.PropertiesButton.Name = "ac"
        AddHandler Me.PropertiesButton.ItemClick, AddressOf Me.PropertiesButton_ItemClick
        '
        'OpenFileButton
        '
        Me.OpenFileButton.Caption = Translations.Tr("Registry and files", 1827)
        Me.OpenFileButton.Glyph = CType(resources.GetObject("ad.Glyph"), System.Drawing.Image)
        Me.OpenFileButton.Id = 7
        Me.OpenFileButton.Name = "ad"
        AddHandler Me.OpenFileButton.ItemClick, AddressOf Me.OpenFileButton_ItemClick
        '
        'StartServiceButton
        '
        Me.StartServiceButton.Caption = Translations.Tr("Log on", 1814)
        Me.StartServiceButton.Glyph = CType(resources.GetObject("ae.Glyph"), System.Drawing.Image)
        Me.StartServiceButton.Id = 8
        Me.StartServiceButton.Name = "ae"
        AddHandler Me.StartServiceButton.ItemClick, AddressOf Me.StartServiceButton_ItemClick
        '
        'StopServiceButton
        '
        Me.StopServiceButton.Caption = Translations.Tr(Translations.Tr("Log off", 1815), 1815)
        Me.StopServiceButton.Glyph = CType(resources.GetObject("ao.Glyph"), System.Drawing.Image)
        Me.StopServiceButton.Id = 19
        Me.StopServiceButton.Name = "ao"
        AddHandler Me.StopServiceButton.ItemClick, AddressOf Me.StopServiceButton_ItemClick
        '
        'StartupType1Button
        '
        Me.StartupType1Button.Caption = Translations.Tr("Jump to file", 1786)
        Me.StartupType1Button.Glyph = CType(resources.GetObject("ag.Glyph"), System.Drawing.Image)
        Me.StartupType1Button.Id = 11
        Me.StartupType1Button.Name = "ag"
        AddHandler Me.StartupType1Button.ItemClick, AddressOf Me.StartupType1Button_ItemClick
        '
        'StartupType2Button
        '
        Me.StartupType2Button.Caption = Translations.Tr("Start", 1778)
        Me.StartupType2Button.Glyph = CType(resources.GetObject("ai.Glyph"), System.Drawing.Image)
        Me.StartupType2Button.Id = 12
        Me.StartupType2Button.Name = "ai"
        AddHandler Me.StartupType2Button.ItemClick, AddressOf Me.StartupType2Button_ItemClick
        '
        'StartupType3Button
        '
        Me.StartupType3Button.Caption = Translations.Tr("Stop", 1779)
        Me.StartupType3Button.Glyph = CType(resources.GetObject("aj.Glyph"), System.Drawing.Image)
        Me.StartupType3Button.Id = 13
        Me.StartupType3Button.Name = "aj"
        AddHandler Me.StartupType3Button.ItemClick, AddressOf Me.StartupType3Button_ItemClick
        '
        'DeleteButton
        '
        Me.DeleteButton.Caption = Translations.Tr("Delete", 1307)
        Me.DeleteButton.Glyph = CType(resources.GetObject("ak.Glyph"), System.Drawing.Image)
        Me.DeleteButton.Id = 14
        Me.DeleteButton.Name = "ak"
        AddHandler Me.DeleteButton.ItemClick, AddressOf Me.DeleteButton_ItemClick
        '
        'AdvancedSubItem
        '
        Me.AdvancedSubItem.Caption = Translations.Tr("Advanced", 1828)
        Me.AdvancedSubItem.Glyph = CType(resources.GetObject("q.Glyph"), System.Drawing.Image)
        Me.AdvancedSubItem.Id = 3
        Me.AdvancedSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.CheckAllButton), New DevExpress.XtraBars.LinkPersistInfo(Me.CheckSelectedButton)})
        Me.AdvancedSubItem.Name = "q"
        '
        'CheckAllButton
        '
        Me.CheckAllButton.Caption = Translations.Tr(Translations.Tr("Advanced properties", 1829), 1829)
        Me.CheckAllButton.Id = 4
        Me.CheckAllButton.Name = "r"
        AddHandler Me.CheckAllButton.ItemClick, AddressOf Me.CheckAllButton_ItemClick
        '
        'CheckSelectedButton
        '
        Me.CheckSelectedButton.Caption = Translations.Tr(Translations.Tr("Check update", 1813), 1813)
        Me.CheckSelectedButton.Id = 5
        Me.CheckSelectedButton.Name = "s"
        AddHandler Me.CheckSelectedButton.ItemClick, AddressOf Me.CheckSelectedButton_ItemClick
        '
        'MainMenuBar
        '
        Me.MainMenuBar.BarName = Translations.Tr(Translations.Tr(Translations.Tr("Main menu", 1252), 1252), 1252)
        Me.MainMenuBar.DockCol = 0
        Me.MainMenuBar.DockRow = 0
        Me.MainMenuBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.MainMenuBar.FloatLocation = New System.Drawing.Point(-35, 176)
        Me.MainMenuBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PredefinedButton, True), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.CustomButton, True)})
        Me.MainMenuBar.OptionsBar.MultiLine = True
        Me.MainMenuBar.OptionsBar.UseWholeRow = True
        Me.MainMenuBar.Text = Translations.Tr(Translations.Tr(Translations.Tr("Main menu", 1252), 1252), 1252)
        Me.MainMenuBar.Visible = False
        '
        'PredefinedButton
        '
        Me.PredefinedButton.Caption = Translations.Tr("Predefine", 1099)
        Me.PredefinedButton.Id = 17
        Me.PredefinedButton.Name = "am"
        Me.PredefinedButton.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        AddHandler Me.PredefinedButton.ItemClick, AddressOf Me.PredefinedButton_ItemClick
        '
        'CustomButton
        '
        Me.CustomButton.Caption = Translations.Tr("Custom", 1830)
        Me.CustomButton.Enabled = False
        Me.CustomButton.Id = 18
        Me.CustomButton.Name = "an"
        Me.CustomButton.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        AddHandler Me.CustomButton.ItemClick, AddressOf Me.CustomButton_ItemClick
        '
        'BarController
        '
        Me.BarController.LookAndFeel.SkinName = Module1.Decode("", 14)
        Me.BarController.LookAndFeel.UseDefaultLookAndFeel = False
        Me.BarController.PropertiesBar.AllowLinkLighting = False
        '
        'NewSubItem
        '
        Me.NewSubItem.Caption = "New"
        Me.NewSubItem.Id = 0
        Me.NewSubItem.Name = "vu"
        '
        'RefreshItem
        '
        Me.RefreshItem.Caption = "Refresh"
        Me.RefreshItem.Id = 2
        Me.RefreshItem.Name = "vv"
        '
        'StopItem
        '
        Me.StopItem.Caption = Translations.Tr(Translations.Tr("Properties", 1815), 1815)
        Me.StopItem.Id = 9
        Me.StopItem.Name = "af"
        AddHandler Me.StopItem.ItemClick, AddressOf Me.StopItem_ItemClick
        '
        'RefreshCursorItem
        '
        Me.RefreshCursorItem.Caption = Translations.Tr("Refresh", 1264)
        Me.RefreshCursorItem.Id = 15
        Me.RefreshCursorItem.Name = "al"
        AddHandler Me.RefreshCursorItem.ItemClick, AddressOf Me.RefreshCursorItem_ItemClick
        '
        'SpareCheckAllItem
        '
        Me.SpareCheckAllItem.Caption = Translations.Tr(Translations.Tr("Advanced properties", 1829), 1829)
        Me.SpareCheckAllItem.Id = 22
        Me.SpareCheckAllItem.Name = "az"
        '
        'SpareCheckSelectedItem
        '
        Me.SpareCheckSelectedItem.Caption = Translations.Tr(Translations.Tr("Check update", 1813), 1813)
        Me.SpareCheckSelectedItem.Id = 23
        Me.SpareCheckSelectedItem.Name = "ba"
        '
        'SpareAdvancedSubItem
        '
        Me.SpareAdvancedSubItem.Caption = "Advanced"
        Me.SpareAdvancedSubItem.Id = 24
        Me.SpareAdvancedSubItem.Name = "bb"
        '
        'StartupTimer
        '
        AddHandler Me.StartupTimer.Tick, AddressOf Me.StartupTimer_Tick
        '
        'ServiceImages
        '
        Me.ServiceImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ServiceImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.ServiceImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'CheckWorker
        '
        AddHandler Me.CheckWorker.DoWork, AddressOf Me.CheckWorker_DoWork
        AddHandler Me.CheckWorker.RunWorkerCompleted, AddressOf Me.CheckWorker_RunWorkerCompleted
        '
        'SpareMenuBar
        '
        Me.SpareMenuBar.BarName = Translations.Tr(Translations.Tr(Translations.Tr("Main menu", 1252), 1252), 1252)
        Me.SpareMenuBar.DockCol = 0
        Me.SpareMenuBar.DockRow = 0
        Me.SpareMenuBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.SpareMenuBar.FloatLocation = New System.Drawing.Point(-35, 176)
        Me.SpareMenuBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PredefinedButton, True), New DevExpress.XtraBars.LinkPersistInfo(Me.CustomButton, True)})
        Me.SpareMenuBar.OptionsBar.MultiLine = True
        Me.SpareMenuBar.OptionsBar.UseWholeRow = True
        Me.SpareMenuBar.Text = Translations.Tr(Translations.Tr(Translations.Tr("Main menu", 1252), 1252), 1252)
        '
        'SpareBarManager
        '
        Me.SpareBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.SpareToolsBar, Me.SpareMainMenuBar})
        Me.SpareBarManager.Controller = Me.BarController
        Me.SpareBarManager.DockControls.Add(Me.SpareDockTop)
        Me.SpareBarManager.DockControls.Add(Me.SpareDockBottom)
        Me.SpareBarManager.DockControls.Add(Me.SpareDockLeft)
        Me.SpareBarManager.DockControls.Add(Me.SpareDockRight)
        Me.SpareBarManager.Form = Me
        Me.SpareBarManager.MainMenu = Me.SpareMainMenuBar
        Me.SpareBarManager.MaxItemId = 0
        '
        'SpareToolsBar
        '
        Me.SpareToolsBar.BarName = Translations.Tr(Translations.Tr("Tools", 1081), 1081)
        Me.SpareToolsBar.DockCol = 0
        Me.SpareToolsBar.DockRow = 1
        Me.SpareToolsBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.SpareToolsBar.Text = Translations.Tr(Translations.Tr("Tools", 1081), 1081)
        Me.SpareToolsBar.Visible = False
        '
        'SpareMainMenuBar
        '
        Me.SpareMainMenuBar.BarName = Translations.Tr(Translations.Tr(Translations.Tr("Main menu", 1252), 1252), 1252)
        Me.SpareMainMenuBar.DockCol = 0
        Me.SpareMainMenuBar.DockRow = 0
        Me.SpareMainMenuBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.SpareMainMenuBar.OptionsBar.MultiLine = True
        Me.SpareMainMenuBar.OptionsBar.UseWholeRow = True
        Me.SpareMainMenuBar.Text = Translations.Tr(Translations.Tr(Translations.Tr("Main menu", 1252), 1252), 1252)
        '
        'ServicesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ContentPanel)
        Me.Controls.Add(Me.BarDockLeft)
        Me.Controls.Add(Me.BarDockRight)
        Me.Controls.Add(Me.BarDockBottom)
        Me.Controls.Add(Me.BarDockTop)
        Me.Controls.Add(Me.SpareDockLeft)
        Me.Controls.Add(Me.SpareDockRight)
        Me.Controls.Add(Me.SpareDockBottom)
        Me.Controls.Add(Me.SpareDockTop)
        Me.Name = "ServiceView"
        Me.Size = New System.Drawing.Size(881, 442)
        Me.Controls.SetChildIndex(Me.SpareDockTop, 0)
        Me.Controls.SetChildIndex(Me.SpareDockBottom, 0)
        Me.Controls.SetChildIndex(Me.SpareDockRight, 0)
        Me.Controls.SetChildIndex(Me.SpareDockLeft, 0)
        Me.Controls.SetChildIndex(Me.BarDockTop, 0)
        Me.Controls.SetChildIndex(Me.BarDockBottom, 0)
        Me.Controls.SetChildIndex(Me.BarDockRight, 0)
        Me.Controls.SetChildIndex(Me.BarDockLeft, 0)
        Me.Controls.SetChildIndex(Me.ContentPanel, 0)
        Me.Controls.SetChildIndex(Me._titleLabel, 0)
        Me.ContentPanel.ResumeLayout(False)
        Me.DescriptionPanel.ResumeLayout(False)
        CType(Me.MainBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpareBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
