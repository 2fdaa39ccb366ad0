Partial Class SyncForm
    Inherits CollapsiblePanel

    Private components As System.ComponentModel.IContainer
    Private ContentPanel As System.Windows.Forms.Panel
    Public MainList As System.Windows.Forms.ListView
    Private MainNameColumn As System.Windows.Forms.ColumnHeader
    Private MainSizeColumn As System.Windows.Forms.ColumnHeader
    Private MainInfoColumn As System.Windows.Forms.ColumnHeader
    Private MainCountColumn As System.Windows.Forms.ColumnHeader
    Private MainHiddenColumn As System.Windows.Forms.ColumnHeader
    Public ShadowList As System.Windows.Forms.ListView
    Private ShadowNameColumn As System.Windows.Forms.ColumnHeader
    Private ShadowSizeColumn As System.Windows.Forms.ColumnHeader
    Private ShadowInfoColumn As System.Windows.Forms.ColumnHeader
    Private ShadowCountColumn As System.Windows.Forms.ColumnHeader
    Private ShadowHiddenColumn As System.Windows.Forms.ColumnHeader
    Private MainBarManager As DevExpress.XtraBars.BarManager
    Private ActionsBar As DevExpress.XtraBars.Bar
    Private MainMenuBar As DevExpress.XtraBars.Bar
    Private BarDockTop As DevExpress.XtraBars.BarDockControl
    Private BarDockBottom As DevExpress.XtraBars.BarDockControl
    Private BarDockLeft As DevExpress.XtraBars.BarDockControl
    Private BarDockRight As DevExpress.XtraBars.BarDockControl
    Private BarController As DevExpress.XtraBars.BarAndDockingController
    Private CleanAllButton As DevExpress.XtraBars.BarButtonItem
    Private CleanSelectedButton As DevExpress.XtraBars.BarButtonItem
    Private StatusItem As DevExpress.XtraBars.BarStaticItem
    Private Icons As System.Windows.Forms.ImageList

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub


    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SyncForm))
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.MainList = New System.Windows.Forms.ListView()
        Me.MainNameColumn = New System.Windows.Forms.ColumnHeader()
        Me.MainSizeColumn = New System.Windows.Forms.ColumnHeader()
        Me.MainInfoColumn = New System.Windows.Forms.ColumnHeader()
        Me.MainCountColumn = New System.Windows.Forms.ColumnHeader()
        Me.MainHiddenColumn = New System.Windows.Forms.ColumnHeader()
        Me.ShadowList = New System.Windows.Forms.ListView()
        Me.ShadowNameColumn = New System.Windows.Forms.ColumnHeader()
        Me.ShadowSizeColumn = New System.Windows.Forms.ColumnHeader()
        Me.ShadowInfoColumn = New System.Windows.Forms.ColumnHeader()
        Me.ShadowCountColumn = New System.Windows.Forms.ColumnHeader()
        Me.ShadowHiddenColumn = New System.Windows.Forms.ColumnHeader()
        Me.MainBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.ActionsBar = New DevExpress.XtraBars.Bar()
        Me.CleanAllButton = New DevExpress.XtraBars.BarButtonItem()
        Me.CleanSelectedButton = New DevExpress.XtraBars.BarButtonItem()
        Me.MainMenuBar = New DevExpress.XtraBars.Bar()
        Me.StatusItem = New DevExpress.XtraBars.BarStaticItem()
        Me.BarController = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.BarDockTop = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockBottom = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockLeft = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockRight = New DevExpress.XtraBars.BarDockControl()
        Me.Icons = New System.Windows.Forms.ImageList(Me.components)
        Me.ContentPanel.SuspendLayout()
        CType(Me.MainBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_titleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Size = New System.Drawing.Size(951, 18)
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.MainList)
        Me.ContentPanel.Controls.Add(Me.ShadowList)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Location = New System.Drawing.Point(0, 67)
        Me.ContentPanel.Name = "xx"
        Me.ContentPanel.Size = New System.Drawing.Size(951, 392)
        Me.ContentPanel.TabIndex = 0
        '
        'MainList
        '
        Me.MainList.CheckBoxes = True
        Me.MainList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.MainNameColumn, Me.MainSizeColumn, Me.MainInfoColumn, Me.MainCountColumn, Me.MainHiddenColumn})
        Me.MainList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainList.FullRowSelect = True
        Me.MainList.GridLines = True
        Me.MainList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.MainList.Location = New System.Drawing.Point(0, 0)
        Me.MainList.Name = "xy"
        Me.MainList.Size = New System.Drawing.Size(951, 392)
        Me.MainList.TabIndex = 47
        Me.MainList.UseCompatibleStateImageBehavior = False
        Me.MainList.View = System.Windows.Forms.View.Details
        AddHandler Me.MainList.ItemCheck, AddressOf Me.MainList_ItemCheck
        '
        'MainNameColumn
        '
        Me.MainNameColumn.Text = Translations.Tr("Strieborné objekty", 1787)
        Me.MainNameColumn.Width = 458
        '
        'MainSizeColumn
        '
        Me.MainSizeColumn.Text = Translations.Tr(Translations.Tr("Veľkosť", 1788), 1788)
        Me.MainSizeColumn.Width = 107
        '
        'MainInfoColumn
        '
        Me.MainInfoColumn.Text = Translations.Tr(Translations.Tr("?", 1295), 1295)
        Me.MainInfoColumn.Width = 69
        '
        'MainCountColumn
        '
        Me.MainCountColumn.Text = Translations.Tr(Translations.Tr("Počet", 1789), 1789)
        Me.MainCountColumn.Width = 136
        '
        'MainHiddenColumn
        '
        Me.MainHiddenColumn.Width = 0
        '
        'ShadowList
        '
        Me.ShadowList.CheckBoxes = True
        Me.ShadowList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ShadowNameColumn, Me.ShadowSizeColumn, Me.ShadowInfoColumn, Me.ShadowCountColumn, Me.ShadowHiddenColumn})
        Me.ShadowList.Enabled = False
        Me.ShadowList.Font = New System.Drawing.Font("Seriga", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.ShadowList.FullRowSelect = True
        Me.ShadowList.GridLines = True
        Me.ShadowList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ShadowList.Location = New System.Drawing.Point(3, 23)
        Me.ShadowList.Name = "yo"
        Me.ShadowList.Size = New System.Drawing.Size(483, 155)
        Me.ShadowList.TabIndex = 48
        Me.ShadowList.UseCompatibleStateImageBehavior = False
        Me.ShadowList.View = System.Windows.Forms.View.Details
        Me.ShadowList.Visible = False
        AddHandler Me.ShadowList.ItemCheck, AddressOf Me.ShadowList_ItemCheck
        '
        'ShadowNameColumn
        '
        Me.ShadowNameColumn.Text = Translations.Tr("Transport", 1790)
        Me.ShadowNameColumn.Width = 423
        '
        'ShadowSizeColumn
        '
        Me.ShadowSizeColumn.Text = Translations.Tr(Translations.Tr("Veľkosť", 1788), 1788)
        Me.ShadowSizeColumn.Width = 80
        '
        'ShadowInfoColumn
        '
        Me.ShadowInfoColumn.Text = Translations.Tr(Translations.Tr("?", 1295), 1295)
        Me.ShadowInfoColumn.Width = 57
        '
        'ShadowCountColumn
        '
        Me.ShadowCountColumn.Text = Translations.Tr(Translations.Tr("Počet", 1789), 1789)
        Me.ShadowCountColumn.Width = 111
        '
        'ShadowHiddenColumn
        '
        Me.ShadowHiddenColumn.Width = 0
        '
        'MainBarManager
        '
        Me.MainBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.ActionsBar, Me.MainMenuBar})
        Me.MainBarManager.Controller = Me.BarController
        Me.MainBarManager.DockControls.Add(Me.BarDockTop)
        Me.MainBarManager.DockControls.Add(Me.BarDockBottom)
        Me.MainBarManager.DockControls.Add(Me.BarDockLeft)
        Me.MainBarManager.DockControls.Add(Me.BarDockRight)
        Me.MainBarManager.Form = Me
        Me.MainBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.CleanAllButton, Me.CleanSelectedButton, Me.StatusItem})
        Me.MainBarManager.MainMenu = Me.MainMenuBar
        Me.MainBarManager.MaxItemId = 4
        '
        'ActionsBar
        '
        Me.ActionsBar.BarName = Translations.Tr("Čistiť všetko", 1081)
        Me.ActionsBar.DockCol = 0
        Me.ActionsBar.DockRow = 1
        Me.ActionsBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.ActionsBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.CleanAllButton, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.CleanSelectedButton, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.ActionsBar.Text = Translations.Tr("Čistiť všetko", 1081)
        '
        'CleanAllButton
        '
        Me.CleanAllButton.Caption = Translations.Tr("Čistiť všetko", 1608)
        Me.CleanAllButton.Glyph = CType(resources.GetObject("bm.Glyph"), System.Drawing.Image)
        Me.CleanAllButton.Id = 0
        Me.CleanAllButton.Name = "bm"
        AddHandler Me.CleanAllButton.ItemClick, AddressOf Me.CleanAll_ItemClick
        '
        'CleanSelectedButton
        '
        Me.CleanSelectedButton.Caption = Translations.Tr("Čistiť vybrané", 1780)
        Me.CleanSelectedButton.Glyph = CType(resources.GetObject("bg.Glyph"), System.Drawing.Image)
        Me.CleanSelectedButton.Id = 2
        Me.CleanSelectedButton.Name = "bg"
        AddHandler Me.CleanSelectedButton.ItemClick, AddressOf Me.CleanSelected_ItemClick
        '
        'MainMenuBar
        '
        Me.MainMenuBar.BarName = Translations.Tr("Hlavné menu", 1252)
        Me.MainMenuBar.DockCol = 0
        Me.MainMenuBar.DockRow = 0
        Me.MainMenuBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.MainMenuBar.OptionsBar.MultiLine = True
        Me.MainMenuBar.OptionsBar.UseWholeRow = True
        Me.MainMenuBar.Text = Translations.Tr("Hlavné menu", 1252)
        '
        'StatusItem
        '
        Me.StatusItem.Id = 3
        Me.StatusItem.Name = "bv"
        Me.StatusItem.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarController
        '
        Me.BarController.LookAndFeel.SkinName = "Black"
        Me.BarController.LookAndFeel.UseDefaultLookAndFeel = False
        Me.BarController.PropertiesBar.AllowLinkLighting = False
        '
        'Icons
        '
        Me.Icons.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.Icons.ImageSize = New System.Drawing.Size(16, 16)
        Me.Icons.TransparentColor = System.Drawing.Color.Black
        '
        'SyncForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ContentPanel)
        Me.Controls.Add(Me.BarDockLeft)
        Me.Controls.Add(Me.BarDockRight)
        Me.Controls.Add(Me.BarDockBottom)
        Me.Controls.Add(Me.BarDockTop)
        Me.Name = "rr"
        Me.Size = New System.Drawing.Size(951, 459)
        Me.Controls.SetChildIndex(Me.BarDockTop, 0)
        Me.Controls.SetChildIndex(Me.BarDockBottom, 0)
        Me.Controls.SetChildIndex(Me.BarDockRight, 0)
        Me.Controls.SetChildIndex(Me.BarDockLeft, 0)
        Me.Controls.SetChildIndex(Me.ContentPanel, 0)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        Me.ContentPanel.ResumeLayout(False)
        CType(Me.MainBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
