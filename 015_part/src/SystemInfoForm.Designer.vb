Partial Public Class SystemInfoForm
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

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.grpMotherboard = New DevExpress.XtraEditors.GroupControl
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.ruBaseBoard_Color = New DevExpress.XtraEditors.TextEdit
        Me.ruBaseBoard_Width = New DevExpress.XtraEditors.TextEdit
        Me.ruCasingShape = New DevExpress.XtraEditors.TextEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblConfiguration = New System.Windows.Forms.Label
        Me.cnBaseBoard_Config = New DevExpress.XtraEditors.TextEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPowerSupplies = New DevExpress.XtraEditors.TextEdit
        Me.lblBandwidth = New System.Windows.Forms.Label
        Me.txtBandwidth = New DevExpress.XtraEditors.TextEdit
        Me.txtDustFilter = New DevExpress.XtraEditors.TextEdit
        Me.txtAgpSlots = New DevExpress.XtraEditors.TextEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblDepth = New System.Windows.Forms.Label
        Me.lblAgpSlots = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCasingType = New DevExpress.XtraEditors.TextEdit
        Me.ruBaseBoard_Depth = New DevExpress.XtraEditors.TextEdit
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtMemoryCount = New DevExpress.XtraEditors.TextEdit
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtFans = New DevExpress.XtraEditors.TextEdit
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.grpVideo = New DevExpress.XtraEditors.GroupControl
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtSoundCard = New DevExpress.XtraEditors.TextEdit
        Me.lblAudioDisk = New System.Windows.Forms.Label
        Me.ruFan_Width = New DevExpress.XtraEditors.TextEdit
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtStreamSpeed = New DevExpress.XtraEditors.TextEdit
        Me.txtVideoMemory = New DevExpress.XtraEditors.TextEdit
        Me.txtVideo2D = New DevExpress.XtraEditors.TextEdit
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.ruChassis_Type = New DevExpress.XtraEditors.TextEdit
        Me.ruChassis_Shape = New DevExpress.XtraEditors.TextEdit
        Me.Label19 = New System.Windows.Forms.Label
        Me.ruFan_AirFlow = New DevExpress.XtraEditors.TextEdit
        Me.Label18 = New System.Windows.Forms.Label
        Me.ruFan_BearingType = New DevExpress.XtraEditors.TextEdit
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.ramTotalPhysical = New DevExpress.XtraEditors.TextEdit
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtOsInfo = New DevExpress.XtraEditors.TextEdit
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtDate = New DevExpress.XtraEditors.TextEdit
        Me.ramFreePhysicalMemory = New DevExpress.XtraEditors.TextEdit
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.ramAvailablePageFile = New DevExpress.XtraEditors.TextEdit
        Me.ramFreeVirtualMemory = New DevExpress.XtraEditors.TextEdit
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.ramTotalPageFileSpace = New DevExpress.XtraEditors.TextEdit
        Me.ramAvailablePhysical = New DevExpress.XtraEditors.TextEdit
        Me.ramAvailableVirtual = New DevExpress.XtraEditors.TextEdit
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.ramTotalVirtual = New DevExpress.XtraEditors.TextEdit
        Me.hdFreeWindowsDriveSpace = New DevExpress.XtraEditors.TextEdit
        Me.hdWindowsDriveSpace = New DevExpress.XtraEditors.TextEdit
        Me.MainBarManager = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.BarAndDockingController = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.pnlMain.SuspendLayout()
        CType(Me.grpMotherboard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMotherboard.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.ruBaseBoard_Color.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ruBaseBoard_Width.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ruCasingShape.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cnBaseBoard_Config.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPowerSupplies.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBandwidth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDustFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAgpSlots.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCasingType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ruBaseBoard_Depth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemoryCount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFans.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpVideo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpVideo.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.txtSoundCard.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ruFan_Width.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStreamSpeed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVideoMemory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVideo2D.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ruChassis_Type.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ruChassis_Shape.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ruFan_AirFlow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ruFan_BearingType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.ramTotalPhysical.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOsInfo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ramFreePhysicalMemory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ramAvailablePageFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ramFreeVirtualMemory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ramTotalPageFileSpace.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ramAvailablePhysical.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ramAvailableVirtual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ramTotalVirtual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hdFreeWindowsDriveSpace.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hdWindowsDriveSpace.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarAndDockingController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_titleLabel
        '
        Me.TitleLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Size = New System.Drawing.Size(888, 18)
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.grpMotherboard)
        Me.pnlMain.Controls.Add(Me.grpVideo)
        Me.pnlMain.Controls.Add(Me.GroupControl1)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(888, 408)
        Me.pnlMain.TabIndex = 5
        '
        'grpMotherboard
        '
        Me.grpMotherboard.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpMotherboard.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.grpMotherboard.Appearance.Options.UseBackColor = True
        Me.grpMotherboard.Controls.Add(Me.TableLayoutPanel2)
        Me.grpMotherboard.Location = New System.Drawing.Point(3, 268)
        Me.grpMotherboard.LookAndFeel.SkinName = "DevExpress Style"
        Me.grpMotherboard.LookAndFeel.UseDefaultLookAndFeel = False
        Me.grpMotherboard.Name = "grpMotherboard"
        Me.grpMotherboard.Size = New System.Drawing.Size(882, 137)
        Me.grpMotherboard.TabIndex = 1
        Me.grpMotherboard.Text = Translations.Tr("Материнская плата", 1482)
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.Controls.Add(Me.ruBaseBoard_Color, 5, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.ruBaseBoard_Width, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.ruCasingShape, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblConfiguration, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cnBaseBoard_Config, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtPowerSupplies, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblBandwidth, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtBandwidth, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtDustFilter, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtAgpSlots, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblDepth, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblAgpSlots, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtCasingType, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ruBaseBoard_Depth, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtMemoryCount, 5, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label21, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtFans, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label22, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label38, 4, 3)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 23)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(874, 109)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'ruBaseBoard_Color
        '
        Me.ruBaseBoard_Color.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ruBaseBoard_Color.Location = New System.Drawing.Point(728, 84)
        Me.ruBaseBoard_Color.Name = "ruBaseBoard_Color"
        Me.ruBaseBoard_Color.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ruBaseBoard_Color.Properties.Appearance.Options.UseBackColor = True
        Me.ruBaseBoard_Color.Properties.ReadOnly = True
        Me.ruBaseBoard_Color.Size = New System.Drawing.Size(143, 20)
        Me.ruBaseBoard_Color.TabIndex = 25
        '
        'ruBaseBoard_Width
        '
        Me.ruBaseBoard_Width.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ruBaseBoard_Width.Location = New System.Drawing.Point(438, 84)
        Me.ruBaseBoard_Width.Name = "ruBaseBoard_Width"
        Me.ruBaseBoard_Width.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ruBaseBoard_Width.Properties.Appearance.Options.UseBackColor = True
        Me.ruBaseBoard_Width.Properties.ReadOnly = True
        Me.ruBaseBoard_Width.Size = New System.Drawing.Size(139, 20)
        Me.ruBaseBoard_Width.TabIndex = 24
        '
        'ruCasingShape
        '
        Me.ruCasingShape.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ruCasingShape.Location = New System.Drawing.Point(148, 84)
        Me.ruCasingShape.Name = "ruCasingShape"
        Me.ruCasingShape.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ruCasingShape.Properties.Appearance.Options.UseBackColor = True
        Me.ruCasingShape.Properties.ReadOnly = True
        Me.ruCasingShape.Size = New System.Drawing.Size(139, 20)
        Me.ruCasingShape.TabIndex = 23
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(3, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 23)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = Translations.Tr("Форм-фактор :", 1483)
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblConfiguration
        '
        Me.lblConfiguration.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblConfiguration.Location = New System.Drawing.Point(3, 0)
        Me.lblConfiguration.Name = "lblConfiguration"
        Me.lblConfiguration.Size = New System.Drawing.Size(139, 23)
        Me.lblConfiguration.TabIndex = 0
        Me.lblConfiguration.Text = Translations.Tr("Конфигурация :", 1484)
        Me.lblConfiguration.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cnBaseBoard_Config
        '
        Me.cnBaseBoard_Config.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cnBaseBoard_Config.Location = New System.Drawing.Point(148, 3)
        Me.cnBaseBoard_Config.Name = "cnBaseBoard_Config"
        Me.cnBaseBoard_Config.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cnBaseBoard_Config.Properties.Appearance.Options.UseBackColor = True
        Me.cnBaseBoard_Config.Properties.ReadOnly = True
        Me.cnBaseBoard_Config.Size = New System.Drawing.Size(139, 20)
        Me.cnBaseBoard_Config.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(293, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(139, 23)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = Translations.Tr(Translations.Tr("Блоков питания :", 1485), 1485)
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPowerSupplies
        '
        Me.txtPowerSupplies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPowerSupplies.Location = New System.Drawing.Point(438, 3)
        Me.txtPowerSupplies.Name = "txtPowerSupplies"
        Me.txtPowerSupplies.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtPowerSupplies.Properties.Appearance.Options.UseBackColor = True
        Me.txtPowerSupplies.Properties.ReadOnly = True
        Me.txtPowerSupplies.Size = New System.Drawing.Size(139, 20)
        Me.txtPowerSupplies.TabIndex = 10
        '
        'lblBandwidth
        '
        Me.lblBandwidth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBandwidth.Location = New System.Drawing.Point(583, 0)
        Me.lblBandwidth.Name = "lblBandwidth"
        Me.lblBandwidth.Size = New System.Drawing.Size(139, 23)
        Me.lblBandwidth.TabIndex = 17
        Me.lblBandwidth.Text = Translations.Tr("Пропускная способность :", 1486)
        Me.lblBandwidth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBandwidth
        '
        Me.txtBandwidth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBandwidth.Location = New System.Drawing.Point(728, 3)
        Me.txtBandwidth.Name = "txtBandwidth"
        Me.txtBandwidth.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtBandwidth.Properties.Appearance.Options.UseBackColor = True
        Me.txtBandwidth.Properties.ReadOnly = True
        Me.txtBandwidth.Size = New System.Drawing.Size(143, 20)
        Me.txtBandwidth.TabIndex = 18
        '
        'txtDustFilter
        '
        Me.txtDustFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDustFilter.Location = New System.Drawing.Point(438, 57)
        Me.txtDustFilter.Name = "txtDustFilter"
        Me.txtDustFilter.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDustFilter.Properties.Appearance.Options.UseBackColor = True
        Me.txtDustFilter.Properties.ReadOnly = True
        Me.txtDustFilter.Size = New System.Drawing.Size(139, 20)
        Me.txtDustFilter.TabIndex = 12
        '
        'txtAgpSlots
        '
        Me.txtAgpSlots.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAgpSlots.Location = New System.Drawing.Point(438, 30)
        Me.txtAgpSlots.Name = "txtAgpSlots"
        Me.txtAgpSlots.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtAgpSlots.Properties.Appearance.Options.UseBackColor = True
        Me.txtAgpSlots.Properties.ReadOnly = True
        Me.txtAgpSlots.Size = New System.Drawing.Size(139, 20)
        Me.txtAgpSlots.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(3, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(139, 23)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = Translations.Tr("Тип корпуса :", 1487)
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDepth
        '
        Me.lblDepth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDepth.Location = New System.Drawing.Point(3, 54)
        Me.lblDepth.Name = "lblDepth"
        Me.lblDepth.Size = New System.Drawing.Size(139, 23)
        Me.lblDepth.TabIndex = 5
        Me.lblDepth.Text = Translations.Tr("Глубина", 1488)
        Me.lblDepth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAgpSlots
        '
        Me.lblAgpSlots.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAgpSlots.Location = New System.Drawing.Point(293, 27)
        Me.lblAgpSlots.Name = "lblAgpSlots"
        Me.lblAgpSlots.Size = New System.Drawing.Size(139, 23)
        Me.lblAgpSlots.TabIndex = 13
        Me.lblAgpSlots.Text = Translations.Tr("Разъемы AGP :", 1489)
        Me.lblAgpSlots.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Location = New System.Drawing.Point(293, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(139, 23)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = Translations.Tr("Фильтр пыли :", 1490)
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCasingType
        '
        Me.txtCasingType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCasingType.Location = New System.Drawing.Point(148, 30)
        Me.txtCasingType.Name = "txtCasingType"
        Me.txtCasingType.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCasingType.Properties.Appearance.Options.UseBackColor = True
        Me.txtCasingType.Properties.ReadOnly = True
        Me.txtCasingType.Size = New System.Drawing.Size(139, 20)
        Me.txtCasingType.TabIndex = 4
        '
        'ruBaseBoard_Depth
        '
        Me.ruBaseBoard_Depth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ruBaseBoard_Depth.Location = New System.Drawing.Point(148, 57)
        Me.ruBaseBoard_Depth.Name = "ruBaseBoard_Depth"
        Me.ruBaseBoard_Depth.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ruBaseBoard_Depth.Properties.Appearance.Options.UseBackColor = True
        Me.ruBaseBoard_Depth.Properties.ReadOnly = True
        Me.ruBaseBoard_Depth.Size = New System.Drawing.Size(139, 20)
        Me.ruBaseBoard_Depth.TabIndex = 6
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.Location = New System.Drawing.Point(583, 54)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(139, 23)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = Translations.Tr(Translations.Tr("Кол-во памяти :", 1491), 1491)
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMemoryCount
        '
        Me.txtMemoryCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMemoryCount.Location = New System.Drawing.Point(728, 57)
        Me.txtMemoryCount.Name = "txtMemoryCount"
        Me.txtMemoryCount.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtMemoryCount.Properties.Appearance.Options.UseBackColor = True
        Me.txtMemoryCount.Properties.ReadOnly = True
        Me.txtMemoryCount.Size = New System.Drawing.Size(143, 20)
        Me.txtMemoryCount.TabIndex = 20
        '
        'Label21
        '
        Me.Label21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.Location = New System.Drawing.Point(583, 27)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(139, 23)
        Me.Label21.TabIndex = 7
        Me.Label21.Text = Translations.Tr("Вентиляторов :", 1492)
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFans
        '
        Me.txtFans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFans.Location = New System.Drawing.Point(728, 30)
        Me.txtFans.Name = "txtFans"
        Me.txtFans.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtFans.Properties.Appearance.Options.UseBackColor = True
        Me.txtFans.Properties.ReadOnly = True
        Me.txtFans.Size = New System.Drawing.Size(143, 20)
        Me.txtFans.TabIndex = 8
        '
        'Label22
        '
        Me.Label22.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.Location = New System.Drawing.Point(293, 81)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(139, 23)
        Me.Label22.TabIndex = 21
        Me.Label22.Text = Translations.Tr("Есть контролер RAID :", 1493)
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label38.Location = New System.Drawing.Point(583, 81)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(139, 23)
        Me.Label38.TabIndex = 22
        Me.Label38.Text = Translations.Tr("Есть контролер ввода/вывода :", 1494)
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpVideo
        '
        Me.grpVideo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpVideo.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.grpVideo.Appearance.Options.UseBackColor = True
        Me.grpVideo.Controls.Add(Me.TableLayoutPanel1)
        Me.grpVideo.Location = New System.Drawing.Point(3, 157)
        Me.grpVideo.LookAndFeel.SkinName = "DevExpress Style"
        Me.grpVideo.LookAndFeel.UseDefaultLookAndFeel = False
        Me.grpVideo.Name = "grpVideo"
        Me.grpVideo.Size = New System.Drawing.Size(882, 108)
        Me.grpVideo.TabIndex = 3
        Me.grpVideo.Text = Translations.Tr("Видеокарта", 1495)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label39, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSoundCard, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAudioDisk, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ruFan_Width, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label41, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtStreamSpeed, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtVideoMemory, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtVideo2D, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label42, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label43, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label40, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label17, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ruChassis_Type, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ruChassis_Shape, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label19, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ruFan_AirFlow, 5, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label18, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ruFan_BearingType, 5, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 24)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(874, 81)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'Label39
        '
        Me.Label39.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label39.Location = New System.Drawing.Point(3, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(139, 23)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = Translations.Tr("Звуковая карта :", 1496)
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSoundCard
        '
        Me.txtSoundCard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSoundCard.Location = New System.Drawing.Point(148, 3)
        Me.txtSoundCard.Name = "txtSoundCard"
        Me.txtSoundCard.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtSoundCard.Properties.Appearance.Options.UseBackColor = True
        Me.txtSoundCard.Properties.ReadOnly = True
        Me.txtSoundCard.Size = New System.Drawing.Size(139, 20)
        Me.txtSoundCard.TabIndex = 2
        '
        'lblAudioDisk
        '
        Me.lblAudioDisk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAudioDisk.Location = New System.Drawing.Point(293, 0)
        Me.lblAudioDisk.Name = "lblAudioDisk"
        Me.lblAudioDisk.Size = New System.Drawing.Size(139, 23)
        Me.lblAudioDisk.TabIndex = 9
        Me.lblAudioDisk.Text = Translations.Tr(Translations.Tr("Аудио диск", 1485), 1485)
        Me.lblAudioDisk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ruFan_Width
        '
        Me.ruFan_Width.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ruFan_Width.Location = New System.Drawing.Point(438, 3)
        Me.ruFan_Width.Name = "ruFan_Width"
        Me.ruFan_Width.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ruFan_Width.Properties.Appearance.Options.UseBackColor = True
        Me.ruFan_Width.Properties.ReadOnly = True
        Me.ruFan_Width.Size = New System.Drawing.Size(139, 20)
        Me.ruFan_Width.TabIndex = 10
        '
        'Label41
        '
        Me.Label41.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label41.Location = New System.Drawing.Point(583, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(139, 23)
        Me.Label41.TabIndex = 17
        Me.Label41.Text = Translations.Tr("Скорость потока :", 1497)
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtStreamSpeed
        '
        Me.txtStreamSpeed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtStreamSpeed.Location = New System.Drawing.Point(728, 3)
        Me.txtStreamSpeed.Name = "txtStreamSpeed"
        Me.txtStreamSpeed.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtStreamSpeed.Properties.Appearance.Options.UseBackColor = True
        Me.txtStreamSpeed.Properties.ReadOnly = True
        Me.txtStreamSpeed.Size = New System.Drawing.Size(143, 20)
        Me.txtStreamSpeed.TabIndex = 18
        '
        'txtVideoMemory
        '
        Me.txtVideoMemory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVideoMemory.Location = New System.Drawing.Point(438, 57)
        Me.txtVideoMemory.Name = "txtVideoMemory"
        Me.txtVideoMemory.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtVideoMemory.Properties.Appearance.Options.UseBackColor = True
        Me.txtVideoMemory.Properties.ReadOnly = True
        Me.txtVideoMemory.Size = New System.Drawing.Size(139, 20)
        Me.txtVideoMemory.TabIndex = 12
        '
        'txtVideo2D
        '
        Me.txtVideo2D.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVideo2D.Location = New System.Drawing.Point(438, 30)
        Me.txtVideo2D.Name = "txtVideo2D"
        Me.txtVideo2D.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtVideo2D.Properties.Appearance.Options.UseBackColor = True
        Me.txtVideo2D.Properties.ReadOnly = True
        Me.txtVideo2D.Size = New System.Drawing.Size(139, 20)
        Me.txtVideo2D.TabIndex = 14
        '
        'Label42
        '
        Me.Label42.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label42.Location = New System.Drawing.Point(3, 27)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(139, 23)
        Me.Label42.TabIndex = 3
        Me.Label42.Text = Translations.Tr("Вид карты :", 1498)
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Me.Label43.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label43.Location = New System.Drawing.Point(3, 54)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(139, 23)
        Me.Label43.TabIndex = 5
        Me.Label43.Text = Translations.Tr("3D видеокарта :", 1499)
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label40.Location = New System.Drawing.Point(293, 27)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(139, 23)
        Me.Label40.TabIndex = 13
        Me.Label40.Text = Translations.Tr("2D видеокарта :", 1500)
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.Location = New System.Drawing.Point(293, 54)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(139, 23)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = Translations.Tr("Обьем видеопамяти :", 1501)
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ruChassis_Type
        '
        Me.ruChassis_Type.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ruChassis_Type.Location = New System.Drawing.Point(148, 30)
        Me.ruChassis_Type.Name = "ruChassis_Type"
        Me.ruChassis_Type.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ruChassis_Type.Properties.Appearance.Options.UseBackColor = True
        Me.ruChassis_Type.Properties.ReadOnly = True
        Me.ruChassis_Type.Size = New System.Drawing.Size(139, 20)
        Me.ruChassis_Type.TabIndex = 4
        '
        'ruChassis_Shape
        '
        Me.ruChassis_Shape.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ruChassis_Shape.Location = New System.Drawing.Point(148, 57)
        Me.ruChassis_Shape.Name = "ruChassis_Shape"
        Me.ruChassis_Shape.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ruChassis_Shape.Properties.Appearance.Options.UseBackColor = True
        Me.ruChassis_Shape.Properties.ReadOnly = True
        Me.ruChassis_Shape.Size = New System.Drawing.Size(139, 20)
        Me.ruChassis_Shape.TabIndex = 6
        '
        'Label19
        '
        Me.Label19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.Location = New System.Drawing.Point(583, 54)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(139, 23)
        Me.Label19.TabIndex = 19
        Me.Label19.Text = Translations.Tr(Translations.Tr("Скорость потока :", 1491), 1491)
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ruFan_AirFlow
        '
        Me.ruFan_AirFlow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ruFan_AirFlow.Location = New System.Drawing.Point(728, 57)
        Me.ruFan_AirFlow.Name = "ruFan_AirFlow"
        Me.ruFan_AirFlow.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ruFan_AirFlow.Properties.Appearance.Options.UseBackColor = True
        Me.ruFan_AirFlow.Properties.ReadOnly = True
        Me.ruFan_AirFlow.Size = New System.Drawing.Size(143, 20)
        Me.ruFan_AirFlow.TabIndex = 20
        '
        'Label18
        '
        Me.Label18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.Location = New System.Drawing.Point(583, 27)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(139, 23)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = Translations.Tr("Обьем видеопамяти :", 1502)
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ruFan_BearingType
        '
        Me.ruFan_BearingType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ruFan_BearingType.Location = New System.Drawing.Point(728, 30)
        Me.ruFan_BearingType.Name = "ruFan_BearingType"
        Me.ruFan_BearingType.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ruFan_BearingType.Properties.Appearance.Options.UseBackColor = True
        Me.ruFan_BearingType.Properties.ReadOnly = True
        Me.ruFan_BearingType.Size = New System.Drawing.Size(143, 20)
        Me.ruFan_BearingType.TabIndex = 8
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.GroupControl1.Appearance.Options.UseBackColor = True
        Me.GroupControl1.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupControl1.Location = New System.Drawing.Point(3, 20)
        Me.GroupControl1.LookAndFeel.SkinName = "DevExpress Style"
        Me.GroupControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(882, 135)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = Translations.Tr("Память", 1503)
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.ColumnCount = 6
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.Controls.Add(Me.ramTotalPhysical, 5, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label20, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtOsInfo, 5, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label32, 4, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.txtDate, 5, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.ramFreePhysicalMemory, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label33, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label30, 4, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ramAvailablePageFile, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ramFreeVirtualMemory, 3, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label26, 4, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label24, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label31, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ramTotalPageFileSpace, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ramAvailablePhysical, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ramAvailableVirtual, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label23, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label27, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label37, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label28, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label29, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ramTotalVirtual, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.hdFreeWindowsDriveSpace, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.hdWindowsDriveSpace, 1, 3)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 24)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(874, 109)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'ramTotalPhysical
        '
        Me.ramTotalPhysical.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ramTotalPhysical.Location = New System.Drawing.Point(728, 84)
        Me.ramTotalPhysical.Name = "ramTotalPhysical"
        Me.ramTotalPhysical.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ramTotalPhysical.Properties.Appearance.Options.UseBackColor = True
        Me.ramTotalPhysical.Properties.ReadOnly = True
        Me.ramTotalPhysical.Size = New System.Drawing.Size(143, 20)
        Me.ramTotalPhysical.TabIndex = 24
        '
        'Label20
        '
        Me.Label20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.Location = New System.Drawing.Point(3, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(139, 23)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = Translations.Tr("Общее количество физической памяти :", 1504)
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOsInfo
        '
        Me.txtOsInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOsInfo.Location = New System.Drawing.Point(728, 57)
        Me.txtOsInfo.Name = "txtOsInfo"
        Me.txtOsInfo.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtOsInfo.Properties.Appearance.Options.UseBackColor = True
        Me.txtOsInfo.Properties.ReadOnly = True
        Me.txtOsInfo.Size = New System.Drawing.Size(143, 20)
        Me.txtOsInfo.TabIndex = 22
        '
        'Label32
        '
        Me.Label32.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label32.Location = New System.Drawing.Point(583, 81)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(139, 23)
        Me.Label32.TabIndex = 23
        Me.Label32.Text = Translations.Tr("Тихий режим вэнтиляторв :", 1505)
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDate
        '
        Me.txtDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDate.Location = New System.Drawing.Point(728, 30)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDate.Properties.Appearance.Options.UseBackColor = True
        Me.txtDate.Properties.ReadOnly = True
        Me.txtDate.Size = New System.Drawing.Size(143, 20)
        Me.txtDate.TabIndex = 16
        '
        'ramFreePhysicalMemory
        '
        Me.ramFreePhysicalMemory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ramFreePhysicalMemory.Location = New System.Drawing.Point(148, 3)
        Me.ramFreePhysicalMemory.Name = "ramFreePhysicalMemory"
        Me.ramFreePhysicalMemory.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ramFreePhysicalMemory.Properties.Appearance.Options.UseBackColor = True
        Me.ramFreePhysicalMemory.Properties.ReadOnly = True
        Me.ramFreePhysicalMemory.Size = New System.Drawing.Size(139, 20)
        Me.ramFreePhysicalMemory.TabIndex = 0
        '
        'Label33
        '
        Me.Label33.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label33.Location = New System.Drawing.Point(293, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(139, 23)
        Me.Label33.TabIndex = 9
        Me.Label33.Text = Translations.Tr("", 1506)
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label30.Location = New System.Drawing.Point(583, 54)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(139, 23)
        Me.Label30.TabIndex = 21
        Me.Label30.Text = Translations.Tr("Скорость потока :", 1507)
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ramAvailablePageFile
        '
        Me.ramAvailablePageFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ramAvailablePageFile.Location = New System.Drawing.Point(438, 3)
        Me.ramAvailablePageFile.Name = "ramAvailablePageFile"
        Me.ramAvailablePageFile.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ramAvailablePageFile.Properties.Appearance.Options.UseBackColor = True
        Me.ramAvailablePageFile.Properties.ReadOnly = True
        Me.ramAvailablePageFile.Size = New System.Drawing.Size(139, 20)
        Me.ramAvailablePageFile.TabIndex = 10
        '
        'ramFreeVirtualMemory
        '
        Me.ramFreeVirtualMemory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ramFreeVirtualMemory.Location = New System.Drawing.Point(438, 84)
        Me.ramFreeVirtualMemory.Name = "ramFreeVirtualMemory"
        Me.ramFreeVirtualMemory.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ramFreeVirtualMemory.Properties.Appearance.Options.UseBackColor = True
        Me.ramFreeVirtualMemory.Properties.ReadOnly = True
        Me.ramFreeVirtualMemory.Size = New System.Drawing.Size(139, 20)
        Me.ramFreeVirtualMemory.TabIndex = 20
        '
        'Label26
        '
        Me.Label26.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.Location = New System.Drawing.Point(583, 27)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(139, 23)
        Me.Label26.TabIndex = 15
        Me.Label26.Text = Translations.Tr("Обьем видеопамяти :", 1508)
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.Location = New System.Drawing.Point(583, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(139, 23)
        Me.Label24.TabIndex = 17
        Me.Label24.Text = Translations.Tr("Общее кол-во виртуальной памяти :", 1509)
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label31.Location = New System.Drawing.Point(293, 81)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(139, 23)
        Me.Label31.TabIndex = 19
        Me.Label31.Text = Translations.Tr("Вентиляторов :", 1510)
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ramTotalPageFileSpace
        '
        Me.ramTotalPageFileSpace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ramTotalPageFileSpace.Location = New System.Drawing.Point(728, 3)
        Me.ramTotalPageFileSpace.Name = "ramTotalPageFileSpace"
        Me.ramTotalPageFileSpace.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ramTotalPageFileSpace.Properties.Appearance.Options.UseBackColor = True
        Me.ramTotalPageFileSpace.Properties.ReadOnly = True
        Me.ramTotalPageFileSpace.Size = New System.Drawing.Size(143, 20)
        Me.ramTotalPageFileSpace.TabIndex = 18
        '
        'ramAvailablePhysical
        '
        Me.ramAvailablePhysical.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ramAvailablePhysical.Location = New System.Drawing.Point(438, 57)
        Me.ramAvailablePhysical.Name = "ramAvailablePhysical"
        Me.ramAvailablePhysical.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ramAvailablePhysical.Properties.Appearance.Options.UseBackColor = True
        Me.ramAvailablePhysical.Properties.ReadOnly = True
        Me.ramAvailablePhysical.Size = New System.Drawing.Size(139, 20)
        Me.ramAvailablePhysical.TabIndex = 12
        '
        'ramAvailableVirtual
        '
        Me.ramAvailableVirtual.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ramAvailableVirtual.Location = New System.Drawing.Point(438, 30)
        Me.ramAvailableVirtual.Name = "ramAvailableVirtual"
        Me.ramAvailableVirtual.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ramAvailableVirtual.Properties.Appearance.Options.UseBackColor = True
        Me.ramAvailableVirtual.Properties.ReadOnly = True
        Me.ramAvailableVirtual.Size = New System.Drawing.Size(139, 20)
        Me.ramAvailableVirtual.TabIndex = 14
        '
        'Label23
        '
        Me.Label23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.Location = New System.Drawing.Point(3, 27)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(139, 23)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = Translations.Tr("Доступно виртуальной памяти :", 1511)
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label27.Location = New System.Drawing.Point(3, 54)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(139, 23)
        Me.Label27.TabIndex = 5
        Me.Label27.Text = Translations.Tr("Всего на диске Windows :", 1512)
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label37.Location = New System.Drawing.Point(3, 81)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(139, 23)
        Me.Label37.TabIndex = 7
        Me.Label37.Text = Translations.Tr("Доступно на диске Windows :", 1513)
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label28.Location = New System.Drawing.Point(293, 27)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(139, 23)
        Me.Label28.TabIndex = 13
        Me.Label28.Text = Translations.Tr("Доступно виртуальной памяти :", 1514)
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label29.Location = New System.Drawing.Point(293, 54)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(139, 23)
        Me.Label29.TabIndex = 11
        Me.Label29.Text = Translations.Tr("Обьем видеопамяти :", 1515)
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ramTotalVirtual
        '
        Me.ramTotalVirtual.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ramTotalVirtual.Location = New System.Drawing.Point(148, 30)
        Me.ramTotalVirtual.Name = "ramTotalVirtual"
        Me.ramTotalVirtual.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ramTotalVirtual.Properties.Appearance.Options.UseBackColor = True
        Me.ramTotalVirtual.Properties.ReadOnly = True
        Me.ramTotalVirtual.Size = New System.Drawing.Size(139, 20)
        Me.ramTotalVirtual.TabIndex = 4
        '
        'hdFreeWindowsDriveSpace
        '
        Me.hdFreeWindowsDriveSpace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdFreeWindowsDriveSpace.Location = New System.Drawing.Point(148, 57)
        Me.hdFreeWindowsDriveSpace.Name = "hdFreeWindowsDriveSpace"
        Me.hdFreeWindowsDriveSpace.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.hdFreeWindowsDriveSpace.Properties.Appearance.Options.UseBackColor = True
        Me.hdFreeWindowsDriveSpace.Properties.ReadOnly = True
        Me.hdFreeWindowsDriveSpace.Size = New System.Drawing.Size(139, 20)
        Me.hdFreeWindowsDriveSpace.TabIndex = 6
        '
        'hdWindowsDriveSpace
        '
        Me.hdWindowsDriveSpace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdWindowsDriveSpace.Location = New System.Drawing.Point(148, 84)
        Me.hdWindowsDriveSpace.Name = "hdWindowsDriveSpace"
        Me.hdWindowsDriveSpace.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.hdWindowsDriveSpace.Properties.Appearance.Options.UseBackColor = True
        Me.hdWindowsDriveSpace.Properties.ReadOnly = True
        Me.hdWindowsDriveSpace.Size = New System.Drawing.Size(139, 20)
        Me.hdWindowsDriveSpace.TabIndex = 8
        '
        'MainBarManager
        '
        Me.MainBarManager.Controller = Me.BarAndDockingController
        Me.MainBarManager.Form = Me
        Me.MainBarManager.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "DevExpress.XtraBars.Ribbon.RibbonStatusBar"})
        '
        'BarAndDockingController
        '
        Me.BarAndDockingController.LookAndFeel.SkinName = "DevExpress Style"
        Me.BarAndDockingController.LookAndFeel.UseDefaultLookAndFeel = False
        Me.BarAndDockingController.PropertiesBar.AllowLinkLighting = False
        '
        'SystemInfoForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "SystemInfoForm"
        Me.Size = New System.Drawing.Size(888, 408)
        Me.Controls.SetChildIndex(Me.pnlMain, 0)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.grpMotherboard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMotherboard.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.ruBaseBoard_Color.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ruBaseBoard_Width.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ruCasingShape.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cnBaseBoard_Config.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPowerSupplies.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBandwidth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDustFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAgpSlots.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCasingType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ruBaseBoard_Depth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemoryCount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFans.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpVideo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpVideo.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.txtSoundCard.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ruFan_Width.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStreamSpeed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVideoMemory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVideo2D.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ruChassis_Type.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ruChassis_Shape.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ruFan_AirFlow.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ruFan_BearingType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.ramTotalPhysical.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOsInfo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ramFreePhysicalMemory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ramAvailablePageFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ramFreeVirtualMemory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ramTotalPageFileSpace.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ramAvailablePhysical.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ramAvailableVirtual.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ramTotalVirtual.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hdFreeWindowsDriveSpace.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hdWindowsDriveSpace.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarAndDockingController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private pnlMain As System.Windows.Forms.Panel
    Private grpMotherboard As DevExpress.XtraEditors.GroupControl
    Private TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Private ruBaseBoard_Color As DevExpress.XtraEditors.TextEdit
    Private ruBaseBoard_Width As DevExpress.XtraEditors.TextEdit
    Private ruCasingShape As DevExpress.XtraEditors.TextEdit
    Private Label1 As System.Windows.Forms.Label
    Private lblConfiguration As System.Windows.Forms.Label
    Private cnBaseBoard_Config As DevExpress.XtraEditors.TextEdit
    Private Label2 As System.Windows.Forms.Label
    Private txtPowerSupplies As DevExpress.XtraEditors.TextEdit
    Private lblBandwidth As System.Windows.Forms.Label
    Private txtBandwidth As DevExpress.XtraEditors.TextEdit
    Private txtDustFilter As DevExpress.XtraEditors.TextEdit
    Private txtAgpSlots As DevExpress.XtraEditors.TextEdit
    Private Label3 As System.Windows.Forms.Label
    Private lblDepth As System.Windows.Forms.Label
    Private lblAgpSlots As System.Windows.Forms.Label
    Private Label4 As System.Windows.Forms.Label
    Private txtCasingType As DevExpress.XtraEditors.TextEdit
    Private ruBaseBoard_Depth As DevExpress.XtraEditors.TextEdit
    Private Label12 As System.Windows.Forms.Label
    Private txtMemoryCount As DevExpress.XtraEditors.TextEdit
    Private Label21 As System.Windows.Forms.Label
    Private txtFans As DevExpress.XtraEditors.TextEdit
    Private Label22 As System.Windows.Forms.Label
    Private Label38 As System.Windows.Forms.Label
    Private grpVideo As DevExpress.XtraEditors.GroupControl
    Private TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private Label39 As System.Windows.Forms.Label
    Private txtSoundCard As DevExpress.XtraEditors.TextEdit
    Private lblAudioDisk As System.Windows.Forms.Label
    Private ruFan_Width As DevExpress.XtraEditors.TextEdit
    Private Label41 As System.Windows.Forms.Label
    Private txtStreamSpeed As DevExpress.XtraEditors.TextEdit
    Private txtVideoMemory As DevExpress.XtraEditors.TextEdit
    Private txtVideo2D As DevExpress.XtraEditors.TextEdit
    Private Label42 As System.Windows.Forms.Label
    Private Label43 As System.Windows.Forms.Label
    Private Label40 As System.Windows.Forms.Label
    Private Label17 As System.Windows.Forms.Label
    Private ruChassis_Type As DevExpress.XtraEditors.TextEdit
    Private ruChassis_Shape As DevExpress.XtraEditors.TextEdit
    Private Label19 As System.Windows.Forms.Label
    Private ruFan_AirFlow As DevExpress.XtraEditors.TextEdit
    Private Label18 As System.Windows.Forms.Label
    Private ruFan_BearingType As DevExpress.XtraEditors.TextEdit
    Private GroupControl1 As DevExpress.XtraEditors.GroupControl
    Private TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Private ramTotalPhysical As DevExpress.XtraEditors.TextEdit
    Private Label20 As System.Windows.Forms.Label
    Private txtOsInfo As DevExpress.XtraEditors.TextEdit
    Private Label32 As System.Windows.Forms.Label
    Private txtDate As DevExpress.XtraEditors.TextEdit
    Private ramFreePhysicalMemory As DevExpress.XtraEditors.TextEdit
    Private Label33 As System.Windows.Forms.Label
    Private Label30 As System.Windows.Forms.Label
    Private ramAvailablePageFile As DevExpress.XtraEditors.TextEdit
    Private ramFreeVirtualMemory As DevExpress.XtraEditors.TextEdit
    Private Label26 As System.Windows.Forms.Label
    Private Label24 As System.Windows.Forms.Label
    Private Label31 As System.Windows.Forms.Label
    Private ramTotalPageFileSpace As DevExpress.XtraEditors.TextEdit
    Private ramAvailablePhysical As DevExpress.XtraEditors.TextEdit
    Private ramAvailableVirtual As DevExpress.XtraEditors.TextEdit
    Private Label23 As System.Windows.Forms.Label
    Private Label27 As System.Windows.Forms.Label
    Private Label37 As System.Windows.Forms.Label
    Private Label28 As System.Windows.Forms.Label
    Private Label29 As System.Windows.Forms.Label
    Private ramTotalVirtual As DevExpress.XtraEditors.TextEdit
    Private hdFreeWindowsDriveSpace As DevExpress.XtraEditors.TextEdit
    Private hdWindowsDriveSpace As DevExpress.XtraEditors.TextEdit
    Private MainBarManager As DevExpress.XtraBars.Docking.DockManager
    Private BarAndDockingController As DevExpress.XtraBars.BarAndDockingController

End Class
