Partial Class EntryDetailForm
    Inherits CollapsiblePanel

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.FullNameBox = New DevExpress.XtraEditors.TextEdit
        Me.DecsLabel = New DevExpress.XtraEditors.LabelControl
        Me.FactoryLabel = New DevExpress.XtraEditors.LabelControl
        Me.ClassLabel = New DevExpress.XtraEditors.LabelControl
        Me.DeviceLabel = New DevExpress.XtraEditors.LabelControl
        Me.VendorIdLabel = New DevExpress.XtraEditors.LabelControl
        Me.ProductIdLabel = New DevExpress.XtraEditors.LabelControl
        Me.RevLabel = New DevExpress.XtraEditors.LabelControl
        Me.InterfaceLabel = New DevExpress.XtraEditors.LabelControl
        Me.InterfaceNumLabel = New DevExpress.XtraEditors.LabelControl
        Me.SubClassCodeLabel = New DevExpress.XtraEditors.LabelControl
        Me.ProtocolCodeLabel = New DevExpress.XtraEditors.LabelControl
        Me.SerialLabel = New DevExpress.XtraEditors.LabelControl
        Me.HardwareIdLabel = New DevExpress.XtraEditors.LabelControl
        Me.DescsBox = New DevExpress.XtraEditors.TextEdit
        Me.FactoryBox = New DevExpress.XtraEditors.TextEdit
        Me.ClassBox = New DevExpress.XtraEditors.TextEdit
        Me.DeviceBox = New DevExpress.XtraEditors.TextEdit
        Me.VendorIdBox = New DevExpress.XtraEditors.TextEdit
        Me.ProductIdBox = New DevExpress.XtraEditors.TextEdit
        Me.RevBox = New DevExpress.XtraEditors.TextEdit
        Me.InterfaceBox = New DevExpress.XtraEditors.TextEdit
        Me.InterfaceNumBox = New DevExpress.XtraEditors.TextEdit
        Me.SubClassCodeBox = New DevExpress.XtraEditors.TextEdit
        Me.ProtocolCodeBox = New DevExpress.XtraEditors.TextEdit
        Me.SerialBox = New DevExpress.XtraEditors.TextEdit
        Me.DeviceInfoGroup = New DevExpress.XtraEditors.GroupControl
        Me.ImageBox = New System.Windows.Forms.PictureBox
        Me.VendorPcIdBox = New DevExpress.XtraEditors.TextEdit
        Me.PropertyCountBox = New DevExpress.XtraEditors.TextEdit
        Me.VendorPcIdLabel = New DevExpress.XtraEditors.LabelControl
        Me.ProductPcIdLabel = New DevExpress.XtraEditors.LabelControl
        Me.ProductPcIdBox = New DevExpress.XtraEditors.TextEdit
        Me.ExtraLeftBox = New DevExpress.XtraEditors.TextEdit
        Me.ExtraRightLabel = New DevExpress.XtraEditors.LabelControl
        Me.ExtraLeftLabel = New DevExpress.XtraEditors.LabelControl
        Me.PartitionPropertiesGroup = New DevExpress.XtraEditors.GroupControl
        Me.PerformanceLabel = New DevExpress.XtraEditors.LabelControl
        Me.PartitionClusterSizeLabel = New DevExpress.XtraEditors.LabelControl
        Me.PartitionIndexingLabel = New DevExpress.XtraEditors.LabelControl
        Me.PropertyHeader2 = New DevExpress.XtraEditors.LabelControl
        Me.PropertyHeader1 = New DevExpress.XtraEditors.LabelControl
        Me.PropertyHeader0 = New DevExpress.XtraEditors.LabelControl
        Me.PartitionClusterSizeBox = New DevExpress.XtraEditors.TextEdit
        Me.PartitionIndexingBox = New DevExpress.XtraEditors.TextEdit
        Me.PartitionJournalingBox = New DevExpress.XtraEditors.TextEdit
        Me.PartitionJournalingLabel = New DevExpress.XtraEditors.TextEdit
        Me.PartitionCompressionBox = New DevExpress.XtraEditors.TextEdit
        Me.PartitionCompressionLabel = New DevExpress.XtraEditors.TextEdit
        Me.PartitionEncryptionBox = New DevExpress.XtraEditors.TextEdit
        Me.PropertyBottomBox0 = New DevExpress.XtraEditors.TextEdit
        Me.PropertyTopBox3 = New DevExpress.XtraEditors.TextEdit
        Me.PropertyTopBox2 = New DevExpress.XtraEditors.TextEdit
        Me.PropertyTopBox1 = New DevExpress.XtraEditors.TextEdit
        Me.PropertyBottomRowLabel = New DevExpress.XtraEditors.LabelControl
        Me.PropertyTopRowLabel = New DevExpress.XtraEditors.LabelControl
        Me.PartitionEncryptionLabel = New DevExpress.XtraEditors.TextEdit
        Me.PartitionsGroup = New DevExpress.XtraEditors.GroupControl
        Me.PartitionC = New DevExpress.XtraEditors.LabelControl
        Me.PartitionVisibleSizeC = New DevExpress.XtraEditors.TextEdit
        Me.PartitionLetterC = New DevExpress.XtraEditors.TextEdit
        Me.PartitionSizeC = New DevExpress.XtraEditors.TextEdit
        Me.PartitionLabelC = New DevExpress.XtraEditors.TextEdit
        Me.PartitionOccupiedSizeC = New DevExpress.XtraEditors.LabelControl
        Me.PartitionOccupiedSizeBoxC = New DevExpress.XtraEditors.LabelControl
        Me.PartitionFileSystemTypeC = New DevExpress.XtraEditors.TextEdit
        Me.PartitionFileSystemTypeBoxC = New DevExpress.XtraEditors.TextEdit
        Me.PartitionFreeSpaceBoxC = New DevExpress.XtraEditors.LabelControl
        Me.PartitionFreeSpaceC = New DevExpress.XtraEditors.TextEdit
        Me.PartitionSpaceBox2 = New DevExpress.XtraEditors.TextEdit
        Me.PartitionTypeBox2 = New DevExpress.XtraEditors.TextEdit
        Me.PartitionRowLabel2 = New DevExpress.XtraEditors.LabelControl
        Me.PartitionMainBox2 = New DevExpress.XtraEditors.TextEdit
        Me.PartitionSpaceBox1 = New DevExpress.XtraEditors.TextEdit
        Me.PartitionTypeBox1 = New DevExpress.XtraEditors.TextEdit
        Me.PartitionRowLabel1 = New DevExpress.XtraEditors.LabelControl
        Me.PartitionMainBox1 = New DevExpress.XtraEditors.TextEdit
        Me.PartitionSpaceBox0 = New DevExpress.XtraEditors.TextEdit
        Me.PartitionTypeBox0 = New DevExpress.XtraEditors.TextEdit
        Me.PartitionRowLabel0 = New DevExpress.XtraEditors.LabelControl
        Me.PartitionMainBox0 = New DevExpress.XtraEditors.TextEdit
        Me.PartitionPropertiesBox = New ChartControl
        CType(Me.FullNameBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescsBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FactoryBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClassBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DeviceBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VendorIdBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductIdBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RevBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InterfaceBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InterfaceNumBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubClassCodeBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProtocolCodeBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SerialBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DeviceInfoGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DeviceInfoGroup.SuspendLayout()
        CType(Me.ImageBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VendorPcIdBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PropertyCountBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductPcIdBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExtraLeftBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionPropertiesGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PartitionPropertiesGroup.SuspendLayout()
        CType(Me.PartitionClusterSizeBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionIndexingBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionJournalingBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionJournalingLabel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionCompressionBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionCompressionLabel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionEncryptionBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PropertyBottomBox0.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PropertyTopBox3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PropertyTopBox2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PropertyTopBox1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionEncryptionLabel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionsGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PartitionsGroup.SuspendLayout()
        CType(Me.PartitionVisibleSizeC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionLetterC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionSizeC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionLabelC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionFileSystemTypeC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionFileSystemTypeBoxC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionFreeSpaceC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionSpaceBox2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionTypeBox2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionMainBox2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionSpaceBox1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionTypeBox1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionMainBox1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionSpaceBox0.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionTypeBox0.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitionMainBox0.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Size = New System.Drawing.Size(914, 18)
        Me.TitleLabel.Text = "Drive Information"
        '
        'FullNameBox
        '
        Me.FullNameBox.Location = New System.Drawing.Point(80, 29)
        Me.FullNameBox.Name = "FullNameBox"
        Me.FullNameBox.Properties.Appearance.Options.UseTextOptions = True
        Me.FullNameBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.FullNameBox.Properties.ReadOnly = True
        Me.FullNameBox.Size = New System.Drawing.Size(304, 20)
        Me.FullNameBox.TabIndex = 6
        '
        'DecsLabel
        '
        Me.DecsLabel.Appearance.Options.UseTextOptions = True
        Me.DecsLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.DecsLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.DecsLabel.Location = New System.Drawing.Point(3, 32)
        Me.DecsLabel.Name = "DecsLabel"
        Me.DecsLabel.Size = New System.Drawing.Size(74, 13)
        Me.DecsLabel.TabIndex = 7
        Me.DecsLabel.Text = "Description:"
        '
        'FactoryLabel
        '
        Me.FactoryLabel.Appearance.Options.UseTextOptions = True
        Me.FactoryLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.FactoryLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.FactoryLabel.Location = New System.Drawing.Point(3, 58)
        Me.FactoryLabel.Name = "FactoryLabel"
        Me.FactoryLabel.Size = New System.Drawing.Size(74, 13)
        Me.FactoryLabel.TabIndex = 8
        Me.FactoryLabel.Text = "Factory:"
        '
        'ClassLabel
        '
        Me.ClassLabel.Appearance.Options.UseTextOptions = True
        Me.ClassLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ClassLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.ClassLabel.Location = New System.Drawing.Point(3, 84)
        Me.ClassLabel.Name = "ClassLabel"
        Me.ClassLabel.Size = New System.Drawing.Size(74, 13)
        Me.ClassLabel.TabIndex = 9
        Me.ClassLabel.Text = "Class:"
        '
        'DeviceLabel
        '
        Me.DeviceLabel.Appearance.Options.UseTextOptions = True
        Me.DeviceLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.DeviceLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.DeviceLabel.Location = New System.Drawing.Point(3, 110)
        Me.DeviceLabel.Name = "DeviceLabel"
        Me.DeviceLabel.Size = New System.Drawing.Size(74, 13)
        Me.DeviceLabel.TabIndex = 10
        Me.DeviceLabel.Text = "Device:"
        '
        'VendorIdLabel
        '
        Me.VendorIdLabel.Appearance.Options.UseTextOptions = True
        Me.VendorIdLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.VendorIdLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.VendorIdLabel.Location = New System.Drawing.Point(240, 110)
        Me.VendorIdLabel.Name = "VendorIdLabel"
        Me.VendorIdLabel.Size = New System.Drawing.Size(86, 13)
        Me.VendorIdLabel.TabIndex = 11
        Me.VendorIdLabel.Text = "Vendor Id:"
        '
        'ProductIdLabel
        '
        Me.ProductIdLabel.Appearance.Options.UseTextOptions = True
        Me.ProductIdLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ProductIdLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.ProductIdLabel.Location = New System.Drawing.Point(3, 136)
        Me.ProductIdLabel.Name = "ProductIdLabel"
        Me.ProductIdLabel.Size = New System.Drawing.Size(74, 17)
        Me.ProductIdLabel.TabIndex = 12
        Me.ProductIdLabel.Text = "Product Id:"
        '
        'RevLabel
        '
        Me.RevLabel.Appearance.Options.UseTextOptions = True
        Me.RevLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.RevLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.RevLabel.Location = New System.Drawing.Point(3, 162)
        Me.RevLabel.Name = "RevLabel"
        Me.RevLabel.Size = New System.Drawing.Size(74, 13)
        Me.RevLabel.TabIndex = 13
        Me.RevLabel.Text = "Rev:"
        '
        'InterfaceLabel
        '
        Me.InterfaceLabel.Appearance.Options.UseTextOptions = True
        Me.InterfaceLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.InterfaceLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.InterfaceLabel.Location = New System.Drawing.Point(3, 188)
        Me.InterfaceLabel.Name = "InterfaceLabel"
        Me.InterfaceLabel.Size = New System.Drawing.Size(74, 13)
        Me.InterfaceLabel.TabIndex = 14
        Me.InterfaceLabel.Text = "Interface:"
        '
        'InterfaceNumLabel
        '
        Me.InterfaceNumLabel.Appearance.Options.UseTextOptions = True
        Me.InterfaceNumLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.InterfaceNumLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.InterfaceNumLabel.Location = New System.Drawing.Point(3, 214)
        Me.InterfaceNumLabel.Name = "InterfaceNumLabel"
        Me.InterfaceNumLabel.Size = New System.Drawing.Size(74, 13)
        Me.InterfaceNumLabel.TabIndex = 15
        Me.InterfaceNumLabel.Text = "Interface Num:"
        '
        'SubClassCodeLabel
        '
        Me.SubClassCodeLabel.Appearance.Options.UseTextOptions = True
        Me.SubClassCodeLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.SubClassCodeLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.SubClassCodeLabel.Location = New System.Drawing.Point(240, 162)
        Me.SubClassCodeLabel.Name = "SubClassCodeLabel"
        Me.SubClassCodeLabel.Size = New System.Drawing.Size(86, 13)
        Me.SubClassCodeLabel.TabIndex = 16
        Me.SubClassCodeLabel.Text = "Sub-Class Code:"
        '
        'ProtocolCodeLabel
        '
        Me.ProtocolCodeLabel.Appearance.Options.UseTextOptions = True
        Me.ProtocolCodeLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ProtocolCodeLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.ProtocolCodeLabel.Location = New System.Drawing.Point(240, 188)
        Me.ProtocolCodeLabel.Name = "ProtocolCodeLabel"
        Me.ProtocolCodeLabel.Size = New System.Drawing.Size(86, 13)
        Me.ProtocolCodeLabel.TabIndex = 17
        Me.ProtocolCodeLabel.Text = "Protocol Code:"
        '
        'SerialLabel
        '
        Me.SerialLabel.Appearance.Options.UseTextOptions = True
        Me.SerialLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.SerialLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.SerialLabel.Location = New System.Drawing.Point(240, 214)
        Me.SerialLabel.Name = "SerialLabel"
        Me.SerialLabel.Size = New System.Drawing.Size(86, 13)
        Me.SerialLabel.TabIndex = 18
        Me.SerialLabel.Text = "Serial:"
        '
        'HardwareIdLabel
        '
        Me.HardwareIdLabel.Appearance.Options.UseTextOptions = True
        Me.HardwareIdLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.HardwareIdLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.HardwareIdLabel.Location = New System.Drawing.Point(3, 240)
        Me.HardwareIdLabel.Name = "HardwareIdLabel"
        Me.HardwareIdLabel.Size = New System.Drawing.Size(74, 13)
        Me.HardwareIdLabel.TabIndex = 19
        Me.HardwareIdLabel.Text = ""
        '
        'DescsBox
        '
        Me.DescsBox.Location = New System.Drawing.Point(80, 55)
        Me.DescsBox.Name = "DescsBox"
        Me.DescsBox.Properties.Appearance.Options.UseTextOptions = True
        Me.DescsBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DescsBox.Properties.ReadOnly = True
        Me.DescsBox.Size = New System.Drawing.Size(160, 20)
        Me.DescsBox.TabIndex = 20
        '
        'FactoryBox
        '
        Me.FactoryBox.Location = New System.Drawing.Point(80, 81)
        Me.FactoryBox.Name = "FactoryBox"
        Me.FactoryBox.Properties.Appearance.Options.UseTextOptions = True
        Me.FactoryBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.FactoryBox.Properties.ReadOnly = True
        Me.FactoryBox.Size = New System.Drawing.Size(304, 20)
        Me.FactoryBox.TabIndex = 21
        '
        'ClassBox
        '
        Me.ClassBox.Location = New System.Drawing.Point(80, 107)
        Me.ClassBox.Name = "ClassBox"
        Me.ClassBox.Properties.Appearance.Options.UseTextOptions = True
        Me.ClassBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ClassBox.Properties.ReadOnly = True
        Me.ClassBox.Size = New System.Drawing.Size(160, 20)
        Me.ClassBox.TabIndex = 22
        '
        'DeviceBox
        '
        Me.DeviceBox.Location = New System.Drawing.Point(328, 107)
        Me.DeviceBox.Name = "DeviceBox"
        Me.DeviceBox.Properties.Appearance.Options.UseTextOptions = True
        Me.DeviceBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DeviceBox.Properties.ReadOnly = True
        Me.DeviceBox.Size = New System.Drawing.Size(160, 20)
        Me.DeviceBox.TabIndex = 23
        '
        'VendorIdBox
        '
        Me.VendorIdBox.Location = New System.Drawing.Point(80, 133)
        Me.VendorIdBox.Name = "VendorIdBox"
        Me.VendorIdBox.Properties.Appearance.Options.UseTextOptions = True
        Me.VendorIdBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.VendorIdBox.Properties.ReadOnly = True
        Me.VendorIdBox.Size = New System.Drawing.Size(408, 20)
        Me.VendorIdBox.TabIndex = 24
        '
        'ProductIdBox
        '
        Me.ProductIdBox.Location = New System.Drawing.Point(80, 159)
        Me.ProductIdBox.Name = "ProductIdBox"
        Me.ProductIdBox.Properties.Appearance.Options.UseTextOptions = True
        Me.ProductIdBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ProductIdBox.Properties.ReadOnly = True
        Me.ProductIdBox.Size = New System.Drawing.Size(160, 20)
        Me.ProductIdBox.TabIndex = 25
        '
        'RevBox
        '
        Me.RevBox.Location = New System.Drawing.Point(327, 159)
        Me.RevBox.Name = "RevBox"
        Me.RevBox.Properties.Appearance.Options.UseTextOptions = True
        Me.RevBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.RevBox.Properties.ReadOnly = True
        Me.RevBox.Size = New System.Drawing.Size(160, 20)
        Me.RevBox.TabIndex = 26
        '
        'InterfaceBox
        '
        Me.InterfaceBox.Location = New System.Drawing.Point(80, 185)
        Me.InterfaceBox.Name = "InterfaceBox"
        Me.InterfaceBox.Properties.Appearance.Options.UseTextOptions = True
        Me.InterfaceBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.InterfaceBox.Properties.ReadOnly = True
        Me.InterfaceBox.Size = New System.Drawing.Size(160, 20)
        Me.InterfaceBox.TabIndex = 27
        '
        'InterfaceNumBox
        '
        Me.InterfaceNumBox.Location = New System.Drawing.Point(327, 185)
        Me.InterfaceNumBox.Name = "InterfaceNumBox"
        Me.InterfaceNumBox.Properties.Appearance.Options.UseTextOptions = True
        Me.InterfaceNumBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.InterfaceNumBox.Properties.ReadOnly = True
        Me.InterfaceNumBox.Size = New System.Drawing.Size(161, 20)
        Me.InterfaceNumBox.TabIndex = 28
        '
        'SubClassCodeBox
        '
        Me.SubClassCodeBox.Location = New System.Drawing.Point(80, 211)
        Me.SubClassCodeBox.Name = "SubClassCodeBox"
        Me.SubClassCodeBox.Properties.Appearance.Options.UseTextOptions = True
        Me.SubClassCodeBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.SubClassCodeBox.Properties.ReadOnly = True
        Me.SubClassCodeBox.Size = New System.Drawing.Size(160, 20)
        Me.SubClassCodeBox.TabIndex = 29
        '
        'ProtocolCodeBox
        '
        Me.ProtocolCodeBox.Location = New System.Drawing.Point(327, 211)
        Me.ProtocolCodeBox.Name = "ProtocolCodeBox"
        Me.ProtocolCodeBox.Properties.Appearance.Options.UseTextOptions = True
        Me.ProtocolCodeBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ProtocolCodeBox.Properties.ReadOnly = True
        Me.ProtocolCodeBox.Size = New System.Drawing.Size(160, 20)
        Me.ProtocolCodeBox.TabIndex = 30
        '
        'SerialBox
        '
        Me.SerialBox.Location = New System.Drawing.Point(80, 237)
        Me.SerialBox.Name = "SerialBox"
        Me.SerialBox.Properties.Appearance.Options.UseTextOptions = True
        Me.SerialBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.SerialBox.Properties.ReadOnly = True
        Me.SerialBox.Size = New System.Drawing.Size(408, 20)
        Me.SerialBox.TabIndex = 31
        '
        'DeviceInfoGroup
        '
        Me.DeviceInfoGroup.Controls.Add(Me.ImageBox)
        Me.DeviceInfoGroup.Controls.Add(Me.VendorPcIdBox)
        Me.DeviceInfoGroup.Controls.Add(Me.PropertyCountBox)
        Me.DeviceInfoGroup.Controls.Add(Me.VendorPcIdLabel)
        Me.DeviceInfoGroup.Controls.Add(Me.ProductPcIdLabel)
        Me.DeviceInfoGroup.Controls.Add(Me.FullNameBox)
        Me.DeviceInfoGroup.Controls.Add(Me.SerialBox)
        Me.DeviceInfoGroup.Controls.Add(Me.DecsLabel)
        Me.DeviceInfoGroup.Controls.Add(Me.ProtocolCodeBox)
        Me.DeviceInfoGroup.Controls.Add(Me.FactoryLabel)
        Me.DeviceInfoGroup.Controls.Add(Me.SubClassCodeBox)
        Me.DeviceInfoGroup.Controls.Add(Me.ClassLabel)
        Me.DeviceInfoGroup.Controls.Add(Me.InterfaceNumBox)
        Me.DeviceInfoGroup.Controls.Add(Me.DeviceLabel)
        Me.DeviceInfoGroup.Controls.Add(Me.InterfaceBox)
        Me.DeviceInfoGroup.Controls.Add(Me.VendorIdLabel)
        Me.DeviceInfoGroup.Controls.Add(Me.RevBox)
        Me.DeviceInfoGroup.Controls.Add(Me.ProductPcIdBox)
        Me.DeviceInfoGroup.Controls.Add(Me.ProductIdLabel)
        Me.DeviceInfoGroup.Controls.Add(Me.ProductIdBox)
        Me.DeviceInfoGroup.Controls.Add(Me.RevLabel)
        Me.DeviceInfoGroup.Controls.Add(Me.VendorIdBox)
        Me.DeviceInfoGroup.Controls.Add(Me.ExtraLeftBox)
        Me.DeviceInfoGroup.Controls.Add(Me.InterfaceLabel)
        Me.DeviceInfoGroup.Controls.Add(Me.DeviceBox)
        Me.DeviceInfoGroup.Controls.Add(Me.InterfaceNumLabel)
        Me.DeviceInfoGroup.Controls.Add(Me.ClassBox)
        Me.DeviceInfoGroup.Controls.Add(Me.SubClassCodeLabel)
        Me.DeviceInfoGroup.Controls.Add(Me.FactoryBox)
        Me.DeviceInfoGroup.Controls.Add(Me.ProtocolCodeLabel)
        Me.DeviceInfoGroup.Controls.Add(Me.ExtraRightLabel)
        Me.DeviceInfoGroup.Controls.Add(Me.DescsBox)
        Me.DeviceInfoGroup.Controls.Add(Me.ExtraLeftLabel)
        Me.DeviceInfoGroup.Controls.Add(Me.SerialLabel)
        Me.DeviceInfoGroup.Controls.Add(Me.HardwareIdLabel)
        Me.DeviceInfoGroup.Location = New System.Drawing.Point(3, 21)
        Me.DeviceInfoGroup.Name = "DeviceInfoGroup"
        Me.DeviceInfoGroup.Size = New System.Drawing.Size(494, 316)
        Me.DeviceInfoGroup.TabIndex = 32
        Me.DeviceInfoGroup.Text = "Device Info"
        '
        'ImageBox
        '
        Me.ImageBox.BackColor = System.Drawing.Color.Transparent
        Me.ImageBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImageBox.Location = New System.Drawing.Point(388, 22)
        Me.ImageBox.Name = "ImageBox"
        Me.ImageBox.Size = New System.Drawing.Size(100, 85)
        Me.ImageBox.TabIndex = 36
        Me.ImageBox.TabStop = False
        '
        'VendorPcIdBox
        '
        Me.VendorPcIdBox.Location = New System.Drawing.Point(327, 263)
        Me.VendorPcIdBox.Name = "VendorPcIdBox"
        Me.VendorPcIdBox.Properties.Appearance.Options.UseTextOptions = True
        Me.VendorPcIdBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.VendorPcIdBox.Properties.ReadOnly = True
        Me.VendorPcIdBox.Size = New System.Drawing.Size(160, 20)
        Me.VendorPcIdBox.TabIndex = 35
        '
        'PropertyCountBox
        '
        Me.PropertyCountBox.Location = New System.Drawing.Point(80, 263)
        Me.PropertyCountBox.Name = "PropertyCountBox"
        Me.PropertyCountBox.Properties.Appearance.Options.UseTextOptions = True
        Me.PropertyCountBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PropertyCountBox.Properties.ReadOnly = True
        Me.PropertyCountBox.Size = New System.Drawing.Size(160, 20)
        Me.PropertyCountBox.TabIndex = 34
        '
        'VendorPcIdLabel
        '
        Me.VendorPcIdLabel.Appearance.Options.UseTextOptions = True
        Me.VendorPcIdLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.VendorPcIdLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.VendorPcIdLabel.Location = New System.Drawing.Point(3, 266)
        Me.VendorPcIdLabel.Name = "VendorPcIdLabel"
        Me.VendorPcIdLabel.Size = New System.Drawing.Size(74, 13)
        Me.VendorPcIdLabel.TabIndex = 32
        Me.VendorPcIdLabel.Text = "Pc Vendor Id:"
        '
        'ProductPcIdLabel
        '
        Me.ProductPcIdLabel.Appearance.Options.UseTextOptions = True
        Me.ProductPcIdLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ProductPcIdLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.ProductPcIdLabel.Location = New System.Drawing.Point(240, 266)
        Me.ProductPcIdLabel.Name = "ProductPcIdLabel"
        Me.ProductPcIdLabel.Size = New System.Drawing.Size(86, 13)
        Me.ProductPcIdLabel.TabIndex = 33
        Me.ProductPcIdLabel.Text = "Pc Product Id:"
        '
        'ProductPcIdBox
        '
        Me.ProductPcIdBox.EditValue = ""
        Me.ProductPcIdBox.Location = New System.Drawing.Point(327, 289)
        Me.ProductPcIdBox.Name = "ProductPcIdBox"
        Me.ProductPcIdBox.Properties.Appearance.Options.UseTextOptions = True
        Me.ProductPcIdBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ProductPcIdBox.Properties.ReadOnly = True
        Me.ProductPcIdBox.Size = New System.Drawing.Size(160, 20)
        Me.ProductPcIdBox.TabIndex = 50
        '
        'ExtraLeftBox
        '
        Me.ExtraLeftBox.EditValue = ""
        Me.ExtraLeftBox.Location = New System.Drawing.Point(80, 289)
        Me.ExtraLeftBox.Name = "ExtraLeftBox"
        Me.ExtraLeftBox.Properties.Appearance.Options.UseTextOptions = True
        Me.ExtraLeftBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ExtraLeftBox.Properties.ReadOnly = True
        Me.ExtraLeftBox.Size = New System.Drawing.Size(160, 20)
        Me.ExtraLeftBox.TabIndex = 46
        '
        'ExtraRightLabel
        '
        Me.ExtraRightLabel.Appearance.Options.UseTextOptions = True
        Me.ExtraRightLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ExtraRightLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.ExtraRightLabel.Location = New System.Drawing.Point(240, 292)
        Me.ExtraRightLabel.Name = "ExtraRightLabel"
        Me.ExtraRightLabel.Size = New System.Drawing.Size(86, 13)
        Me.ExtraRightLabel.TabIndex = 38
        Me.ExtraRightLabel.Text = ""
        '
        'ExtraLeftLabel
        '
        Me.ExtraLeftLabel.Appearance.Options.UseTextOptions = True
        Me.ExtraLeftLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ExtraLeftLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.ExtraLeftLabel.Location = New System.Drawing.Point(3, 292)
        Me.ExtraLeftLabel.Name = "ExtraLeftLabel"
        Me.ExtraLeftLabel.Size = New System.Drawing.Size(74, 13)
        Me.ExtraLeftLabel.TabIndex = 36
        Me.ExtraLeftLabel.Text = ""
        '
        'PartitionPropertiesGroup
        '
        Me.PartitionPropertiesGroup.Controls.Add(Me.PerformanceLabel)
        Me.PartitionPropertiesGroup.Controls.Add(Me.PartitionClusterSizeLabel)
        Me.PartitionPropertiesGroup.Controls.Add(Me.PartitionIndexingLabel)
        Me.PartitionPropertiesGroup.Controls.Add(Me.PropertyHeader2)
        Me.PartitionPropertiesGroup.Controls.Add(Me.PropertyHeader1)
        Me.PartitionPropertiesGroup.Controls.Add(Me.PropertyHeader0)
        Me.PartitionPropertiesGroup.Controls.Add(Me.PartitionClusterSizeBox)
        Me.PartitionPropertiesGroup.Controls.Add(Me.PartitionIndexingBox)
        Me.PartitionPropertiesGroup.Controls.Add(Me.PartitionJournalingBox)
        Me.PartitionPropertiesGroup.Controls.Add(Me.PartitionJournalingLabel)
        Me.PartitionPropertiesGroup.Controls.Add(Me.PartitionCompressionBox)
        Me.PartitionPropertiesGroup.Controls.Add(Me.PartitionCompressionLabel)
        Me.PartitionPropertiesGroup.Controls.Add(Me.PartitionEncryptionBox)
        Me.PartitionPropertiesGroup.Controls.Add(Me.PropertyBottomBox0)
        Me.PartitionPropertiesGroup.Controls.Add(Me.PropertyTopBox3)
        Me.PartitionPropertiesGroup.Controls.Add(Me.PropertyTopBox2)
        Me.PartitionPropertiesGroup.Controls.Add(Me.PropertyTopBox1)
        Me.PartitionPropertiesGroup.Controls.Add(Me.PropertyBottomRowLabel)
        Me.PartitionPropertiesGroup.Controls.Add(Me.PropertyTopRowLabel)
        Me.PartitionPropertiesGroup.Controls.Add(Me.PartitionEncryptionLabel)
        Me.PartitionPropertiesGroup.Location = New System.Drawing.Point(3, 343)
        Me.PartitionPropertiesGroup.Name = "PartitionPropertiesGroup"
        Me.PartitionPropertiesGroup.Size = New System.Drawing.Size(494, 97)
        Me.PartitionPropertiesGroup.TabIndex = 33
        Me.PartitionPropertiesGroup.Text = "Partition Properties"
        '
        'PerformanceLabel
        '
        Me.PerformanceLabel.Enabled = False
        Me.PerformanceLabel.Location = New System.Drawing.Point(439, 24)
        Me.PerformanceLabel.Name = "PerformanceLabel"
        Me.PerformanceLabel.Size = New System.Drawing.Size(32, 13)
        Me.PerformanceLabel.TabIndex = 67
        Me.PerformanceLabel.Text = "None:"
        '
        'PartitionClusterSizeLabel
        '
        Me.PartitionClusterSizeLabel.Enabled = False
        Me.PartitionClusterSizeLabel.Location = New System.Drawing.Point(367, 24)
        Me.PartitionClusterSizeLabel.Name = "PartitionClusterSizeLabel"
        Me.PartitionClusterSizeLabel.Size = New System.Drawing.Size(32, 13)
        Me.PartitionClusterSizeLabel.TabIndex = 66
        Me.PartitionClusterSizeLabel.Text = "4 kb:"
        '
        'PartitionIndexingLabel
        '
        Me.PartitionIndexingLabel.Enabled = False
        Me.PartitionIndexingLabel.Location = New System.Drawing.Point(295, 24)
        Me.PartitionIndexingLabel.Name = "PartitionIndexingLabel"
        Me.PartitionIndexingLabel.Size = New System.Drawing.Size(32, 13)
        Me.PartitionIndexingLabel.TabIndex = 65
        Me.PartitionIndexingLabel.Text = "4 kb:"
        '
        'PropertyHeader2
        '
        Me.PropertyHeader2.Enabled = False
        Me.PropertyHeader2.Location = New System.Drawing.Point(223, 24)
        Me.PropertyHeader2.Name = "PropertyHeader2"
        Me.PropertyHeader2.Size = New System.Drawing.Size(32, 13)
        Me.PropertyHeader2.TabIndex = 64
        Me.PropertyHeader2.Text = ""
        '
        'PropertyHeader1
        '
        Me.PropertyHeader1.Enabled = False
        Me.PropertyHeader1.Location = New System.Drawing.Point(152, 24)
        Me.PropertyHeader1.Name = "PropertyHeader1"
        Me.PropertyHeader1.Size = New System.Drawing.Size(32, 13)
        Me.PropertyHeader1.TabIndex = 63
        Me.PropertyHeader1.Text = ""
        '
        'PropertyHeader0
        '
        Me.PropertyHeader0.Enabled = False
        Me.PropertyHeader0.Location = New System.Drawing.Point(80, 24)
        Me.PropertyHeader0.Name = "PropertyHeader0"
        Me.PropertyHeader0.Size = New System.Drawing.Size(32, 13)
        Me.PropertyHeader0.TabIndex = 62
        Me.PropertyHeader0.Text = ""
        '
        'PartitionClusterSizeBox
        '
        Me.PartitionClusterSizeBox.EditValue = ""
        Me.PartitionClusterSizeBox.Enabled = False
        Me.PartitionClusterSizeBox.Location = New System.Drawing.Point(423, 67)
        Me.PartitionClusterSizeBox.Name = "PartitionClusterSizeBox"
        Me.PartitionClusterSizeBox.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionClusterSizeBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionClusterSizeBox.Properties.ReadOnly = True
        Me.PartitionClusterSizeBox.Size = New System.Drawing.Size(65, 20)
        Me.PartitionClusterSizeBox.TabIndex = 57
        '
        'PartitionIndexingBox
        '
        Me.PartitionIndexingBox.EditValue = ""
        Me.PartitionIndexingBox.Enabled = False
        Me.PartitionIndexingBox.Location = New System.Drawing.Point(352, 67)
        Me.PartitionIndexingBox.Name = "PartitionIndexingBox"
        Me.PartitionIndexingBox.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionIndexingBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionIndexingBox.Properties.ReadOnly = True
        Me.PartitionIndexingBox.Size = New System.Drawing.Size(65, 20)
        Me.PartitionIndexingBox.TabIndex = 56
        '
        'PartitionJournalingBox
        '
        Me.PartitionJournalingBox.EditValue = ""
        Me.PartitionJournalingBox.Enabled = False
        Me.PartitionJournalingBox.Location = New System.Drawing.Point(423, 42)
        Me.PartitionJournalingBox.Name = "PartitionJournalingBox"
        Me.PartitionJournalingBox.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionJournalingBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionJournalingBox.Properties.ReadOnly = True
        Me.PartitionJournalingBox.Size = New System.Drawing.Size(65, 20)
        Me.PartitionJournalingBox.TabIndex = 55
        '
        'PartitionJournalingLabel
        '
        Me.PartitionJournalingLabel.EditValue = ""
        Me.PartitionJournalingLabel.Enabled = False
        Me.PartitionJournalingLabel.Location = New System.Drawing.Point(352, 42)
        Me.PartitionJournalingLabel.Name = "PartitionJournalingLabel"
        Me.PartitionJournalingLabel.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionJournalingLabel.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionJournalingLabel.Properties.ReadOnly = True
        Me.PartitionJournalingLabel.Size = New System.Drawing.Size(65, 20)
        Me.PartitionJournalingLabel.TabIndex = 54
        '
        'PartitionCompressionBox
        '
        Me.PartitionCompressionBox.EditValue = ""
        Me.PartitionCompressionBox.Enabled = False
        Me.PartitionCompressionBox.Location = New System.Drawing.Point(281, 67)
        Me.PartitionCompressionBox.Name = "PartitionCompressionBox"
        Me.PartitionCompressionBox.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionCompressionBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionCompressionBox.Properties.ReadOnly = True
        Me.PartitionCompressionBox.Size = New System.Drawing.Size(65, 20)
        Me.PartitionCompressionBox.TabIndex = 45
        '
        'PartitionCompressionLabel
        '
        Me.PartitionCompressionLabel.EditValue = ""
        Me.PartitionCompressionLabel.Enabled = False
        Me.PartitionCompressionLabel.Location = New System.Drawing.Point(210, 67)
        Me.PartitionCompressionLabel.Name = "PartitionCompressionLabel"
        Me.PartitionCompressionLabel.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionCompressionLabel.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionCompressionLabel.Properties.ReadOnly = True
        Me.PartitionCompressionLabel.Size = New System.Drawing.Size(65, 20)
        Me.PartitionCompressionLabel.TabIndex = 44
        '
        'PartitionEncryptionBox
        '
        Me.PartitionEncryptionBox.EditValue = ""
        Me.PartitionEncryptionBox.Enabled = False
        Me.PartitionEncryptionBox.Location = New System.Drawing.Point(139, 67)
        Me.PartitionEncryptionBox.Name = "PartitionEncryptionBox"
        Me.PartitionEncryptionBox.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionEncryptionBox.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionEncryptionBox.Properties.ReadOnly = True
        Me.PartitionEncryptionBox.Size = New System.Drawing.Size(65, 20)
        Me.PartitionEncryptionBox.TabIndex = 43
        '
        'PropertyBottomBox0
        '
        Me.PropertyBottomBox0.EditValue = ""
        Me.PropertyBottomBox0.Location = New System.Drawing.Point(68, 67)
        Me.PropertyBottomBox0.Name = "PropertyBottomBox0"
        Me.PropertyBottomBox0.Properties.Appearance.Options.UseTextOptions = True
        Me.PropertyBottomBox0.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PropertyBottomBox0.Properties.ReadOnly = True
        Me.PropertyBottomBox0.Size = New System.Drawing.Size(65, 20)
        Me.PropertyBottomBox0.TabIndex = 42
        '
        'PropertyTopBox3
        '
        Me.PropertyTopBox3.EditValue = ""
        Me.PropertyTopBox3.Enabled = False
        Me.PropertyTopBox3.Location = New System.Drawing.Point(281, 42)
        Me.PropertyTopBox3.Name = "PropertyTopBox3"
        Me.PropertyTopBox3.Properties.Appearance.Options.UseTextOptions = True
        Me.PropertyTopBox3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PropertyTopBox3.Properties.ReadOnly = True
        Me.PropertyTopBox3.Size = New System.Drawing.Size(65, 20)
        Me.PropertyTopBox3.TabIndex = 41
        '
        'PropertyTopBox2
        '
        Me.PropertyTopBox2.EditValue = ""
        Me.PropertyTopBox2.Enabled = False
        Me.PropertyTopBox2.Location = New System.Drawing.Point(210, 42)
        Me.PropertyTopBox2.Name = "PropertyTopBox2"
        Me.PropertyTopBox2.Properties.Appearance.Options.UseTextOptions = True
        Me.PropertyTopBox2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PropertyTopBox2.Properties.ReadOnly = True
        Me.PropertyTopBox2.Size = New System.Drawing.Size(65, 20)
        Me.PropertyTopBox2.TabIndex = 40
        '
        'PropertyTopBox1
        '
        Me.PropertyTopBox1.EditValue = ""
        Me.PropertyTopBox1.Enabled = False
        Me.PropertyTopBox1.Location = New System.Drawing.Point(139, 42)
        Me.PropertyTopBox1.Name = "PropertyTopBox1"
        Me.PropertyTopBox1.Properties.Appearance.Options.UseTextOptions = True
        Me.PropertyTopBox1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PropertyTopBox1.Properties.ReadOnly = True
        Me.PropertyTopBox1.Size = New System.Drawing.Size(65, 20)
        Me.PropertyTopBox1.TabIndex = 39
        '
        'PropertyBottomRowLabel
        '
        Me.PropertyBottomRowLabel.Location = New System.Drawing.Point(20, 70)
        Me.PropertyBottomRowLabel.Name = "PropertyBottomRowLabel"
        Me.PropertyBottomRowLabel.Size = New System.Drawing.Size(42, 13)
        Me.PropertyBottomRowLabel.TabIndex = 34
        Me.PropertyBottomRowLabel.Text = ""
        '
        'PropertyTopRowLabel
        '
        Me.PropertyTopRowLabel.Location = New System.Drawing.Point(6, 45)
        Me.PropertyTopRowLabel.Name = "PropertyTopRowLabel"
        Me.PropertyTopRowLabel.Size = New System.Drawing.Size(56, 13)
        Me.PropertyTopRowLabel.TabIndex = 32
        Me.PropertyTopRowLabel.Text = ""
        '
        'PartitionEncryptionLabel
        '
        Me.PartitionEncryptionLabel.EditValue = ""
        Me.PartitionEncryptionLabel.Location = New System.Drawing.Point(68, 42)
        Me.PartitionEncryptionLabel.Name = "PartitionEncryptionLabel"
        Me.PartitionEncryptionLabel.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionEncryptionLabel.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionEncryptionLabel.Properties.ReadOnly = True
        Me.PartitionEncryptionLabel.Size = New System.Drawing.Size(65, 20)
        Me.PartitionEncryptionLabel.TabIndex = 32
        '
        'PartitionsGroup
        '
        Me.PartitionsGroup.Controls.Add(Me.PartitionC)
        Me.PartitionsGroup.Controls.Add(Me.PartitionVisibleSizeC)
        Me.PartitionsGroup.Controls.Add(Me.PartitionLetterC)
        Me.PartitionsGroup.Controls.Add(Me.PartitionSizeC)
        Me.PartitionsGroup.Controls.Add(Me.PartitionLabelC)
        Me.PartitionsGroup.Controls.Add(Me.PartitionOccupiedSizeC)
        Me.PartitionsGroup.Controls.Add(Me.PartitionOccupiedSizeBoxC)
        Me.PartitionsGroup.Controls.Add(Me.PartitionFileSystemTypeC)
        Me.PartitionsGroup.Controls.Add(Me.PartitionFileSystemTypeBoxC)
        Me.PartitionsGroup.Controls.Add(Me.PartitionFreeSpaceBoxC)
        Me.PartitionsGroup.Controls.Add(Me.PartitionFreeSpaceC)
        Me.PartitionsGroup.Controls.Add(Me.PartitionSpaceBox2)
        Me.PartitionsGroup.Controls.Add(Me.PartitionTypeBox2)
        Me.PartitionsGroup.Controls.Add(Me.PartitionRowLabel2)
        Me.PartitionsGroup.Controls.Add(Me.PartitionMainBox2)
        Me.PartitionsGroup.Controls.Add(Me.PartitionSpaceBox1)
        Me.PartitionsGroup.Controls.Add(Me.PartitionTypeBox1)
        Me.PartitionsGroup.Controls.Add(Me.PartitionRowLabel1)
        Me.PartitionsGroup.Controls.Add(Me.PartitionMainBox1)
        Me.PartitionsGroup.Controls.Add(Me.PartitionSpaceBox0)
        Me.PartitionsGroup.Controls.Add(Me.PartitionTypeBox0)
        Me.PartitionsGroup.Controls.Add(Me.PartitionRowLabel0)
        Me.PartitionsGroup.Controls.Add(Me.PartitionMainBox0)
        Me.PartitionsGroup.Location = New System.Drawing.Point(503, 298)
        Me.PartitionsGroup.Name = "PartitionsGroup"
        Me.PartitionsGroup.Size = New System.Drawing.Size(405, 142)
        Me.PartitionsGroup.TabIndex = 34
        Me.PartitionsGroup.Text = "Partition"
        '
        'PartitionC
        '
        Me.PartitionC.Appearance.Options.UseTextOptions = True
        Me.PartitionC.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionC.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.PartitionC.Location = New System.Drawing.Point(317, 23)
        Me.PartitionC.Name = "PartitionC"
        Me.PartitionC.Size = New System.Drawing.Size(80, 13)
        Me.PartitionC.TabIndex = 89
        Me.PartitionC.Text = "Partition C:"
        '
        'PartitionVisibleSizeC
        '
        Me.PartitionVisibleSizeC.EditValue = ""
        Me.PartitionVisibleSizeC.Enabled = False
        Me.PartitionVisibleSizeC.Location = New System.Drawing.Point(317, 117)
        Me.PartitionVisibleSizeC.Name = "PartitionVisibleSizeC"
        Me.PartitionVisibleSizeC.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionVisibleSizeC.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionVisibleSizeC.Properties.ReadOnly = True
        Me.PartitionVisibleSizeC.Size = New System.Drawing.Size(80, 20)
        Me.PartitionVisibleSizeC.TabIndex = 88
        '
        'PartitionLetterC
        '
        Me.PartitionLetterC.EditValue = ""
        Me.PartitionLetterC.Enabled = False
        Me.PartitionLetterC.Location = New System.Drawing.Point(317, 92)
        Me.PartitionLetterC.Name = "PartitionLetterC"
        Me.PartitionLetterC.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionLetterC.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionLetterC.Properties.ReadOnly = True
        Me.PartitionLetterC.Size = New System.Drawing.Size(80, 20)
        Me.PartitionLetterC.TabIndex = 87
        '
        'PartitionSizeC
        '
        Me.PartitionSizeC.EditValue = ""
        Me.PartitionSizeC.Enabled = False
        Me.PartitionSizeC.Location = New System.Drawing.Point(317, 67)
        Me.PartitionSizeC.Name = "PartitionSizeC"
        Me.PartitionSizeC.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionSizeC.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionSizeC.Properties.ReadOnly = True
        Me.PartitionSizeC.Size = New System.Drawing.Size(80, 20)
        Me.PartitionSizeC.TabIndex = 86
        '
        'PartitionLabelC
        '
        Me.PartitionLabelC.EditValue = ""
        Me.PartitionLabelC.Enabled = False
        Me.PartitionLabelC.Location = New System.Drawing.Point(317, 42)
        Me.PartitionLabelC.Name = "PartitionLabelC"
        Me.PartitionLabelC.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionLabelC.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionLabelC.Properties.ReadOnly = True
        Me.PartitionLabelC.Size = New System.Drawing.Size(80, 20)
        Me.PartitionLabelC.TabIndex = 85
        '
        'PartitionOccupiedSizeC
        '
        Me.PartitionOccupiedSizeC.Appearance.Options.UseTextOptions = True
        Me.PartitionOccupiedSizeC.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionOccupiedSizeC.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.PartitionOccupiedSizeC.Location = New System.Drawing.Point(231, 23)
        Me.PartitionOccupiedSizeC.Name = "PartitionOccupiedSizeC"
        Me.PartitionOccupiedSizeC.Size = New System.Drawing.Size(80, 13)
        Me.PartitionOccupiedSizeC.TabIndex = 84
        Me.PartitionOccupiedSizeC.Text = "Occupied Size:"
        '
        'PartitionOccupiedSizeBoxC
        '
        Me.PartitionOccupiedSizeBoxC.Appearance.Options.UseTextOptions = True
        Me.PartitionOccupiedSizeBoxC.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionOccupiedSizeBoxC.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.PartitionOccupiedSizeBoxC.Location = New System.Drawing.Point(67, 23)
        Me.PartitionOccupiedSizeBoxC.Name = "PartitionOccupiedSizeBoxC"
        Me.PartitionOccupiedSizeBoxC.Size = New System.Drawing.Size(99, 13)
        Me.PartitionOccupiedSizeBoxC.TabIndex = 68
        Me.PartitionOccupiedSizeBoxC.Text = "Partition File System:"
        '
        'PartitionFileSystemTypeC
        '
        Me.PartitionFileSystemTypeC.EditValue = ""
        Me.PartitionFileSystemTypeC.Enabled = False
        Me.PartitionFileSystemTypeC.Location = New System.Drawing.Point(231, 117)
        Me.PartitionFileSystemTypeC.Name = "PartitionFileSystemTypeC"
        Me.PartitionFileSystemTypeC.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionFileSystemTypeC.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionFileSystemTypeC.Properties.ReadOnly = True
        Me.PartitionFileSystemTypeC.Size = New System.Drawing.Size(80, 20)
        Me.PartitionFileSystemTypeC.TabIndex = 82
        '
        'PartitionFileSystemTypeBoxC
        '
        Me.PartitionFileSystemTypeBoxC.EditValue = ""
        Me.PartitionFileSystemTypeBoxC.Enabled = False
        Me.PartitionFileSystemTypeBoxC.Location = New System.Drawing.Point(172, 117)
        Me.PartitionFileSystemTypeBoxC.Name = "PartitionFileSystemTypeBoxC"
        Me.PartitionFileSystemTypeBoxC.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionFileSystemTypeBoxC.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionFileSystemTypeBoxC.Properties.ReadOnly = True
        Me.PartitionFileSystemTypeBoxC.Size = New System.Drawing.Size(53, 20)
        Me.PartitionFileSystemTypeBoxC.TabIndex = 81
        '
        'PartitionFreeSpaceBoxC
        '
        Me.PartitionFreeSpaceBoxC.Appearance.Options.UseTextOptions = True
        Me.PartitionFreeSpaceBoxC.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.PartitionFreeSpaceBoxC.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.PartitionFreeSpaceBoxC.Enabled = False
        Me.PartitionFreeSpaceBoxC.Location = New System.Drawing.Point(5, 120)
        Me.PartitionFreeSpaceBoxC.Name = "PartitionFreeSpaceBoxC"
        Me.PartitionFreeSpaceBoxC.Size = New System.Drawing.Size(57, 13)
        Me.PartitionFreeSpaceBoxC.TabIndex = 79
        Me.PartitionFreeSpaceBoxC.Text = "Partition:"
        Me.PartitionFreeSpaceBoxC.ToolTip = "Partition Free Space"
        '
        'PartitionFreeSpaceC
        '
        Me.PartitionFreeSpaceC.EditValue = ""
        Me.PartitionFreeSpaceC.Enabled = False
        Me.PartitionFreeSpaceC.Location = New System.Drawing.Point(67, 117)
        Me.PartitionFreeSpaceC.Name = "PartitionFreeSpaceC"
        Me.PartitionFreeSpaceC.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionFreeSpaceC.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionFreeSpaceC.Properties.ReadOnly = True
        Me.PartitionFreeSpaceC.Size = New System.Drawing.Size(99, 20)
        Me.PartitionFreeSpaceC.TabIndex = 80
        '
        'PartitionSpaceBox2
        '
        Me.PartitionSpaceBox2.AllowDrop = True
        Me.PartitionSpaceBox2.EditValue = ""
        Me.PartitionSpaceBox2.Enabled = False
        Me.PartitionSpaceBox2.Location = New System.Drawing.Point(231, 92)
        Me.PartitionSpaceBox2.Name = "PartitionSpaceBox2"
        Me.PartitionSpaceBox2.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionSpaceBox2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionSpaceBox2.Properties.ReadOnly = True
        Me.PartitionSpaceBox2.Size = New System.Drawing.Size(80, 20)
        Me.PartitionSpaceBox2.TabIndex = 78
        '
        'PartitionTypeBox2
        '
        Me.PartitionTypeBox2.EditValue = ""
        Me.PartitionTypeBox2.Enabled = False
        Me.PartitionTypeBox2.Location = New System.Drawing.Point(172, 92)
        Me.PartitionTypeBox2.Name = "PartitionTypeBox2"
        Me.PartitionTypeBox2.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionTypeBox2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionTypeBox2.Properties.ReadOnly = True
        Me.PartitionTypeBox2.Size = New System.Drawing.Size(53, 20)
        Me.PartitionTypeBox2.TabIndex = 77
        '
        'PartitionRowLabel2
        '
        Me.PartitionRowLabel2.Appearance.Options.UseTextOptions = True
        Me.PartitionRowLabel2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.PartitionRowLabel2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.PartitionRowLabel2.Enabled = False
        Me.PartitionRowLabel2.Location = New System.Drawing.Point(5, 94)
        Me.PartitionRowLabel2.Name = "PartitionRowLabel2"
        Me.PartitionRowLabel2.Size = New System.Drawing.Size(57, 13)
        Me.PartitionRowLabel2.TabIndex = 75
        Me.PartitionRowLabel2.Text = ""
        Me.PartitionRowLabel2.ToolTip = ""
        '
        'PartitionMainBox2
        '
        Me.PartitionMainBox2.EditValue = ""
        Me.PartitionMainBox2.Enabled = False
        Me.PartitionMainBox2.Location = New System.Drawing.Point(67, 92)
        Me.PartitionMainBox2.Name = "PartitionMainBox2"
        Me.PartitionMainBox2.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionMainBox2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionMainBox2.Properties.ReadOnly = True
        Me.PartitionMainBox2.Size = New System.Drawing.Size(99, 20)
        Me.PartitionMainBox2.TabIndex = 76
        '
        'PartitionSpaceBox1
        '
        Me.PartitionSpaceBox1.EditValue = ""
        Me.PartitionSpaceBox1.Enabled = False
        Me.PartitionSpaceBox1.Location = New System.Drawing.Point(231, 67)
        Me.PartitionSpaceBox1.Name = "PartitionSpaceBox1"
        Me.PartitionSpaceBox1.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionSpaceBox1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionSpaceBox1.Properties.ReadOnly = True
        Me.PartitionSpaceBox1.Size = New System.Drawing.Size(80, 20)
        Me.PartitionSpaceBox1.TabIndex = 74
        '
        'PartitionTypeBox1
        '
        Me.PartitionTypeBox1.EditValue = ""
        Me.PartitionTypeBox1.Enabled = False
        Me.PartitionTypeBox1.Location = New System.Drawing.Point(172, 67)
        Me.PartitionTypeBox1.Name = "PartitionTypeBox1"
        Me.PartitionTypeBox1.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionTypeBox1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionTypeBox1.Properties.ReadOnly = True
        Me.PartitionTypeBox1.Size = New System.Drawing.Size(53, 20)
        Me.PartitionTypeBox1.TabIndex = 73
        '
        'PartitionRowLabel1
        '
        Me.PartitionRowLabel1.Appearance.Options.UseTextOptions = True
        Me.PartitionRowLabel1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.PartitionRowLabel1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.PartitionRowLabel1.Enabled = False
        Me.PartitionRowLabel1.Location = New System.Drawing.Point(5, 68)
        Me.PartitionRowLabel1.Name = "PartitionRowLabel1"
        Me.PartitionRowLabel1.Size = New System.Drawing.Size(57, 13)
        Me.PartitionRowLabel1.TabIndex = 71
        Me.PartitionRowLabel1.Text = ""
        '
        'PartitionMainBox1
        '
        Me.PartitionMainBox1.AllowDrop = True
        Me.PartitionMainBox1.EditValue = ""
        Me.PartitionMainBox1.Enabled = False
        Me.PartitionMainBox1.Location = New System.Drawing.Point(67, 67)
        Me.PartitionMainBox1.Name = "PartitionMainBox1"
        Me.PartitionMainBox1.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionMainBox1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionMainBox1.Properties.ReadOnly = True
        Me.PartitionMainBox1.Size = New System.Drawing.Size(99, 20)
        Me.PartitionMainBox1.TabIndex = 72
        '
        'PartitionSpaceBox0
        '
        Me.PartitionSpaceBox0.EditValue = ""
        Me.PartitionSpaceBox0.Enabled = False
        Me.PartitionSpaceBox0.Location = New System.Drawing.Point(231, 42)
        Me.PartitionSpaceBox0.Name = "PartitionSpaceBox0"
        Me.PartitionSpaceBox0.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionSpaceBox0.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionSpaceBox0.Properties.ReadOnly = True
        Me.PartitionSpaceBox0.Size = New System.Drawing.Size(80, 20)
        Me.PartitionSpaceBox0.TabIndex = 70
        '
        'PartitionTypeBox0
        '
        Me.PartitionTypeBox0.EditValue = ""
        Me.PartitionTypeBox0.Enabled = False
        Me.PartitionTypeBox0.Location = New System.Drawing.Point(172, 42)
        Me.PartitionTypeBox0.Name = "PartitionTypeBox0"
        Me.PartitionTypeBox0.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionTypeBox0.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionTypeBox0.Properties.ReadOnly = True
        Me.PartitionTypeBox0.Size = New System.Drawing.Size(53, 20)
        Me.PartitionTypeBox0.TabIndex = 69
        '
        'PartitionRowLabel0
        '
        Me.PartitionRowLabel0.Appearance.Options.UseTextOptions = True
        Me.PartitionRowLabel0.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.PartitionRowLabel0.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.PartitionRowLabel0.Enabled = False
        Me.PartitionRowLabel0.Location = New System.Drawing.Point(5, 42)
        Me.PartitionRowLabel0.Name = "PartitionRowLabel0"
        Me.PartitionRowLabel0.Size = New System.Drawing.Size(57, 13)
        Me.PartitionRowLabel0.TabIndex = 68
        Me.PartitionRowLabel0.Text = ""
        '
        'PartitionMainBox0
        '
        Me.PartitionMainBox0.EditValue = ""
        Me.PartitionMainBox0.Enabled = False
        Me.PartitionMainBox0.Location = New System.Drawing.Point(67, 42)
        Me.PartitionMainBox0.Name = "PartitionMainBox0"
        Me.PartitionMainBox0.Properties.Appearance.Options.UseTextOptions = True
        Me.PartitionMainBox0.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PartitionMainBox0.Properties.ReadOnly = True
        Me.PartitionMainBox0.Size = New System.Drawing.Size(99, 20)
        Me.PartitionMainBox0.TabIndex = 68
        '
        'PartitionPropertiesBox
        '
        Me.PartitionPropertiesBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PartitionPropertiesBox.BackColor = System.Drawing.Color.Transparent
        Me.PartitionPropertiesBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PartitionPropertiesBox.Location = New System.Drawing.Point(503, 21)
        Me.PartitionPropertiesBox.MinimumSize = New System.Drawing.Size(405, 271)
        Me.PartitionPropertiesBox.Name = "PartitionPropertiesBox"
        Me.PartitionPropertiesBox.Size = New System.Drawing.Size(405, 271)
        Me.PartitionPropertiesBox.TabIndex = 0
        '
        'DeviceList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.SetTitle("Device Information")
        Me.Controls.Add(Me.PartitionPropertiesBox)
        Me.Controls.Add(Me.PartitionsGroup)
        Me.Controls.Add(Me.PartitionPropertiesGroup)
        Me.Controls.Add(Me.DeviceInfoGroup)
        Me.Name = "DeviceList"
        Me.Size = New System.Drawing.Size(914, 446)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        Me.Controls.SetChildIndex(Me.DeviceInfoGroup, 0)
        Me.Controls.SetChildIndex(Me.PartitionPropertiesGroup, 0)
        Me.Controls.SetChildIndex(Me.PartitionsGroup, 0)
        Me.Controls.SetChildIndex(Me.PartitionPropertiesBox, 0)
        CType(Me.FullNameBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescsBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FactoryBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClassBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DeviceBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VendorIdBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductIdBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RevBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InterfaceBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InterfaceNumBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubClassCodeBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProtocolCodeBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SerialBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DeviceInfoGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DeviceInfoGroup.ResumeLayout(False)
        CType(Me.ImageBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VendorPcIdBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PropertyCountBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductPcIdBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExtraLeftBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionPropertiesGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PartitionPropertiesGroup.ResumeLayout(False)
        Me.PartitionPropertiesGroup.PerformLayout()
        CType(Me.PartitionClusterSizeBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionIndexingBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionJournalingBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionJournalingLabel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionCompressionBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionCompressionLabel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionEncryptionBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PropertyBottomBox0.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PropertyTopBox3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PropertyTopBox2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PropertyTopBox1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionEncryptionLabel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionsGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PartitionsGroup.ResumeLayout(False)
        CType(Me.PartitionVisibleSizeC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionLetterC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionSizeC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionLabelC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionFileSystemTypeC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionFileSystemTypeBoxC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionFreeSpaceC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionSpaceBox2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionTypeBox2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionMainBox2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionSpaceBox1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionTypeBox1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionMainBox1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionSpaceBox0.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionTypeBox0.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitionMainBox0.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private FullNameBox As DevExpress.XtraEditors.TextEdit
    Private DecsLabel As DevExpress.XtraEditors.LabelControl
    Private FactoryLabel As DevExpress.XtraEditors.LabelControl
    Private ClassLabel As DevExpress.XtraEditors.LabelControl
    Private DeviceLabel As DevExpress.XtraEditors.LabelControl
    Private VendorIdLabel As DevExpress.XtraEditors.LabelControl
    Private ProductIdLabel As DevExpress.XtraEditors.LabelControl
    Private RevLabel As DevExpress.XtraEditors.LabelControl
    Private InterfaceLabel As DevExpress.XtraEditors.LabelControl
    Private InterfaceNumLabel As DevExpress.XtraEditors.LabelControl
    Private SubClassCodeLabel As DevExpress.XtraEditors.LabelControl
    Private ProtocolCodeLabel As DevExpress.XtraEditors.LabelControl
    Private SerialLabel As DevExpress.XtraEditors.LabelControl
    Private HardwareIdLabel As DevExpress.XtraEditors.LabelControl
    Private DescsBox As DevExpress.XtraEditors.TextEdit
    Private FactoryBox As DevExpress.XtraEditors.TextEdit
    Private ClassBox As DevExpress.XtraEditors.TextEdit
    Private DeviceBox As DevExpress.XtraEditors.TextEdit
    Private VendorIdBox As DevExpress.XtraEditors.TextEdit
    Private ProductIdBox As DevExpress.XtraEditors.TextEdit
    Private RevBox As DevExpress.XtraEditors.TextEdit
    Private InterfaceBox As DevExpress.XtraEditors.TextEdit
    Private InterfaceNumBox As DevExpress.XtraEditors.TextEdit
    Private SubClassCodeBox As DevExpress.XtraEditors.TextEdit
    Private ProtocolCodeBox As DevExpress.XtraEditors.TextEdit
    Private SerialBox As DevExpress.XtraEditors.TextEdit
    Private DeviceInfoGroup As DevExpress.XtraEditors.GroupControl
    Private PartitionPropertiesGroup As DevExpress.XtraEditors.GroupControl
    Private PropertyBottomRowLabel As DevExpress.XtraEditors.LabelControl
    Private PropertyTopRowLabel As DevExpress.XtraEditors.LabelControl
    Private PartitionEncryptionLabel As DevExpress.XtraEditors.TextEdit
    Private ProductPcIdBox As DevExpress.XtraEditors.TextEdit
    Private ExtraLeftBox As DevExpress.XtraEditors.TextEdit
    Private PartitionCompressionBox As DevExpress.XtraEditors.TextEdit
    Private PartitionCompressionLabel As DevExpress.XtraEditors.TextEdit
    Private PartitionEncryptionBox As DevExpress.XtraEditors.TextEdit
    Private PropertyBottomBox0 As DevExpress.XtraEditors.TextEdit
    Private PropertyTopBox3 As DevExpress.XtraEditors.TextEdit
    Private PropertyTopBox2 As DevExpress.XtraEditors.TextEdit
    Private PropertyTopBox1 As DevExpress.XtraEditors.TextEdit
    Private ExtraRightLabel As DevExpress.XtraEditors.LabelControl
    Private ExtraLeftLabel As DevExpress.XtraEditors.LabelControl
    Private PartitionIndexingLabel As DevExpress.XtraEditors.LabelControl
    Private PropertyHeader2 As DevExpress.XtraEditors.LabelControl
    Private PropertyHeader1 As DevExpress.XtraEditors.LabelControl
    Private PropertyHeader0 As DevExpress.XtraEditors.LabelControl
    Private PartitionsGroup As DevExpress.XtraEditors.GroupControl
    Private PartitionSpaceBox0 As DevExpress.XtraEditors.TextEdit
    Private PartitionTypeBox0 As DevExpress.XtraEditors.TextEdit
    Private PartitionRowLabel0 As DevExpress.XtraEditors.LabelControl
    Private PartitionMainBox0 As DevExpress.XtraEditors.TextEdit
    Private PartitionFileSystemTypeC As DevExpress.XtraEditors.TextEdit
    Private PartitionFileSystemTypeBoxC As DevExpress.XtraEditors.TextEdit
    Private PartitionFreeSpaceBoxC As DevExpress.XtraEditors.LabelControl
    Private PartitionFreeSpaceC As DevExpress.XtraEditors.TextEdit
    Private PartitionSpaceBox2 As DevExpress.XtraEditors.TextEdit
    Private PartitionTypeBox2 As DevExpress.XtraEditors.TextEdit
    Private PartitionRowLabel2 As DevExpress.XtraEditors.LabelControl
    Private PartitionMainBox2 As DevExpress.XtraEditors.TextEdit
    Private PartitionSpaceBox1 As DevExpress.XtraEditors.TextEdit
    Private PartitionTypeBox1 As DevExpress.XtraEditors.TextEdit
    Private PartitionRowLabel1 As DevExpress.XtraEditors.LabelControl
    Private PartitionMainBox1 As DevExpress.XtraEditors.TextEdit
    Private VendorPcIdBox As DevExpress.XtraEditors.TextEdit
    Private PropertyCountBox As DevExpress.XtraEditors.TextEdit
    Private VendorPcIdLabel As DevExpress.XtraEditors.LabelControl
    Private ProductPcIdLabel As DevExpress.XtraEditors.LabelControl
    Private PerformanceLabel As DevExpress.XtraEditors.LabelControl
    Private PartitionClusterSizeLabel As DevExpress.XtraEditors.LabelControl
    Private PartitionClusterSizeBox As DevExpress.XtraEditors.TextEdit
    Private PartitionIndexingBox As DevExpress.XtraEditors.TextEdit
    Private PartitionJournalingBox As DevExpress.XtraEditors.TextEdit
    Private PartitionJournalingLabel As DevExpress.XtraEditors.TextEdit
    Private PartitionVisibleSizeC As DevExpress.XtraEditors.TextEdit
    Private PartitionLetterC As DevExpress.XtraEditors.TextEdit
    Private PartitionSizeC As DevExpress.XtraEditors.TextEdit
    Private PartitionLabelC As DevExpress.XtraEditors.TextEdit
    Private PartitionOccupiedSizeC As DevExpress.XtraEditors.LabelControl
    Private PartitionOccupiedSizeBoxC As DevExpress.XtraEditors.LabelControl
    Private PartitionC As DevExpress.XtraEditors.LabelControl
    Private ImageBox As System.Windows.Forms.PictureBox
    Private PartitionPropertiesBox As ChartControl
End Class
