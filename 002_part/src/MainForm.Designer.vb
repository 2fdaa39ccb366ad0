Partial Class MainForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso m_components IsNot Nothing Then
            m_components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private m_components As System.ComponentModel.IContainer
    Private m_ribbon As DevExpress.XtraBars.Ribbon.RibbonControl
    Private m_dockingController As DevExpress.XtraBars.BarAndDockingController
    Private m_ribbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private m_aboutMenuItem As DevExpress.XtraBars.BarButtonItem
    Private m_homeRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Private m_viewOptionsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Private m_viewHelpBarItem As DevExpress.XtraBars.BarButtonItem
    Private m_popupMenu As DevExpress.XtraBars.PopupMenu
    Private m_openBasketMenuItem As DevExpress.XtraBars.BarButtonItem
    Private m_clearBasketMenuItem As DevExpress.XtraBars.BarButtonItem
    Private m_myComputerMenuItem As DevExpress.XtraBars.BarButtonItem
    Private m_eventLogMenuItem As DevExpress.XtraBars.BarSubItem
    Private tabContainer As DevExpress.XtraBars.BarLinkContainerItem
    Private m_logFileMenuItem As DevExpress.XtraBars.BarButtonItem
    Private m_appDataMenuItem As DevExpress.XtraBars.BarButtonItem
    Private m_programFilesMenuItem As DevExpress.XtraBars.BarButtonItem
    Private m_regEditMenuItem As DevExpress.XtraBars.BarButtonItem
    Private m_applicationMenu As DevExpress.XtraBars.Ribbon.ApplicationMenu
    Private m_imageCollectionLarge As System.Windows.Forms.ImageList
    Private m_imageCollection As System.Windows.Forms.ImageList
    Private m_quitMenuItem As DevExpress.XtraBars.BarButtonItem
    Private m_hddSeparator As DevExpress.XtraBars.BarStaticItem
    Private m_makeShotsGroup As DevExpress.XtraBars.BarButtonGroup
    Private m_timeEditRepositoryItem As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Private m_checkHddTimer As System.Windows.Forms.Timer
    Private m_dockingManager As DevExpress.XtraBars.Docking.DockManager
    Private m_progressDockPanel As DevExpress.XtraBars.Docking.DockPanel
    Private m_dockPanel_Container As DevExpress.XtraBars.Docking.ControlContainer
    Private m_progressTabControl As ItemQueuePanel
    Private m_progressDockingController As DevExpress.XtraBars.BarAndDockingController
    Private m_autoHideContainerBottom As DevExpress.XtraBars.Docking.AutoHideContainer
    Private m_helpInfoMenuItem As DevExpress.XtraBars.BarButtonItem
    Private m_contextMenu As DevExpress.XtraBars.PopupMenu
    Private panelControlHost As System.Windows.Forms.Panel

    Private Sub InitializeComponent()
        Me.m_components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.m_ribbon = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.m_applicationMenu = New DevExpress.XtraBars.Ribbon.ApplicationMenu(Me.m_components)
        Me.m_eventLogMenuItem = New DevExpress.XtraBars.BarSubItem()
        Me.m_logFileMenuItem = New DevExpress.XtraBars.BarButtonItem()
        Me.m_appDataMenuItem = New DevExpress.XtraBars.BarButtonItem()
        Me.m_programFilesMenuItem = New DevExpress.XtraBars.BarButtonItem()
        Me.m_regEditMenuItem = New DevExpress.XtraBars.BarButtonItem()
        Me.m_openBasketMenuItem = New DevExpress.XtraBars.BarButtonItem()
        Me.m_clearBasketMenuItem = New DevExpress.XtraBars.BarButtonItem()
        Me.m_myComputerMenuItem = New DevExpress.XtraBars.BarButtonItem()
        Me.m_helpInfoMenuItem = New DevExpress.XtraBars.BarButtonItem()
        Me.m_dockingController = New DevExpress.XtraBars.BarAndDockingController(Me.m_components)
        Me.m_imageCollection = New System.Windows.Forms.ImageList(Me.m_components)
        Me.tabContainer = New DevExpress.XtraBars.BarLinkContainerItem()
        Me.m_quitMenuItem = New DevExpress.XtraBars.BarButtonItem()
        Me.m_hddSeparator = New DevExpress.XtraBars.BarStaticItem()
        Me.m_imageCollectionLarge = New System.Windows.Forms.ImageList(Me.m_components)
        Me.m_timeEditRepositoryItem = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.m_ribbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.m_popupMenu = New DevExpress.XtraBars.PopupMenu(Me.m_components)
        Me.m_aboutMenuItem = New DevExpress.XtraBars.BarButtonItem()
        Me.m_homeRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.m_viewOptionsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.m_viewHelpBarItem = New DevExpress.XtraBars.BarButtonItem()
        Me.m_makeShotsGroup = New DevExpress.XtraBars.BarButtonGroup()
        Me.m_checkHddTimer = New System.Windows.Forms.Timer(Me.m_components)
        Me.m_dockingManager = New DevExpress.XtraBars.Docking.DockManager(Me.m_components)
        Me.m_autoHideContainerBottom = New DevExpress.XtraBars.Docking.AutoHideContainer()
        Me.m_progressDockPanel = New DevExpress.XtraBars.Docking.DockPanel()
        Me.m_dockPanel_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.m_progressTabControl = New ItemQueuePanel()
        Me.m_progressDockingController = New DevExpress.XtraBars.BarAndDockingController(Me.m_components)
        Me.m_contextMenu = New DevExpress.XtraBars.PopupMenu(Me.m_components)
        Me.panelControlHost = New System.Windows.Forms.Panel()
        CType(Me.m_ribbon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_applicationMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_dockingController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_timeEditRepositoryItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_popupMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_dockingManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.m_autoHideContainerBottom.SuspendLayout()
        Me.m_progressDockPanel.SuspendLayout()
        Me.m_dockPanel_Container.SuspendLayout()
        CType(Me.m_progressDockingController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_contextMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'm_ribbon
        '
        Me.m_ribbon.ApplicationButtonDropDownControl = Me.m_applicationMenu
        Me.m_ribbon.ApplicationIcon = Nothing
        Me.m_ribbon.Categories.AddRange(New DevExpress.XtraBars.BarManagerCategory() {New DevExpress.XtraBars.BarManagerCategory("Tools", New System.Guid()), New DevExpress.XtraBars.BarManagerCategory(Localizator.SG.Tr("MainEnRUS", 1011), New System.Guid())})
        Me.m_ribbon.Controller = Me.m_dockingController
        Me.m_ribbon.Images = Me.m_imageCollection
        Me.m_ribbon.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.m_openBasketMenuItem, Me.m_clearBasketMenuItem, Me.m_myComputerMenuItem, Me.m_eventLogMenuItem, Me.tabContainer, Me.m_logFileMenuItem, Me.m_appDataMenuItem, Me.m_programFilesMenuItem, Me.m_regEditMenuItem, Me.m_quitMenuItem, Me.m_hddSeparator, Me.m_helpInfoMenuItem})
        Me.m_ribbon.LargeImages = Me.m_imageCollectionLarge
        Me.m_ribbon.Location = New System.Drawing.Point(0, 0)
        Me.m_ribbon.MaxItemId = 38
        Me.m_ribbon.Name = "Tools"
        Me.m_ribbon.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.m_timeEditRepositoryItem})
        Me.m_ribbon.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide
        Me.m_ribbon.Size = New System.Drawing.Size(930, 52)
        Me.m_ribbon.StatusBar = Me.m_ribbonStatusBar
        Me.m_ribbon.Toolbar.ItemLinks.Add(Me.m_eventLogMenuItem)
        Me.m_ribbon.Toolbar.ItemLinks.Add(Me.m_openBasketMenuItem)
        Me.m_ribbon.Toolbar.ItemLinks.Add(Me.m_myComputerMenuItem)
        Me.m_ribbon.Toolbar.ItemLinks.Add(Me.m_helpInfoMenuItem)
        '
        'm_applicationMenu
        '
        Me.m_applicationMenu.BottomPaneControlContainer = Nothing
        Me.m_applicationMenu.ItemLinks.Add(Me.m_eventLogMenuItem)
        Me.m_applicationMenu.ItemLinks.Add(Me.m_logFileMenuItem)
        Me.m_applicationMenu.ItemLinks.Add(Me.m_openBasketMenuItem)
        Me.m_applicationMenu.ItemLinks.Add(Me.m_clearBasketMenuItem)
        Me.m_applicationMenu.ItemLinks.Add(Me.m_myComputerMenuItem)
        Me.m_applicationMenu.ItemLinks.Add(Me.m_helpInfoMenuItem)
        Me.m_applicationMenu.Name = "Tools"
        Me.m_applicationMenu.Ribbon = Me.m_ribbon
        Me.m_applicationMenu.RightPaneControlContainer = Nothing
        Me.m_applicationMenu.ShowRightPane = True
        '
        'm_eventLogMenuItem
        '
        Me.m_eventLogMenuItem.Caption = Localizator.SG.Tr("Tools", 1068)
        Me.m_eventLogMenuItem.Id = 19
        Me.m_eventLogMenuItem.ImageIndex = 0
        Me.m_eventLogMenuItem.LargeImageIndex = 4
        Me.m_eventLogMenuItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.m_logFileMenuItem), New DevExpress.XtraBars.LinkPersistInfo(Me.m_appDataMenuItem), New DevExpress.XtraBars.LinkPersistInfo(Me.m_programFilesMenuItem), New DevExpress.XtraBars.LinkPersistInfo(Me.m_regEditMenuItem)})
        Me.m_eventLogMenuItem.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.LargeImagesText
        Me.m_eventLogMenuItem.Name = "Tools"
        Me.m_eventLogMenuItem.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'm_logFileMenuItem
        '
        Me.m_logFileMenuItem.Caption = Localizator.SG.Tr("Tools", 1069)
        Me.m_logFileMenuItem.Glyph = CType(resources.GetObject("m_logFileMenuItem.Glyph"), System.Drawing.Image)
        Me.m_logFileMenuItem.Id = 21
        Me.m_logFileMenuItem.Name = "Tools"
        AddHandler Me.m_logFileMenuItem.ItemClick, AddressOf OnLogFileClick
        '
        'm_appDataMenuItem
        '
        Me.m_appDataMenuItem.Caption = Localizator.SG.Tr("Tools", 1070)
        Me.m_appDataMenuItem.Glyph = CType(resources.GetObject("m_appDataMenuItem.Glyph"), System.Drawing.Image)
        Me.m_appDataMenuItem.Id = 22
        Me.m_appDataMenuItem.Name = "Tools"
        AddHandler Me.m_appDataMenuItem.ItemClick, AddressOf OnOpenAppDataClick
        '
        'm_programFilesMenuItem
        '
        Me.m_programFilesMenuItem.Caption = Localizator.SG.Tr("Tools", 1071)
        Me.m_programFilesMenuItem.Glyph = CType(resources.GetObject("m_programFilesMenuItem.Glyph"), System.Drawing.Image)
        Me.m_programFilesMenuItem.Id = 23
        Me.m_programFilesMenuItem.Name = "Tools"
        AddHandler Me.m_programFilesMenuItem.ItemClick, AddressOf OnOpenProgramFilesClick
        '
        'm_regEditMenuItem
        '
        Me.m_regEditMenuItem.Caption = Localizator.SG.Tr("Tools", 1072)
        Me.m_regEditMenuItem.Glyph = CType(resources.GetObject("m_regEditMenuItem.Glyph"), System.Drawing.Image)
        Me.m_regEditMenuItem.Id = 24
        Me.m_regEditMenuItem.Name = "Tools"
        AddHandler Me.m_regEditMenuItem.ItemClick, AddressOf OnRegEditClick
        '
        'm_openBasketMenuItem
        '
        Me.m_openBasketMenuItem.Caption = Localizator.SG.Tr("Tools", 1073)
        Me.m_openBasketMenuItem.Id = 16
        Me.m_openBasketMenuItem.ImageIndex = 1
        Me.m_openBasketMenuItem.LargeImageIndex = 7
        Me.m_openBasketMenuItem.Name = "Tools"
        AddHandler Me.m_openBasketMenuItem.ItemClick, AddressOf OnOpenBasketClick
        '
        'm_clearBasketMenuItem
        '
        Me.m_clearBasketMenuItem.Caption = Localizator.SG.Tr("Tools", 1074)
        Me.m_clearBasketMenuItem.Glyph = CType(resources.GetObject("m_clearBasketMenuItem.Glyph"), System.Drawing.Image)
        Me.m_clearBasketMenuItem.Id = 17
        Me.m_clearBasketMenuItem.Name = "Tools"
        AddHandler Me.m_clearBasketMenuItem.ItemClick, AddressOf OnClearBasketClick
        '
        'm_myComputerMenuItem
        '
        Me.m_myComputerMenuItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.m_myComputerMenuItem.Caption = Localizator.SG.Tr("Tools", 1075)
        Me.m_myComputerMenuItem.Id = 18
        Me.m_myComputerMenuItem.ImageIndex = 2
        Me.m_myComputerMenuItem.LargeImageIndex = 1
        Me.m_myComputerMenuItem.Name = "Tools"
        AddHandler Me.m_myComputerMenuItem.ItemClick, AddressOf OnHddInformationClick
        '
        'm_helpInfoMenuItem
        '
        Me.m_helpInfoMenuItem.Caption = Localizator.SG.Tr("Tools", 1076)
        Me.m_helpInfoMenuItem.Glyph = CType(resources.GetObject("m_helpInfoMenuItem.Glyph"), System.Drawing.Image)
        Me.m_helpInfoMenuItem.Id = 37
        Me.m_helpInfoMenuItem.Name = "Tools"
        AddHandler Me.m_helpInfoMenuItem.ItemClick, AddressOf OnHelpInfoClick
        '
        'm_dockingController
        '
        Me.m_dockingController.AppearancesDocking.HidePanelButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.m_dockingController.AppearancesDocking.HidePanelButtonActive.Options.UseBackColor = True
        Me.m_dockingController.AppearancesDocking.PanelCaptionActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.m_dockingController.AppearancesDocking.PanelCaptionActive.Options.UseBackColor = True
        Me.m_dockingController.LookAndFeel.SkinName = "VS2010"
        Me.m_dockingController.LookAndFeel.UseDefaultLookAndFeel = False
        Me.m_dockingController.PropertiesBar.AllowLinkLighting = False
        '
        'm_imageCollection
        '
        Me.m_imageCollection.ImageStream = CType(resources.GetObject("m_imageCollection.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.m_imageCollection.TransparentColor = System.Drawing.Color.Transparent
        Me.m_imageCollection.Images.SetKeyName(0, "page_world.png")
        Me.m_imageCollection.Images.SetKeyName(1, "brick.png")
        Me.m_imageCollection.Images.SetKeyName(2, "computer.png")
        '
        'tabContainer
        '
        Me.tabContainer.Caption = "Tools"
        Me.tabContainer.Id = 20
        Me.tabContainer.Name = "Tools"
        '
        'm_quitMenuItem
        '
        Me.m_quitMenuItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.m_quitMenuItem.Caption = Localizator.SG.Tr("Tools", 1077)
        Me.m_quitMenuItem.Description = Localizator.SG.Tr("Tools", 1078)
        Me.m_quitMenuItem.Id = 25
        Me.m_quitMenuItem.Name = "Tools"
        '
        'm_hddSeparator
        '
        Me.m_hddSeparator.Caption = Localizator.SG.Tr("Tools", 1079)
        Me.m_hddSeparator.Id = 28
        Me.m_hddSeparator.Name = "Tools"
        Me.m_hddSeparator.TextAlignment = System.Drawing.StringAlignment.Center
        AddHandler Me.m_hddSeparator.ItemClick, AddressOf HandleStatusClick
        '
        'm_imageCollectionLarge
        '
        Me.m_imageCollectionLarge.ImageStream = CType(resources.GetObject("m_imageCollectionLarge.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.m_imageCollectionLarge.TransparentColor = System.Drawing.Color.Transparent
        Me.m_imageCollectionLarge.Images.SetKeyName(0, "ghost.png")
        Me.m_imageCollectionLarge.Images.SetKeyName(1, "brick.png")
        Me.m_imageCollectionLarge.Images.SetKeyName(2, "block.png")
        Me.m_imageCollectionLarge.Images.SetKeyName(3, "Calculator.png")
        Me.m_imageCollectionLarge.Images.SetKeyName(4, "logs.png")
        Me.m_imageCollectionLarge.Images.SetKeyName(5, "Address_book.png")
        Me.m_imageCollectionLarge.Images.SetKeyName(6, "application.png")
        Me.m_imageCollectionLarge.Images.SetKeyName(7, "folder_add.png")
        '
        'm_timeEditRepositoryItem
        '
        Me.m_timeEditRepositoryItem.Name = "Tools"
        '
        'm_ribbonStatusBar
        '
        Me.m_ribbonStatusBar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.m_ribbonStatusBar.ItemLinks.Add(Me.m_quitMenuItem)
        Me.m_ribbonStatusBar.ItemLinks.Add(Me.m_myComputerMenuItem)
        Me.m_ribbonStatusBar.ItemLinks.Add(Me.m_hddSeparator)
        Me.m_ribbonStatusBar.Location = New System.Drawing.Point(0, 639)
        Me.m_ribbonStatusBar.Name = "Tools"
        Me.m_ribbonStatusBar.Ribbon = Me.m_ribbon
        Me.m_ribbonStatusBar.Size = New System.Drawing.Size(930, 23)
        '
        'm_popupMenu
        '
        Me.m_popupMenu.ItemLinks.Add(Me.m_eventLogMenuItem)
        Me.m_popupMenu.ItemLinks.Add(Me.m_openBasketMenuItem)
        Me.m_popupMenu.ItemLinks.Add(Me.m_clearBasketMenuItem)
        Me.m_popupMenu.ItemLinks.Add(Me.m_myComputerMenuItem)
        Me.m_popupMenu.Name = "Tools"
        Me.m_popupMenu.Ribbon = Me.m_ribbon
        Me.m_popupMenu.ShowCaption = True
        '
        'm_aboutMenuItem
        '
        Me.m_aboutMenuItem.Caption = "Tools"
        Me.m_aboutMenuItem.Id = 2
        Me.m_aboutMenuItem.Name = "Tools"
        '
        'm_homeRibbonPage
        '
        Me.m_homeRibbonPage.Name = "Tools"
        Me.m_homeRibbonPage.Text = "Tools"
        '
        'm_viewOptionsRibbonPageGroup
        '
        Me.m_viewOptionsRibbonPageGroup.Name = "Tools"
        Me.m_viewOptionsRibbonPageGroup.ShowCaptionButton = False
        Me.m_viewOptionsRibbonPageGroup.Text = "Tools"
        '
        'm_viewHelpBarItem
        '
        Me.m_viewHelpBarItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.m_viewHelpBarItem.Caption = "Tools"
        Me.m_viewHelpBarItem.Id = 1
        Me.m_viewHelpBarItem.Name = "Tools"
        '
        'm_makeShotsGroup
        '
        Me.m_makeShotsGroup.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.m_makeShotsGroup.Caption = "Tools"
        Me.m_makeShotsGroup.Id = 29
        Me.m_makeShotsGroup.Name = "Tools"
        '
        'm_checkHddTimer
        '
        Me.m_checkHddTimer.Interval = 500
        '
        'm_dockingManager
        '
        Me.m_dockingManager.AutoHideContainers.AddRange(New DevExpress.XtraBars.Docking.AutoHideContainer() {Me.m_autoHideContainerBottom})
        Me.m_dockingManager.Controller = Me.m_progressDockingController
        Me.m_dockingManager.Form = Me
        Me.m_dockingManager.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "System.Windows.Forms.StatusBar", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip"})
        '
        'm_autoHideContainerBottom
        '
        Me.m_autoHideContainerBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.m_autoHideContainerBottom.Controls.Add(Me.m_progressDockPanel)
        Me.m_autoHideContainerBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.m_autoHideContainerBottom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.m_autoHideContainerBottom.Location = New System.Drawing.Point(0, 620)
        Me.m_autoHideContainerBottom.Name = "Tools"
        Me.m_autoHideContainerBottom.Size = New System.Drawing.Size(930, 19)
        '
        'm_progressDockPanel
        '
        Me.m_progressDockPanel.Controls.Add(Me.m_dockPanel_Container)
        Me.m_progressDockPanel.Dock = DevExpress.XtraBars.Docking.DockingStyle.Bottom
        Me.m_progressDockPanel.FloatSize = New System.Drawing.Size(600, 168)
        Me.m_progressDockPanel.FloatVertical = True
        Me.m_progressDockPanel.ForeColor = System.Drawing.Color.White
        Me.m_progressDockPanel.ID = New System.Guid()
        Me.m_progressDockPanel.Location = New System.Drawing.Point(0, 0)
        Me.m_progressDockPanel.Name = "Tools"
        Me.m_progressDockPanel.Options.AllowDockFill = False
        Me.m_progressDockPanel.Options.AllowDockLeft = False
        Me.m_progressDockPanel.Options.AllowDockRight = False
        Me.m_progressDockPanel.Options.AllowDockTop = False
        Me.m_progressDockPanel.Options.AllowFloating = False
        Me.m_progressDockPanel.Options.FloatOnDblClick = False
        Me.m_progressDockPanel.Options.ShowCloseButton = False
        Me.m_progressDockPanel.OriginalSize = New System.Drawing.Size(0, 0)
        Me.m_progressDockPanel.SavedDock = DevExpress.XtraBars.Docking.DockingStyle.Bottom
        Me.m_progressDockPanel.SavedIndex = 0
        Me.m_progressDockPanel.Size = New System.Drawing.Size(930, 247)
        Me.m_progressDockPanel.Text = Localizator.SG.Tr("Tools", 1047)
        Me.m_progressDockPanel.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        AddHandler Me.m_progressDockPanel.MouseMove, AddressOf OnMouseMove
        '
        'm_dockPanel_Container
        '
        Me.m_dockPanel_Container.Controls.Add(Me.m_progressTabControl)
        Me.m_dockPanel_Container.Location = New System.Drawing.Point(3, 29)
        Me.m_dockPanel_Container.Name = "Tools"
        Me.m_dockPanel_Container.Size = New System.Drawing.Size(924, 215)
        Me.m_dockPanel_Container.TabIndex = 0
        '
        'm_progressTabControl
        '
        Me.m_progressTabControl.AutoScroll = True
        Me.m_progressTabControl.BackColor = System.Drawing.Color.WhiteSmoke
        Me.m_progressTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.m_progressTabControl.Location = New System.Drawing.Point(0, 0)
        Me.m_progressTabControl.Name = "Tools"
        Me.m_progressTabControl.Size = New System.Drawing.Size(924, 215)
        Me.m_progressTabControl.TabIndex = 0
        AddHandler Me.m_progressTabControl.MouseMove, AddressOf OnMouseMove
        '
        'm_progressDockingController
        '
        Me.m_progressDockingController.AppearancesDocking.ActiveTab.ForeColor = System.Drawing.Color.Navy
        Me.m_progressDockingController.AppearancesDocking.ActiveTab.Options.UseForeColor = True
        Me.m_progressDockingController.AppearancesDocking.PanelCaptionActive.ForeColor = System.Drawing.Color.Navy
        Me.m_progressDockingController.AppearancesDocking.PanelCaptionActive.Options.UseForeColor = True
        Me.m_progressDockingController.LookAndFeel.SkinName = "Tools"
        Me.m_progressDockingController.LookAndFeel.UseDefaultLookAndFeel = False
        Me.m_progressDockingController.PropertiesBar.AllowLinkLighting = False
        '
        'm_contextMenu
        '
        Me.m_contextMenu.Name = "Tools"
        Me.m_contextMenu.Ribbon = Me.m_ribbon
        '
        'panelControlHost
        '
        Me.panelControlHost.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.panelControlHost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelControlHost.ForeColor = System.Drawing.Color.Red
        Me.panelControlHost.Location = New System.Drawing.Point(0, 52)
        Me.panelControlHost.Name = "Tools"
        Me.panelControlHost.Size = New System.Drawing.Size(930, 568)
        Me.panelControlHost.TabIndex = 1
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(930, 662)
        Me.Controls.Add(Me.panelControlHost)
        Me.Controls.Add(Me.m_autoHideContainerBottom)
        Me.Controls.Add(Me.m_ribbonStatusBar)
        Me.Controls.Add(Me.m_ribbon)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(100, 100)
        Me.Name = "Tools"
        Me.Ribbon = Me.m_ribbon
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.m_ribbonStatusBar
        Me.Text = Localizator.SG.Tr("Tools", 1080)
        AddHandler Me.HelpButtonClicked, AddressOf OnHelpButtonClicked
        AddHandler Me.FormClosing, AddressOf OnFormClosing
        CType(Me.m_ribbon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_applicationMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_dockingController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_timeEditRepositoryItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_popupMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_dockingManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_autoHideContainerBottom.ResumeLayout(False)
        Me.m_progressDockPanel.ResumeLayout(False)
        Me.m_dockPanel_Container.ResumeLayout(False)
        CType(Me.m_progressDockingController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_contextMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
