Partial Class PathListControl
    Inherits CollapsiblePanel

    'Control overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    Private Sub InitializeComponent()
        Dim key As Integer = 18
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PathListControl))
        Me._fileList = New System.Windows.Forms.ListView()
        Me.cOpName = New System.Windows.Forms.ColumnHeader()
        Me.cOpPath = New System.Windows.Forms.ColumnHeader()
        Me.cOpDetails = New System.Windows.Forms.ColumnHeader()
        Me.cHash = New System.Windows.Forms.ColumnHeader()
        Me.openFileDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.imageList = New System.Windows.Forms.ImageList(Me.components)
        Me.barManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.BarClientTools = New DevExpress.XtraBars.Bar()
        Me.bOpen = New DevExpress.XtraBars.BarButtonItem()
        Me.bEdit = New DevExpress.XtraBars.BarButtonItem()
        Me.BarServiceTools = New DevExpress.XtraBars.Bar()
        Me.BarAndDockingController = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.barDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControl3 = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControl4 = New DevExpress.XtraBars.BarDockControl()
        Me.bView = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.barManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarAndDockingController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Size = New System.Drawing.Size(798, 18)
        '
        '_fileList
        '
        Me._fileList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cOpName, Me.cOpPath, Me.cOpDetails, Me.cHash})
        Me._fileList.Dock = System.Windows.Forms.DockStyle.Fill
        Me._fileList.ForeColor = System.Drawing.Color.Navy
        Me._fileList.FullRowSelect = True
        Me._fileList.GridLines = True
        Me._fileList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me._fileList.Location = New System.Drawing.Point(0, 67)
        Me._fileList.MultiSelect = False
        Me._fileList.Name = Module1.DecodeString("", key)
        Me._fileList.Size = New System.Drawing.Size(798, 325)
        Me._fileList.TabIndex = 93
        Me._fileList.UseCompatibleStateImageBehavior = False
        Me._fileList.View = System.Windows.Forms.View.Details
        AddHandler Me._fileList.DoubleClick, New System.EventHandler(AddressOf Me.fileList_DoubleClick)
        AddHandler Me._fileList.Click, New System.EventHandler(AddressOf Me.fileList_Click)
        '
        'cOpName
        '
        Me.cOpName.Text = Localizator.SG.Get(1654, Localizator.SG.Get(1654, Module1.DecodeString("", key)))
        Me.cOpName.Width = 150
        '
        'cOpPath
        '
        Me.cOpPath.Text = Localizator.SG.Get(1655, Module1.DecodeString("", key))
        Me.cOpPath.Width = 548
        '
        'cOpDetails
        '
        Me.cOpDetails.Text = Localizator.SG.Get(1654, Localizator.SG.Get(1654, Module1.DecodeString("", key)))
        Me.cOpDetails.Width = 0
        '
        'cHash
        '
        Me.cHash.Text = Localizator.SG.Get(1656, Module1.DecodeString("", key))
        Me.cHash.Width = 0
        '
        'imageList
        '
        Me.imageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.imageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'barManager1
        '
        Me.barManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.BarClientTools, Me.BarServiceTools})
        Me.barManager1.Controller = Me.BarAndDockingController
        Me.barManager1.DockControls.Add(Me.barDockControl1)
        Me.barManager1.DockControls.Add(Me.barDockControl2)
        Me.barManager1.DockControls.Add(Me.barDockControl3)
        Me.barManager1.DockControls.Add(Me.barDockControl4)
        Me.barManager1.Form = Me
        Me.barManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bOpen, Me.bView, Me.bEdit})
        Me.barManager1.MainMenu = Me.BarServiceTools
        Me.barManager1.MaxItemId = 3
        '
        'BarClientTools
        '
        Me.BarClientTools.BarName = Localizator.SG.Get(1081, Localizator.SG.Get(1081, Module1.DecodeString("", key)))
        Me.BarClientTools.DockCol = 0
        Me.BarClientTools.DockRow = 1
        Me.BarClientTools.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.BarClientTools.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.bOpen, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.bEdit, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.BarClientTools.Text = Localizator.SG.Get(1081, Localizator.SG.Get(1081, Module1.DecodeString("", key)))
        '
        'bOpen
        '
        Me.bOpen.Caption = Localizator.SG.Get(1652, Module1.DecodeString("", key))
        Me.bOpen.Glyph = CType(resources.GetObject(Module1.DecodeString("", key)), System.Drawing.Image)
        Me.bOpen.Id = 0
        Me.bOpen.Name = Module1.DecodeString("", key)
        AddHandler Me.bOpen.ItemClick, New DevExpress.XtraBars.ItemClickEventHandler(AddressOf Me.bOpen_ItemClick)
        '
        'bEdit
        '
        Me.bEdit.Caption = Localizator.SG.Get(1653, Module1.DecodeString("", key))
        Me.bEdit.Glyph = CType(resources.GetObject(Module1.DecodeString("", key)), System.Drawing.Image)
        Me.bEdit.Id = 2
        Me.bEdit.Name = Module1.DecodeString("", key)
        AddHandler Me.bEdit.ItemClick, New DevExpress.XtraBars.ItemClickEventHandler(AddressOf Me.bEdit_ItemClick)
        '
        'BarServiceTools
        '
        Me.BarServiceTools.BarName = Localizator.SG.Get(1252, Localizator.SG.Get(1252, Module1.DecodeString("", key)))
        Me.BarServiceTools.DockCol = 0
        Me.BarServiceTools.DockRow = 0
        Me.BarServiceTools.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.BarServiceTools.OptionsBar.MultiLine = True
        Me.BarServiceTools.OptionsBar.UseWholeRow = True
        Me.BarServiceTools.Text = Localizator.SG.Get(1252, Localizator.SG.Get(1252, Module1.DecodeString("", key)))
        '
        'BarAndDockingController
        '
        Me.BarAndDockingController.LookAndFeel.SkinName = Module1.DecodeString("", key)
        Me.BarAndDockingController.LookAndFeel.UseDefaultLookAndFeel = False
        Me.BarAndDockingController.PropertiesBar.AllowLinkLighting = False
        '
        'bView
        '
        Me.bView.Caption = Localizator.SG.Get(1657, Module1.DecodeString("", key))
        Me.bView.Id = 1
        Me.bView.Name = Module1.DecodeString("", key)
        '
        'PathListControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me._fileList)
        Me.Controls.Add(Me.barDockControl3)
        Me.Controls.Add(Me.barDockControl4)
        Me.Controls.Add(Me.barDockControl2)
        Me.Controls.Add(Me.barDockControl1)
        Me.Name = Module1.DecodeString("", key)
        Me.Size = New System.Drawing.Size(798, 392)
        Me.Controls.SetChildIndex(Me.barDockControl1, 0)
        Me.Controls.SetChildIndex(Me.barDockControl2, 0)
        Me.Controls.SetChildIndex(Me.barDockControl4, 0)
        Me.Controls.SetChildIndex(Me.barDockControl3, 0)
        Me.Controls.SetChildIndex(Me._fileList, 0)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        CType(Me.barManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarAndDockingController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public _fileList As System.Windows.Forms.ListView
    Private cOpName As System.Windows.Forms.ColumnHeader
    Private cOpPath As System.Windows.Forms.ColumnHeader
    Private cOpDetails As System.Windows.Forms.ColumnHeader
    Private cHash As System.Windows.Forms.ColumnHeader
    Private openFileDialog As System.Windows.Forms.FolderBrowserDialog
    Private imageList As System.Windows.Forms.ImageList
    Private barManager1 As DevExpress.XtraBars.BarManager
    Private BarClientTools As DevExpress.XtraBars.Bar
    Private BarServiceTools As DevExpress.XtraBars.Bar
    Private BarAndDockingController As DevExpress.XtraBars.BarAndDockingController
    Private barDockControl1 As DevExpress.XtraBars.BarDockControl
    Private barDockControl2 As DevExpress.XtraBars.BarDockControl
    Private barDockControl3 As DevExpress.XtraBars.BarDockControl
    Private barDockControl4 As DevExpress.XtraBars.BarDockControl
    Private bOpen As DevExpress.XtraBars.BarButtonItem
    Private bEdit As DevExpress.XtraBars.BarButtonItem
    Private bView As DevExpress.XtraBars.BarButtonItem

End Class
