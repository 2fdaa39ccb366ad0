Partial Class ItemBrowserPanel
    Inherits BaseForm2

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (Me.components Is Nothing) Then
                Me.components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)

    End Sub

#Region " Component Designer generated code "

    'Required by the Component Designer 
    Private components As System.ComponentModel.IContainer

    Private m_bmDefragmentation As DevExpress.XtraBars.BarManager

    Private m_brDefInput As DevExpress.XtraBars.Bar

    Private m_bbiAnalyze As DevExpress.XtraBars.BarButtonItem

    Private m_brMainMenu As DevExpress.XtraBars.Bar

    Private m_bbiBack As DevExpress.XtraBars.BarButtonItem

    Private m_bacDefragmentation As DevExpress.XtraBars.BarAndDockingController

    Private barDockControlTop As DevExpress.XtraBars.BarDockControl

    Private barDockControlBottom As DevExpress.XtraBars.BarDockControl

    Private barDockControlLeft As DevExpress.XtraBars.BarDockControl

    Private barDockControlRight As DevExpress.XtraBars.BarDockControl

    Private m_ilDefragmentator As System.Windows.Forms.ListView

    Private m_ilLargeImageList As System.Windows.Forms.ImageList

    Private m_bbiDefrag As DevExpress.XtraBars.BarButtonItem

    Private m_bbiReports As DevExpress.XtraBars.BarButtonItem

    Private m_bbiDefragOption As DevExpress.XtraBars.BarButtonItem

    Private m_bbiAddDefrag As DevExpress.XtraBars.BarButtonItem

    Private m_iFillTimer As System.Windows.Forms.Timer

    Private chName As System.Windows.Forms.ColumnHeader

    Private chKeyPath As System.Windows.Forms.ColumnHeader

    Private chValuePath As System.Windows.Forms.ColumnHeader

    Private chIconFile As System.Windows.Forms.ColumnHeader

    Private chIconIndex As System.Windows.Forms.ColumnHeader

    Private chDefaultIconFile As System.Windows.Forms.ColumnHeader

    Private chDefaultIconIndex As System.Windows.Forms.ColumnHeader

    Private chType As System.Windows.Forms.ColumnHeader

    Private chChanged As System.Windows.Forms.ColumnHeader

    Private chOriginalName As System.Windows.Forms.ColumnHeader

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemBrowserPanel))
        Me.m_bmDefragmentation = New DevExpress.XtraBars.BarManager(Me.components)
        Me.m_brDefInput = New DevExpress.XtraBars.Bar()
        Me.m_bbiAnalyze = New DevExpress.XtraBars.BarButtonItem()
        Me.m_bbiDefrag = New DevExpress.XtraBars.BarButtonItem()
        Me.m_bbiReports = New DevExpress.XtraBars.BarButtonItem()
        Me.m_bbiDefragOption = New DevExpress.XtraBars.BarButtonItem()
        Me.m_bbiAddDefrag = New DevExpress.XtraBars.BarButtonItem()
        Me.m_brMainMenu = New DevExpress.XtraBars.Bar()
        Me.m_bacDefragmentation = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.m_bbiBack = New DevExpress.XtraBars.BarButtonItem()
        Me.m_ilDefragmentator = New System.Windows.Forms.ListView()
        Me.chName = New System.Windows.Forms.ColumnHeader()
        Me.chKeyPath = New System.Windows.Forms.ColumnHeader()
        Me.chValuePath = New System.Windows.Forms.ColumnHeader()
        Me.chIconFile = New System.Windows.Forms.ColumnHeader()
        Me.chIconIndex = New System.Windows.Forms.ColumnHeader()
        Me.chDefaultIconFile = New System.Windows.Forms.ColumnHeader()
        Me.chDefaultIconIndex = New System.Windows.Forms.ColumnHeader()
        Me.chType = New System.Windows.Forms.ColumnHeader()
        Me.chChanged = New System.Windows.Forms.ColumnHeader()
        Me.chOriginalName = New System.Windows.Forms.ColumnHeader()
        Me.m_ilLargeImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.m_iFillTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.m_bmDefragmentation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_bacDefragmentation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_titleLabel
        '
        Me._titleLabel.Location = New System.Drawing.Point(0, 0)
        Me._titleLabel.Size = New System.Drawing.Size(818, 18)
        '
        'm_bmDefragmentation
        '
        Me.m_bmDefragmentation.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.m_brDefInput, Me.m_brMainMenu})
        Me.m_bmDefragmentation.Controller = Me.m_bacDefragmentation
        Me.m_bmDefragmentation.DockControls.Add(Me.barDockControlTop)
        Me.m_bmDefragmentation.DockControls.Add(Me.barDockControlBottom)
        Me.m_bmDefragmentation.DockControls.Add(Me.barDockControlLeft)
        Me.m_bmDefragmentation.DockControls.Add(Me.barDockControlRight)
        Me.m_bmDefragmentation.Form = Me
        Me.m_bmDefragmentation.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.m_bbiBack, Me.m_bbiAnalyze, Me.m_bbiDefrag, Me.m_bbiReports, Me.m_bbiDefragOption, Me.m_bbiAddDefrag})
        Me.m_bmDefragmentation.MainMenu = Me.m_brMainMenu
        Me.m_bmDefragmentation.MaxItemId = 8
        '
        'm_brDefInput
        '
        Me.m_brDefInput.BarName = Translations.Tr(Translations.Tr(ksg.gw.cv, 1081), 1081)
        Me.m_brDefInput.DockCol = 0
        Me.m_brDefInput.DockRow = 1
        Me.m_brDefInput.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.m_brDefInput.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.m_bbiAnalyze, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.m_bbiDefrag, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.m_bbiReports, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.m_bbiDefragOption, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.m_bbiAddDefrag, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.m_brDefInput.Text = Translations.Tr(Translations.Tr(ksg.gw.cv, 1081), 1081)
        '
        'm_bbiAnalyze
        '
        Me.m_bbiAnalyze.Caption = Translations.Tr(ksg.gw.cv, 1565)
        Me.m_bbiAnalyze.Glyph = CType(resources.GetObject("m_bbiAnalyze.Glyph"), System.Drawing.Image)
        Me.m_bbiAnalyze.Id = 1
        Me.m_bbiAnalyze.Name = "m_bbiAnalyze"
        AddHandler Me.m_bbiAnalyze.ItemClick, AddressOf Me.m_bbiAnalyze_ItemClick
        '
        'm_bbiDefrag
        '
        Me.m_bbiDefrag.Caption = Translations.Tr(ksg.gw.cv, 1563)
        Me.m_bbiDefrag.Glyph = CType(resources.GetObject("m_bbiDefrag.Glyph"), System.Drawing.Image)
        Me.m_bbiDefrag.Id = 2
        Me.m_bbiDefrag.Name = "m_bbiDefrag"
        AddHandler Me.m_bbiDefrag.ItemClick, AddressOf Me.m_bbiDefrag_ItemClick
        '
        'm_bbiReports
        '
        Me.m_bbiReports.Caption = Translations.Tr(ksg.gw.cv, 1566)
        Me.m_bbiReports.Glyph = CType(resources.GetObject("m_bbiReports.Glyph"), System.Drawing.Image)
        Me.m_bbiReports.Id = 3
        Me.m_bbiReports.Name = "m_bbiReports"
        AddHandler Me.m_bbiReports.ItemClick, AddressOf Me.m_bbiReports_ItemClick
        '
        'm_bbiDefragOption
        '
        Me.m_bbiDefragOption.Caption = Translations.Tr(ksg.gw.cv, 1567)
        Me.m_bbiDefragOption.Glyph = CType(resources.GetObject("m_bbiDefragOption.Glyph"), System.Drawing.Image)
        Me.m_bbiDefragOption.Id = 4
        Me.m_bbiDefragOption.Name = "m_bbiDefragOption"
        AddHandler Me.m_bbiDefragOption.ItemClick, AddressOf Me.m_bbiDefragOption_ItemClick
        '
        'm_bbiAddDefrag
        '
        Me.m_bbiAddDefrag.Caption = Translations.Tr(ksg.gw.cv, 1568)
        Me.m_bbiAddDefrag.Glyph = CType(resources.GetObject("m_bbiAddDefrag.Glyph"), System.Drawing.Image)
        Me.m_bbiAddDefrag.Id = 5
        Me.m_bbiAddDefrag.Name = "m_bbiAddDefrag"
        AddHandler Me.m_bbiAddDefrag.ItemClick, AddressOf Me.m_bbiAddDefrag_ItemClick
        '
        'm_brMainMenu
        '
        Me.m_brMainMenu.BarName = Translations.Tr(Translations.Tr(ksg.gw.cv, 1252), 1252)
        Me.m_brMainMenu.DockCol = 0
        Me.m_brMainMenu.DockRow = 0
        Me.m_brMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.m_brMainMenu.OptionsBar.MultiLine = True
        Me.m_brMainMenu.OptionsBar.UseWholeRow = True
        Me.m_brMainMenu.Text = Translations.Tr(Translations.Tr(ksg.gw.cv, 1252), 1252)
        '
        'm_bacDefragmentation
        '
        Me.m_bacDefragmentation.LookAndFeel.SkinName = "Office 2010 Blue"
        Me.m_bacDefragmentation.LookAndFeel.UseDefaultLookAndFeel = False
        Me.m_bacDefragmentation.PropertiesBar.AllowLinkLighting = False
        '
        'm_bbiBack
        '
        Me.m_bbiBack.Caption = Translations.Tr(ksg.gw.cv, 1607)
        Me.m_bbiBack.Id = 0
        Me.m_bbiBack.Name = "m_bbiBack"
        '
        'm_ilDefragmentator
        '
        Me.m_ilDefragmentator.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chName, Me.chKeyPath, Me.chValuePath, Me.chIconFile, Me.chIconIndex, Me.chDefaultIconFile, Me.chDefaultIconIndex, Me.chType, Me.chChanged, Me.chOriginalName})
        Me.m_ilDefragmentator.Dock = System.Windows.Forms.DockStyle.Fill
        Me.m_ilDefragmentator.HideSelection = False
        Me.m_ilDefragmentator.LargeImageList = Me.m_ilLargeImageList
        Me.m_ilDefragmentator.Location = New System.Drawing.Point(0, 67)
        Me.m_ilDefragmentator.MultiSelect = False
        Me.m_ilDefragmentator.Name = "m_ilDefragmentator"
        Me.m_ilDefragmentator.Size = New System.Drawing.Size(818, 393)
        Me.m_ilDefragmentator.TabIndex = 14
        Me.m_ilDefragmentator.UseCompatibleStateImageBehavior = False
        '
        'm_ilLargeImageList
        '
        Me.m_ilLargeImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.m_ilLargeImageList.ImageSize = New System.Drawing.Size(32, 32)
        Me.m_ilLargeImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'm_iFillTimer
        '
        AddHandler Me.m_iFillTimer.Tick, AddressOf Me.m_iFillTimer_Tick
        '
        'ItemBrowserPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.m_ilDefragmentator)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "ItemBrowserPanel"
        Me.Size = New System.Drawing.Size(818, 460)
        Me.Controls.SetChildIndex(Me.barDockControlTop, 0)
        Me.Controls.SetChildIndex(Me.barDockControlBottom, 0)
        Me.Controls.SetChildIndex(Me.barDockControlRight, 0)
        Me.Controls.SetChildIndex(Me.barDockControlLeft, 0)
        Me.Controls.SetChildIndex(Me.m_ilDefragmentator, 0)
        Me.Controls.SetChildIndex(Me._titleLabel, 0)
        CType(Me.m_bmDefragmentation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_bacDefragmentation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
