Imports System.ComponentModel
Imports DevExpress.XtraBars

Partial Class ItemListForm
    Inherits CollapsiblePanel

    Private components As IContainer

    Private barManager1 As BarManager

    Private bar1 As Bar

    Private WithEvents bChangeIcon As BarButtonItem

    Private bar2 As Bar

    Private bExtra As BarButtonItem

    Private barAndDockingController1 As BarAndDockingController

    Private bar3Dock As BarDockControl

    Private barDockControlRight As BarDockControl

    Private barDockControlBottom As BarDockControl

    Private barDockControlLeft As BarDockControl

    Private lv As ListView

    Private imlIcons As ImageList

    Private WithEvents bRename As BarButtonItem

    Private WithEvents bRestore As BarButtonItem

    Private WithEvents bRestoreAll As BarButtonItem

    Private WithEvents bApply As BarButtonItem

    Private WithEvents tmr As System.Windows.Forms.Timer

    Private colName As ColumnHeader
    Private colKey As ColumnHeader
    Private colPath As ColumnHeader
    Private colIconFile As ColumnHeader
    Private colIconIndex As ColumnHeader
    Private colDefaultFile As ColumnHeader
    Private colDefaultIndex As ColumnHeader
    Private colKind As ColumnHeader
    Private colChanged As ColumnHeader
    Private colOriginalName As ColumnHeader


    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(ItemListForm))
        Me.barManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.bar1 = New DevExpress.XtraBars.Bar()
        Me.bChangeIcon = New DevExpress.XtraBars.BarButtonItem()
        Me.bRename = New DevExpress.XtraBars.BarButtonItem()
        Me.bRestore = New DevExpress.XtraBars.BarButtonItem()
        Me.bRestoreAll = New DevExpress.XtraBars.BarButtonItem()
        Me.bApply = New DevExpress.XtraBars.BarButtonItem()
        Me.bar2 = New DevExpress.XtraBars.Bar()
        Me.barAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.bar3Dock = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.bExtra = New DevExpress.XtraBars.BarButtonItem()
        Me.lv = New System.Windows.Forms.ListView()
        Me.colName = New System.Windows.Forms.ColumnHeader()
        Me.colKey = New System.Windows.Forms.ColumnHeader()
        Me.colPath = New System.Windows.Forms.ColumnHeader()
        Me.colIconFile = New System.Windows.Forms.ColumnHeader()
        Me.colIconIndex = New System.Windows.Forms.ColumnHeader()
        Me.colDefaultFile = New System.Windows.Forms.ColumnHeader()
        Me.colDefaultIndex = New System.Windows.Forms.ColumnHeader()
        Me.colKind = New System.Windows.Forms.ColumnHeader()
        Me.colChanged = New System.Windows.Forms.ColumnHeader()
        Me.colOriginalName = New System.Windows.Forms.ColumnHeader()
        Me.imlIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.tmr = New System.Windows.Forms.Timer(Me.components)
        CType(Me.barManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.barAndDockingController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Size = New System.Drawing.Size(818, 18)
        '
        'barManager1
        '
        Me.barManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.bar1, Me.bar2})
        Me.barManager1.Controller = Me.barAndDockingController1
        Me.barManager1.DockControls.Add(Me.bar3Dock)
        Me.barManager1.DockControls.Add(Me.barDockControlRight)
        Me.barManager1.DockControls.Add(Me.barDockControlBottom)
        Me.barManager1.DockControls.Add(Me.barDockControlLeft)
        Me.barManager1.Form = Me
        Me.barManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bExtra, Me.bChangeIcon, Me.bRename, Me.bRestore, Me.bRestoreAll, Me.bApply})
        Me.barManager1.MainMenu = Me.bar2
        Me.barManager1.MaxItemId = 8
        '
        'bar1
        '
        Me.bar1.BarName = Localizator.SG.Get(1081, Localizator.SG.Get(1081, ""))
        Me.bar1.DockCol = 0
        Me.bar1.DockRow = 1
        Me.bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.bChangeIcon, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.bRename, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.bRestore, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.bRestoreAll, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.bApply, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.bar1.Text = Localizator.SG.Get(1081, Localizator.SG.Get(1081, ""))
        '
        'bChangeIcon
        '
        Me.bChangeIcon.Caption = Localizator.SG.Get(1565, "")
        Me.bChangeIcon.Glyph = CType(resources.GetObject(""), System.Drawing.Image)
        Me.bChangeIcon.Id = 1
        Me.bChangeIcon.Name = ""
        '
        'bRename
        '
        Me.bRename.Caption = Localizator.SG.Get(1563, "")
        Me.bRename.Glyph = CType(resources.GetObject(""), System.Drawing.Image)
        Me.bRename.Id = 2
        Me.bRename.Name = ""
        '
        'bRestore
        '
        Me.bRestore.Caption = Localizator.SG.Get(1566, "")
        Me.bRestore.Glyph = CType(resources.GetObject(""), System.Drawing.Image)
        Me.bRestore.Id = 3
        Me.bRestore.Name = ""
        '
        'bRestoreAll
        '
        Me.bRestoreAll.Caption = Localizator.SG.Get(1567, "")
        Me.bRestoreAll.Glyph = CType(resources.GetObject(""), System.Drawing.Image)
        Me.bRestoreAll.Id = 4
        Me.bRestoreAll.Name = ""
        '
        'bApply
        '
        Me.bApply.Caption = Localizator.SG.Get(1568, "")
        Me.bApply.Glyph = CType(resources.GetObject(""), System.Drawing.Image)
        Me.bApply.Id = 5
        Me.bApply.Name = ""
        '
        'bar2
        '
        Me.bar2.BarName = Localizator.SG.Get(1252, Localizator.SG.Get(1252, ""))
        Me.bar2.DockCol = 0
        Me.bar2.DockRow = 0
        Me.bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.bar2.OptionsBar.MultiLine = True
        Me.bar2.OptionsBar.UseWholeRow = True
        Me.bar2.Text = Localizator.SG.Get(1252, Localizator.SG.Get(1252, ""))
        '
        'barAndDockingController1
        '
        Me.barAndDockingController1.LookAndFeel.SkinName = ""
        Me.barAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.barAndDockingController1.PropertiesBar.AllowLinkLighting = False
        '
        'bExtra
        '
        Me.bExtra.Caption = Localizator.SG.Get(1607, "")
        Me.bExtra.Id = 0
        Me.bExtra.Name = ""
        '
        'lv
        '
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colName, Me.colKey, Me.colPath, Me.colIconFile, Me.colIconIndex, Me.colDefaultFile, Me.colDefaultIndex, Me.colKind, Me.colChanged, Me.colOriginalName})
        Me.lv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv.HideSelection = False
        Me.lv.LargeImageList = Me.imlIcons
        Me.lv.Location = New System.Drawing.Point(0, 67)
        Me.lv.MultiSelect = False
        Me.lv.Name = ""
        Me.lv.Size = New System.Drawing.Size(818, 393)
        Me.lv.TabIndex = 14
        Me.lv.UseCompatibleStateImageBehavior = False
        '
        'imlIcons
        '
        Me.imlIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlIcons.ImageSize = New System.Drawing.Size(32, 32)
        Me.imlIcons.TransparentColor = System.Drawing.Color.Transparent
        '
        'ItemListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.lv)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.bar3Dock)
        Me.Name = ""
        Me.Size = New System.Drawing.Size(818, 460)
        Me.Controls.SetChildIndex(Me.bar3Dock, 0)
        Me.Controls.SetChildIndex(Me.barDockControlRight, 0)
        Me.Controls.SetChildIndex(Me.barDockControlLeft, 0)
        Me.Controls.SetChildIndex(Me.barDockControlBottom, 0)
        Me.Controls.SetChildIndex(Me.lv, 0)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        CType(Me.barManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.barAndDockingController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
