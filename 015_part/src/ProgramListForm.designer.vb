<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgramListForm

    Inherits CollapsiblePanel

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProgramListForm))
        Me.barAndDockingController = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.imageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.timer_acquire_process_info = New System.Windows.Forms.Timer(Me.components)
        Me.barManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.bMainToolbar = New DevExpress.XtraBars.Bar
        Me.btn_locate_file = New DevExpress.XtraBars.BarButtonItem
        Me.btnChangeLinkedFile = New DevExpress.XtraBars.BarButtonItem
        Me.mainMenuBar = New DevExpress.XtraBars.Bar
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.listView1 = New System.Windows.Forms.ListView
        Me.columnHeaderApplicationName = New System.Windows.Forms.ColumnHeader
        Me.columnHeaderReference = New System.Windows.Forms.ColumnHeader
        Me.columnHeaderPath = New System.Windows.Forms.ColumnHeader
        Me.danger = New System.Windows.Forms.ColumnHeader
        Me.dangerString = New System.Windows.Forms.ColumnHeader
        CType(Me.barAndDockingController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.barManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_titleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Size = New System.Drawing.Size(650, 18)
        '
        'barAndDockingController
        '
        Me.barAndDockingController.LookAndFeel.SkinName = "Money Twins"
        Me.barAndDockingController.LookAndFeel.UseDefaultLookAndFeel = False
        Me.barAndDockingController.PropertiesBar.AllowLinkLighting = False
        '
        'imageList1
        '
        Me.imageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imageList1.ImageSize = New System.Drawing.Size(32, 32)
        Me.imageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'barManager1
        '
        Me.barManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.bMainToolbar, Me.mainMenuBar})
        Me.barManager1.Controller = Me.barAndDockingController
        Me.barManager1.DockControls.Add(Me.barDockControlTop)
        Me.barManager1.DockControls.Add(Me.barDockControlBottom)
        Me.barManager1.DockControls.Add(Me.barDockControlLeft)
        Me.barManager1.DockControls.Add(Me.barDockControlRight)
        Me.barManager1.Form = Me
        Me.barManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btn_locate_file, Me.btnChangeLinkedFile})
        Me.barManager1.MainMenu = Me.mainMenuBar
        Me.barManager1.MaxItemId = 2
        '
        'bMainToolbar
        '
        Me.bMainToolbar.BarName = Translations.Tr(Translations.Tr("Main Toolbar", 1081), 1081)
        Me.bMainToolbar.DockCol = 0
        Me.bMainToolbar.DockRow = 1
        Me.bMainToolbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.bMainToolbar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btn_locate_file, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnChangeLinkedFile, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.bMainToolbar.Text = Translations.Tr(Translations.Tr("Main Toolbar", 1081), 1081)
        '
        'btn_locate_file
        '
        Me.btn_locate_file.Caption = Translations.Tr("Locate file", 1565)
        Me.btn_locate_file.Glyph = CType(resources.GetObject("btn_locate_file.Glyph"), System.Drawing.Image)
        Me.btn_locate_file.Id = 0
        Me.btn_locate_file.Name = "btn_locate_file"
        AddHandler Me.btn_locate_file.ItemClick, AddressOf Me.btn_locate_file_ItemClick
        '
        'btnChangeLinkedFile
        '
        Me.btnChangeLinkedFile.Caption = Translations.Tr("Change linked file", 1608)
        Me.btnChangeLinkedFile.Glyph = CType(resources.GetObject("btnChangeLinkedFile.Glyph"), System.Drawing.Image)
        Me.btnChangeLinkedFile.Id = 1
        Me.btnChangeLinkedFile.Name = "btnChangeLinkedFile"
        AddHandler Me.btnChangeLinkedFile.ItemClick, AddressOf Me.btnChangeLinkedFile_ItemClick
        '
        'mainMenuBar
        '
        Me.mainMenuBar.BarName = Translations.Tr(Translations.Tr("Main Menu", 1252), 1252)
        Me.mainMenuBar.DockCol = 0
        Me.mainMenuBar.DockRow = 0
        Me.mainMenuBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.mainMenuBar.OptionsBar.MultiLine = True
        Me.mainMenuBar.OptionsBar.UseWholeRow = True
        Me.mainMenuBar.Text = Translations.Tr(Translations.Tr("Main Menu", 1252), 1252)
        '
        'listView1
        '
        Me.listView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnHeaderApplicationName, Me.columnHeaderReference, Me.columnHeaderPath, Me.danger, Me.dangerString})
        Me.listView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listView1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listView1.FullRowSelect = True
        Me.listView1.GridLines = True
        Me.listView1.HideSelection = False
        Me.listView1.Location = New System.Drawing.Point(0, 67)
        Me.listView1.MultiSelect = False
        Me.listView1.Name = "listView1"
        Me.listView1.Size = New System.Drawing.Size(650, 407)
        Me.listView1.SmallImageList = Me.imageList1
        Me.listView1.TabIndex = 4
        Me.listView1.UseCompatibleStateImageBehavior = False
        Me.listView1.View = System.Windows.Forms.View.Details
        AddHandler Me.listView1.SelectedIndexChanged, AddressOf Me.listView1_SelectedIndexChanged
        '
        'columnHeaderApplicationName
        '
        Me.columnHeaderApplicationName.Text = Translations.Tr("Application name", 1610)
        Me.columnHeaderApplicationName.Width = 140
        '
        'columnHeaderReference
        '
        Me.columnHeaderReference.Text = Translations.Tr("Reference", 1611)
        Me.columnHeaderReference.Width = 171
        '
        'columnHeaderPath
        '
        Me.columnHeaderPath.Text = Translations.Tr("Path", 1612)
        Me.columnHeaderPath.Width = 350
        '
        'danger
        '
        Me.danger.Text = Translations.Tr("Status", 1613)
        Me.danger.Width = 140
        '
        'dangerString
        '
        Me.dangerString.Text = Translations.Tr("OldPath", 1614)
        Me.dangerString.Width = 0
        '
        'ProgramListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.listView1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "ListBooster"
        Me.Size = New System.Drawing.Size(650, 474)
        Me.Controls.SetChildIndex(Me.barDockControlTop, 0)
        Me.Controls.SetChildIndex(Me.barDockControlBottom, 0)
        Me.Controls.SetChildIndex(Me.barDockControlRight, 0)
        Me.Controls.SetChildIndex(Me.barDockControlLeft, 0)
        Me.Controls.SetChildIndex(Me.listView1, 0)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        CType(Me.barAndDockingController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.barManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private barAndDockingController As DevExpress.XtraBars.BarAndDockingController
    Private imageList1 As ImageList
    Private timer_acquire_process_info As System.Windows.Forms.Timer
    Private barManager1 As DevExpress.XtraBars.BarManager
    Private bMainToolbar As DevExpress.XtraBars.Bar
    Private mainMenuBar As DevExpress.XtraBars.Bar
    Private barDockControlTop As DevExpress.XtraBars.BarDockControl
    Private barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Private barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Private barDockControlRight As DevExpress.XtraBars.BarDockControl
    Private listView1 As ListView
    Private columnHeaderApplicationName As ColumnHeader
    Private columnHeaderReference As ColumnHeader
    Private columnHeaderPath As ColumnHeader
    Private danger As ColumnHeader
    Private dangerString As ColumnHeader
    Private btn_locate_file As DevExpress.XtraBars.BarButtonItem
    Private btnChangeLinkedFile As DevExpress.XtraBars.BarButtonItem

End Class
