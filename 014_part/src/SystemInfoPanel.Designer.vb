Partial Class SystemInfoPanel
    Inherits CollapsiblePanel

    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private pMain As System.Windows.Forms.Panel
    Private gbProc As DevExpress.XtraEditors.GroupControl
    Private Label10 As System.Windows.Forms.Label
    Private Tb25 As DevExpress.XtraEditors.TextEdit
    Private Tb21 As DevExpress.XtraEditors.TextEdit
    Private Label22 As System.Windows.Forms.Label
    Private Tb29 As DevExpress.XtraEditors.TextEdit
    Private Label23 As System.Windows.Forms.Label
    Private Tb5 As DevExpress.XtraEditors.TextEdit
    Private Label11 As System.Windows.Forms.Label
    Private Tb24 As DevExpress.XtraEditors.TextEdit
    Private Label21 As System.Windows.Forms.Label
    Private Tb30 As DevExpress.XtraEditors.TextEdit
    Private Label3 As System.Windows.Forms.Label
    Private Tb28 As DevExpress.XtraEditors.TextEdit
    Private Label15 As System.Windows.Forms.Label
    Private Tb26 As DevExpress.XtraEditors.TextEdit
    Private Label18 As System.Windows.Forms.Label
    Private Tb22 As DevExpress.XtraEditors.TextEdit
    Private Label12 As System.Windows.Forms.Label
    Private Tb23 As DevExpress.XtraEditors.TextEdit
    Private Label20 As System.Windows.Forms.Label
    Private Tb27 As DevExpress.XtraEditors.TextEdit
    Private Label24 As System.Windows.Forms.Label
    Private Tb11 As DevExpress.XtraEditors.TextEdit
    Private lblL2C As System.Windows.Forms.Label
    Private tlpSystem As System.Windows.Forms.TableLayoutPanel
    Private gbDetails As DevExpress.XtraEditors.GroupControl
    Private tlpDetails As System.Windows.Forms.TableLayoutPanel
    Private Label30 As System.Windows.Forms.Label
    Private Tb31 As DevExpress.XtraEditors.TextEdit
    Private Label31 As System.Windows.Forms.Label
    Private Tb32 As DevExpress.XtraEditors.TextEdit
    Private Tb39 As DevExpress.XtraEditors.TextEdit
    Private Label32 As System.Windows.Forms.Label
    Private Label38 As System.Windows.Forms.Label
    Private Tb33 As DevExpress.XtraEditors.TextEdit
    Private Tb38 As DevExpress.XtraEditors.TextEdit
    Private Tb35 As DevExpress.XtraEditors.TextEdit
    Private Label33 As System.Windows.Forms.Label
    Private Label36 As System.Windows.Forms.Label
    Private Label35 As System.Windows.Forms.Label
    Private Label34 As System.Windows.Forms.Label
    Private Label37 As System.Windows.Forms.Label
    Private Tb34 As DevExpress.XtraEditors.TextEdit
    Private Tb37 As DevExpress.XtraEditors.TextEdit
    Private Tb36 As DevExpress.XtraEditors.TextEdit
    Private gbBuiltInMem As DevExpress.XtraEditors.GroupControl
    Private TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private Label14 As System.Windows.Forms.Label
    Private tbL3Cache1 As DevExpress.XtraEditors.TextEdit
    Private lblSPeed As System.Windows.Forms.Label
    Private tbSpeed As DevExpress.XtraEditors.TextEdit
    Private lblStepp As System.Windows.Forms.Label
    Private tbStpp As DevExpress.XtraEditors.TextEdit
    Private tbAplicID As DevExpress.XtraEditors.TextEdit
    Private Tb13 As DevExpress.XtraEditors.TextEdit
    Private Label6 As System.Windows.Forms.Label
    Private lblModel As System.Windows.Forms.Label
    Private Label7 As System.Windows.Forms.Label
    Private lblApiI As System.Windows.Forms.Label
    Private Tb16 As DevExpress.XtraEditors.TextEdit
    Private Tb1 As DevExpress.XtraEditors.TextEdit
    Private lblBC As System.Windows.Forms.Label
    Private tbBC As DevExpress.XtraEditors.TextEdit
    Private lblL3C As System.Windows.Forms.Label
    Private tbL3Cache As DevExpress.XtraEditors.TextEdit
    Private Tb17 As DevExpress.XtraEditors.TextEdit
    Private Tb12 As DevExpress.XtraEditors.TextEdit
    Private Tb4 As DevExpress.XtraEditors.TextEdit
    Private Label17 As System.Windows.Forms.Label
    Private Label1 As System.Windows.Forms.Label
    Private lblFamily As System.Windows.Forms.Label
    Private DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Private BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.pMain = New System.Windows.Forms.Panel
        Me.gbBuiltInMem = New DevExpress.XtraEditors.GroupControl
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Tb17 = New DevExpress.XtraEditors.TextEdit
        Me.Tb12 = New DevExpress.XtraEditors.TextEdit
        Me.Tb4 = New DevExpress.XtraEditors.TextEdit
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.tbL3Cache1 = New DevExpress.XtraEditors.TextEdit
        Me.lblSPeed = New System.Windows.Forms.Label
        Me.tbSpeed = New DevExpress.XtraEditors.TextEdit
        Me.lblStepp = New System.Windows.Forms.Label
        Me.tbStpp = New DevExpress.XtraEditors.TextEdit
        Me.tbAplicID = New DevExpress.XtraEditors.TextEdit
        Me.Tb13 = New DevExpress.XtraEditors.TextEdit
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblModel = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblApiI = New System.Windows.Forms.Label
        Me.Tb16 = New DevExpress.XtraEditors.TextEdit
        Me.Tb1 = New DevExpress.XtraEditors.TextEdit
        Me.lblBC = New System.Windows.Forms.Label
        Me.tbBC = New DevExpress.XtraEditors.TextEdit
        Me.lblL3C = New System.Windows.Forms.Label
        Me.tbL3Cache = New DevExpress.XtraEditors.TextEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblFamily = New System.Windows.Forms.Label
        Me.gbDetails = New DevExpress.XtraEditors.GroupControl
        Me.tlpDetails = New System.Windows.Forms.TableLayoutPanel
        Me.Label30 = New System.Windows.Forms.Label
        Me.Tb31 = New DevExpress.XtraEditors.TextEdit
        Me.Label31 = New System.Windows.Forms.Label
        Me.Tb32 = New DevExpress.XtraEditors.TextEdit
        Me.Label32 = New System.Windows.Forms.Label
        Me.Tb33 = New DevExpress.XtraEditors.TextEdit
        Me.Tb38 = New DevExpress.XtraEditors.TextEdit
        Me.Tb35 = New DevExpress.XtraEditors.TextEdit
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Tb34 = New DevExpress.XtraEditors.TextEdit
        Me.Tb37 = New DevExpress.XtraEditors.TextEdit
        Me.Label38 = New System.Windows.Forms.Label
        Me.Tb39 = New DevExpress.XtraEditors.TextEdit
        Me.Label35 = New System.Windows.Forms.Label
        Me.Tb36 = New DevExpress.XtraEditors.TextEdit
        Me.gbProc = New DevExpress.XtraEditors.GroupControl
        Me.tlpSystem = New System.Windows.Forms.TableLayoutPanel
        Me.Tb22 = New DevExpress.XtraEditors.TextEdit
        Me.Label10 = New System.Windows.Forms.Label
        Me.Tb23 = New DevExpress.XtraEditors.TextEdit
        Me.Label12 = New System.Windows.Forms.Label
        Me.Tb24 = New DevExpress.XtraEditors.TextEdit
        Me.Tb25 = New DevExpress.XtraEditors.TextEdit
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Tb26 = New DevExpress.XtraEditors.TextEdit
        Me.Tb27 = New DevExpress.XtraEditors.TextEdit
        Me.Label21 = New System.Windows.Forms.Label
        Me.lblL2C = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Tb11 = New DevExpress.XtraEditors.TextEdit
        Me.Tb28 = New DevExpress.XtraEditors.TextEdit
        Me.Tb30 = New DevExpress.XtraEditors.TextEdit
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Tb21 = New DevExpress.XtraEditors.TextEdit
        Me.Tb5 = New DevExpress.XtraEditors.TextEdit
        Me.Tb29 = New DevExpress.XtraEditors.TextEdit
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.pMain.SuspendLayout()
        CType(Me.gbBuiltInMem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbBuiltInMem.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.Tb17.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbL3Cache1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbSpeed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbStpp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbAplicID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb16.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbBC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbL3Cache.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDetails.SuspendLayout()
        Me.tlpDetails.SuspendLayout()
        CType(Me.Tb31.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb32.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb33.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb38.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb35.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb34.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb37.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb39.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb36.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbProc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbProc.SuspendLayout()
        Me.tlpSystem.SuspendLayout()
        CType(Me.Tb22.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb23.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb24.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb25.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb26.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb27.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb28.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb30.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb21.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tb29.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Size = New System.Drawing.Size(888, 18)
        '
        'pMain
        '
        Me.pMain.Controls.Add(Me.gbBuiltInMem)
        Me.pMain.Controls.Add(Me.gbDetails)
        Me.pMain.Controls.Add(Me.gbProc)
        Me.pMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pMain.Location = New System.Drawing.Point(0, 0)
        Me.pMain.Name = ""
        Me.pMain.Size = New System.Drawing.Size(888, 408)
        Me.pMain.TabIndex = 5
        '
        'gbBuiltInMem
        '
        Me.gbBuiltInMem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbBuiltInMem.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.gbBuiltInMem.Appearance.Options.UseBackColor = True
        Me.gbBuiltInMem.Controls.Add(Me.TableLayoutPanel1)
        Me.gbBuiltInMem.Location = New System.Drawing.Point(3, 268)
        Me.gbBuiltInMem.LookAndFeel.SkinName = ""
        Me.gbBuiltInMem.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gbBuiltInMem.Name = ""
        Me.gbBuiltInMem.Size = New System.Drawing.Size(882, 137)
        Me.gbBuiltInMem.TabIndex = 1
        Me.gbBuiltInMem.Text = Localizator.SG.Get(1482, "Built-in Memory")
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
        Me.TableLayoutPanel1.Controls.Add(Me.Tb17, 5, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Tb12, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Tb4, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label17, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label14, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tbL3Cache1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSPeed, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tbSpeed, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblStepp, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tbStpp, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tbAplicID, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Tb13, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblModel, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblApiI, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Tb16, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Tb1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblBC, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.tbBC, 5, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblL3C, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tbL3Cache, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblFamily, 4, 3)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 23)
        Me.TableLayoutPanel1.Name = ""
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(874, 109)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'Tb17
        '
        Me.Tb17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb17.Location = New System.Drawing.Point(728, 84)
        Me.Tb17.Name = ""
        Me.Tb17.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb17.Properties.Appearance.Options.UseBackColor = True
        Me.Tb17.Properties.ReadOnly = True
        Me.Tb17.Size = New System.Drawing.Size(143, 20)
        Me.Tb17.TabIndex = 25
        '
        'Tb12
        '
        Me.Tb12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb12.Location = New System.Drawing.Point(438, 84)
        Me.Tb12.Name = ""
        Me.Tb12.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb12.Properties.Appearance.Options.UseBackColor = True
        Me.Tb12.Properties.ReadOnly = True
        Me.Tb12.Size = New System.Drawing.Size(139, 20)
        Me.Tb12.TabIndex = 24
        '
        'Tb4
        '
        Me.Tb4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb4.Location = New System.Drawing.Point(148, 84)
        Me.Tb4.Name = ""
        Me.Tb4.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb4.Properties.Appearance.Options.UseBackColor = True
        Me.Tb4.Properties.ReadOnly = True
        Me.Tb4.Size = New System.Drawing.Size(139, 20)
        Me.Tb4.TabIndex = 23
        '
        'Label17
        '
        Me.Label17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.Location = New System.Drawing.Point(3, 81)
        Me.Label17.Name = ""
        Me.Label17.Size = New System.Drawing.Size(139, 23)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = Localizator.SG.Get(1483, "CPU bus clock:")
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.Location = New System.Drawing.Point(3, 0)
        Me.Label14.Name = ""
        Me.Label14.Size = New System.Drawing.Size(139, 23)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = Localizator.SG.Get(1484, "CPU speed:")
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbL3Cache1
        '
        Me.tbL3Cache1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbL3Cache1.Location = New System.Drawing.Point(148, 3)
        Me.tbL3Cache1.Name = ""
        Me.tbL3Cache1.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tbL3Cache1.Properties.Appearance.Options.UseBackColor = True
        Me.tbL3Cache1.Properties.ReadOnly = True
        Me.tbL3Cache1.Size = New System.Drawing.Size(139, 20)
        Me.tbL3Cache1.TabIndex = 2
        '
        'lblSPeed
        '
        Me.lblSPeed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSPeed.Location = New System.Drawing.Point(293, 0)
        Me.lblSPeed.Name = ""
        Me.lblSPeed.Size = New System.Drawing.Size(139, 23)
        Me.lblSPeed.TabIndex = 9
        Me.lblSPeed.Text = Localizator.SG.Get(1485, Localizator.SG.Get(1485, "CPU speed:"))
        Me.lblSPeed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbSpeed
        '
        Me.tbSpeed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbSpeed.Location = New System.Drawing.Point(438, 3)
        Me.tbSpeed.Name = ""
        Me.tbSpeed.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tbSpeed.Properties.Appearance.Options.UseBackColor = True
        Me.tbSpeed.Properties.ReadOnly = True
        Me.tbSpeed.Size = New System.Drawing.Size(139, 20)
        Me.tbSpeed.TabIndex = 10
        '
        'lblStepp
        '
        Me.lblStepp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStepp.Location = New System.Drawing.Point(583, 0)
        Me.lblStepp.Name = ""
        Me.lblStepp.Size = New System.Drawing.Size(139, 23)
        Me.lblStepp.TabIndex = 17
        Me.lblStepp.Text = Localizator.SG.Get(1486, "Stepping:")
        Me.lblStepp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbStpp
        '
        Me.tbStpp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbStpp.Location = New System.Drawing.Point(728, 3)
        Me.tbStpp.Name = ""
        Me.tbStpp.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tbStpp.Properties.Appearance.Options.UseBackColor = True
        Me.tbStpp.Properties.ReadOnly = True
        Me.tbStpp.Size = New System.Drawing.Size(143, 20)
        Me.tbStpp.TabIndex = 18
        '
        'tbAplicID
        '
        Me.tbAplicID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbAplicID.Location = New System.Drawing.Point(438, 57)
        Me.tbAplicID.Name = ""
        Me.tbAplicID.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tbAplicID.Properties.Appearance.Options.UseBackColor = True
        Me.tbAplicID.Properties.ReadOnly = True
        Me.tbAplicID.Size = New System.Drawing.Size(139, 20)
        Me.tbAplicID.TabIndex = 12
        '
        'Tb13
        '
        Me.Tb13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb13.Location = New System.Drawing.Point(438, 30)
        Me.Tb13.Name = ""
        Me.Tb13.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb13.Properties.Appearance.Options.UseBackColor = True
        Me.Tb13.Properties.ReadOnly = True
        Me.Tb13.Size = New System.Drawing.Size(139, 20)
        Me.Tb13.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.Location = New System.Drawing.Point(3, 27)
        Me.Label6.Name = ""
        Me.Label6.Size = New System.Drawing.Size(139, 23)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = Localizator.SG.Get(1487, "CPU speed:")
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblModel
        '
        Me.lblModel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblModel.Location = New System.Drawing.Point(3, 54)
        Me.lblModel.Name = ""
        Me.lblModel.Size = New System.Drawing.Size(139, 23)
        Me.lblModel.TabIndex = 5
        Me.lblModel.Text = Localizator.SG.Get(1488, "Model:")
        Me.lblModel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Location = New System.Drawing.Point(293, 27)
        Me.Label7.Name = ""
        Me.Label7.Size = New System.Drawing.Size(139, 23)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = Localizator.SG.Get(1489, "")
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblApiI
        '
        Me.lblApiI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblApiI.Location = New System.Drawing.Point(293, 54)
        Me.lblApiI.Name = ""
        Me.lblApiI.Size = New System.Drawing.Size(139, 23)
        Me.lblApiI.TabIndex = 11
        Me.lblApiI.Text = Localizator.SG.Get(1490, "Applictn. id.:")
        Me.lblApiI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tb16
        '
        Me.Tb16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb16.Location = New System.Drawing.Point(148, 30)
        Me.Tb16.Name = ""
        Me.Tb16.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb16.Properties.Appearance.Options.UseBackColor = True
        Me.Tb16.Properties.ReadOnly = True
        Me.Tb16.Size = New System.Drawing.Size(139, 20)
        Me.Tb16.TabIndex = 4
        '
        'Tb1
        '
        Me.Tb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb1.Location = New System.Drawing.Point(148, 57)
        Me.Tb1.Name = ""
        Me.Tb1.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb1.Properties.Appearance.Options.UseBackColor = True
        Me.Tb1.Properties.ReadOnly = True
        Me.Tb1.Size = New System.Drawing.Size(139, 20)
        Me.Tb1.TabIndex = 6
        '
        'lblBC
        '
        Me.lblBC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBC.Location = New System.Drawing.Point(583, 54)
        Me.lblBC.Name = ""
        Me.lblBC.Size = New System.Drawing.Size(139, 23)
        Me.lblBC.TabIndex = 19
        Me.lblBC.Text = Localizator.SG.Get(1491, Localizator.SG.Get(1491, "Brand Cach:"))
        Me.lblBC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbBC
        '
        Me.tbBC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbBC.Location = New System.Drawing.Point(728, 57)
        Me.tbBC.Name = ""
        Me.tbBC.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tbBC.Properties.Appearance.Options.UseBackColor = True
        Me.tbBC.Properties.ReadOnly = True
        Me.tbBC.Size = New System.Drawing.Size(143, 20)
        Me.tbBC.TabIndex = 20
        '
        'lblL3C
        '
        Me.lblL3C.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblL3C.Location = New System.Drawing.Point(583, 27)
        Me.lblL3C.Name = ""
        Me.lblL3C.Size = New System.Drawing.Size(139, 23)
        Me.lblL3C.TabIndex = 7
        Me.lblL3C.Text = Localizator.SG.Get(1492, "L3 Cache size:")
        Me.lblL3C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbL3Cache
        '
        Me.tbL3Cache.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbL3Cache.Location = New System.Drawing.Point(728, 30)
        Me.tbL3Cache.Name = ""
        Me.tbL3Cache.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tbL3Cache.Properties.Appearance.Options.UseBackColor = True
        Me.tbL3Cache.Properties.ReadOnly = True
        Me.tbL3Cache.Size = New System.Drawing.Size(143, 20)
        Me.tbL3Cache.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(293, 81)
        Me.Label1.Name = ""
        Me.Label1.Size = New System.Drawing.Size(139, 23)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = Localizator.SG.Get(1493, "Application ID:")
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFamily
        '
        Me.lblFamily.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFamily.Location = New System.Drawing.Point(583, 81)
        Me.lblFamily.Name = ""
        Me.lblFamily.Size = New System.Drawing.Size(139, 23)
        Me.lblFamily.TabIndex = 22
        Me.lblFamily.Text = Localizator.SG.Get(1494, "Revision:")
        Me.lblFamily.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbDetails
        '
        Me.gbDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbDetails.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.gbDetails.Appearance.Options.UseBackColor = True
        Me.gbDetails.Controls.Add(Me.tlpDetails)
        Me.gbDetails.Location = New System.Drawing.Point(3, 157)
        Me.gbDetails.LookAndFeel.SkinName = ""
        Me.gbDetails.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gbDetails.Name = ""
        Me.gbDetails.Size = New System.Drawing.Size(882, 108)
        Me.gbDetails.TabIndex = 3
        Me.gbDetails.Text = Localizator.SG.Get(1495, "")
        '
        'tlpDetails
        '
        Me.tlpDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpDetails.ColumnCount = 6
        Me.tlpDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpDetails.Controls.Add(Me.Label30, 0, 0)
        Me.tlpDetails.Controls.Add(Me.Tb31, 1, 0)
        Me.tlpDetails.Controls.Add(Me.Label31, 2, 0)
        Me.tlpDetails.Controls.Add(Me.Tb32, 3, 0)
        Me.tlpDetails.Controls.Add(Me.Label32, 4, 0)
        Me.tlpDetails.Controls.Add(Me.Tb33, 5, 0)
        Me.tlpDetails.Controls.Add(Me.Tb38, 3, 2)
        Me.tlpDetails.Controls.Add(Me.Tb35, 3, 1)
        Me.tlpDetails.Controls.Add(Me.Label33, 0, 1)
        Me.tlpDetails.Controls.Add(Me.Label36, 0, 2)
        Me.tlpDetails.Controls.Add(Me.Label34, 2, 1)
        Me.tlpDetails.Controls.Add(Me.Label37, 2, 2)
        Me.tlpDetails.Controls.Add(Me.Tb34, 1, 1)
        Me.tlpDetails.Controls.Add(Me.Tb37, 1, 2)
        Me.tlpDetails.Controls.Add(Me.Label38, 4, 2)
        Me.tlpDetails.Controls.Add(Me.Tb39, 5, 2)
        Me.tlpDetails.Controls.Add(Me.Label35, 4, 1)
        Me.tlpDetails.Controls.Add(Me.Tb36, 5, 1)
        Me.tlpDetails.Location = New System.Drawing.Point(3, 24)
        Me.tlpDetails.Name = ""
        Me.tlpDetails.RowCount = 3
        Me.tlpDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpDetails.Size = New System.Drawing.Size(874, 81)
        Me.tlpDetails.TabIndex = 2
        '
        'Label30
        '
        Me.Label30.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label30.Location = New System.Drawing.Point(3, 0)
        Me.Label30.Name = ""
        Me.Label30.Size = New System.Drawing.Size(139, 23)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = Localizator.SG.Get(1496, "")
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tb31
        '
        Me.Tb31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb31.Location = New System.Drawing.Point(148, 3)
        Me.Tb31.Name = ""
        Me.Tb31.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb31.Properties.Appearance.Options.UseBackColor = True
        Me.Tb31.Properties.ReadOnly = True
        Me.Tb31.Size = New System.Drawing.Size(139, 20)
        Me.Tb31.TabIndex = 2
        '
        'Label31
        '
        Me.Label31.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label31.Location = New System.Drawing.Point(293, 0)
        Me.Label31.Name = ""
        Me.Label31.Size = New System.Drawing.Size(139, 23)
        Me.Label31.TabIndex = 9
        Me.Label31.Text = Localizator.SG.Get(1485, Localizator.SG.Get(1485, "CPU speed:"))
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tb32
        '
        Me.Tb32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb32.Location = New System.Drawing.Point(438, 3)
        Me.Tb32.Name = ""
        Me.Tb32.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb32.Properties.Appearance.Options.UseBackColor = True
        Me.Tb32.Properties.ReadOnly = True
        Me.Tb32.Size = New System.Drawing.Size(139, 20)
        Me.Tb32.TabIndex = 10
        '
        'Label32
        '
        Me.Label32.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label32.Location = New System.Drawing.Point(583, 0)
        Me.Label32.Name = ""
        Me.Label32.Size = New System.Drawing.Size(139, 23)
        Me.Label32.TabIndex = 17
        Me.Label32.Text = Localizator.SG.Get(1497, "")
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tb33
        '
        Me.Tb33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb33.Location = New System.Drawing.Point(728, 3)
        Me.Tb33.Name = ""
        Me.Tb33.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb33.Properties.Appearance.Options.UseBackColor = True
        Me.Tb33.Properties.ReadOnly = True
        Me.Tb33.Size = New System.Drawing.Size(143, 20)
        Me.Tb33.TabIndex = 18
        '
        'Tb38
        '
        Me.Tb38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb38.Location = New System.Drawing.Point(438, 57)
        Me.Tb38.Name = ""
        Me.Tb38.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb38.Properties.Appearance.Options.UseBackColor = True
        Me.Tb38.Properties.ReadOnly = True
        Me.Tb38.Size = New System.Drawing.Size(139, 20)
        Me.Tb38.TabIndex = 12
        '
        'Tb35
        '
        Me.Tb35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb35.Location = New System.Drawing.Point(438, 30)
        Me.Tb35.Name = ""
        Me.Tb35.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb35.Properties.Appearance.Options.UseBackColor = True
        Me.Tb35.Properties.ReadOnly = True
        Me.Tb35.Size = New System.Drawing.Size(139, 20)
        Me.Tb35.TabIndex = 14
        '
        'Label33
        '
        Me.Label33.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label33.Location = New System.Drawing.Point(3, 27)
        Me.Label33.Name = ""
        Me.Label33.Size = New System.Drawing.Size(139, 23)
        Me.Label33.TabIndex = 3
        Me.Label33.Text = Localizator.SG.Get(1498, "")
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label36.Location = New System.Drawing.Point(3, 54)
        Me.Label36.Name = ""
        Me.Label36.Size = New System.Drawing.Size(139, 23)
        Me.Label36.TabIndex = 5
        Me.Label36.Text = Localizator.SG.Get(1499, "")
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label34.Location = New System.Drawing.Point(293, 27)
        Me.Label34.Name = ""
        Me.Label34.Size = New System.Drawing.Size(139, 23)
        Me.Label34.TabIndex = 13
        Me.Label34.Text = Localizator.SG.Get(1500, "")
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label37.Location = New System.Drawing.Point(293, 54)
        Me.Label37.Name = ""
        Me.Label37.Size = New System.Drawing.Size(139, 23)
        Me.Label37.TabIndex = 11
        Me.Label37.Text = Localizator.SG.Get(1501, "")
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tb34
        '
        Me.Tb34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb34.Location = New System.Drawing.Point(148, 30)
        Me.Tb34.Name = ""
        Me.Tb34.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb34.Properties.Appearance.Options.UseBackColor = True
        Me.Tb34.Properties.ReadOnly = True
        Me.Tb34.Size = New System.Drawing.Size(139, 20)
        Me.Tb34.TabIndex = 4
        '
        'Tb37
        '
        Me.Tb37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb37.Location = New System.Drawing.Point(148, 57)
        Me.Tb37.Name = ""
        Me.Tb37.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb37.Properties.Appearance.Options.UseBackColor = True
        Me.Tb37.Properties.ReadOnly = True
        Me.Tb37.Size = New System.Drawing.Size(139, 20)
        Me.Tb37.TabIndex = 6
        '
        'Label38
        '
        Me.Label38.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label38.Location = New System.Drawing.Point(583, 54)
        Me.Label38.Name = ""
        Me.Label38.Size = New System.Drawing.Size(139, 23)
        Me.Label38.TabIndex = 19
        Me.Label38.Text = Localizator.SG.Get(1491, Localizator.SG.Get(1491, "Brand Cach:"))
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tb39
        '
        Me.Tb39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb39.Location = New System.Drawing.Point(728, 57)
        Me.Tb39.Name = ""
        Me.Tb39.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb39.Properties.Appearance.Options.UseBackColor = True
        Me.Tb39.Properties.ReadOnly = True
        Me.Tb39.Size = New System.Drawing.Size(143, 20)
        Me.Tb39.TabIndex = 20
        '
        'Label35
        '
        Me.Label35.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label35.Location = New System.Drawing.Point(583, 27)
        Me.Label35.Name = ""
        Me.Label35.Size = New System.Drawing.Size(139, 23)
        Me.Label35.TabIndex = 7
        Me.Label35.Text = Localizator.SG.Get(1502, "")
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tb36
        '
        Me.Tb36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb36.Location = New System.Drawing.Point(728, 30)
        Me.Tb36.Name = ""
        Me.Tb36.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb36.Properties.Appearance.Options.UseBackColor = True
        Me.Tb36.Properties.ReadOnly = True
        Me.Tb36.Size = New System.Drawing.Size(143, 20)
        Me.Tb36.TabIndex = 8
        '
        'gbProc
        '
        Me.gbProc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbProc.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.gbProc.Appearance.Options.UseBackColor = True
        Me.gbProc.Controls.Add(Me.tlpSystem)
        Me.gbProc.Location = New System.Drawing.Point(3, 20)
        Me.gbProc.LookAndFeel.SkinName = ""
        Me.gbProc.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gbProc.Name = ""
        Me.gbProc.Size = New System.Drawing.Size(882, 135)
        Me.gbProc.TabIndex = 0
        Me.gbProc.Text = Localizator.SG.Get(1503, "Processor:")
        '
        'tlpSystem
        '
        Me.tlpSystem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpSystem.ColumnCount = 6
        Me.tlpSystem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpSystem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpSystem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpSystem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpSystem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpSystem.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.tlpSystem.Controls.Add(Me.Tb22, 5, 3)
        Me.tlpSystem.Controls.Add(Me.Label10, 0, 0)
        Me.tlpSystem.Controls.Add(Me.Tb23, 5, 2)
        Me.tlpSystem.Controls.Add(Me.Label12, 4, 3)
        Me.tlpSystem.Controls.Add(Me.Tb24, 5, 1)
        Me.tlpSystem.Controls.Add(Me.Tb25, 1, 0)
        Me.tlpSystem.Controls.Add(Me.Label18, 2, 0)
        Me.tlpSystem.Controls.Add(Me.Label20, 4, 2)
        Me.tlpSystem.Controls.Add(Me.Tb26, 3, 0)
        Me.tlpSystem.Controls.Add(Me.Tb27, 3, 3)
        Me.tlpSystem.Controls.Add(Me.Label21, 4, 1)
        Me.tlpSystem.Controls.Add(Me.lblL2C, 4, 0)
        Me.tlpSystem.Controls.Add(Me.Label24, 2, 3)
        Me.tlpSystem.Controls.Add(Me.Tb11, 5, 0)
        Me.tlpSystem.Controls.Add(Me.Tb28, 3, 2)
        Me.tlpSystem.Controls.Add(Me.Tb30, 3, 1)
        Me.tlpSystem.Controls.Add(Me.Label22, 0, 1)
        Me.tlpSystem.Controls.Add(Me.Label11, 0, 2)
        Me.tlpSystem.Controls.Add(Me.Label23, 0, 3)
        Me.tlpSystem.Controls.Add(Me.Label3, 2, 1)
        Me.tlpSystem.Controls.Add(Me.Label15, 2, 2)
        Me.tlpSystem.Controls.Add(Me.Tb21, 1, 1)
        Me.tlpSystem.Controls.Add(Me.Tb5, 1, 2)
        Me.tlpSystem.Controls.Add(Me.Tb29, 1, 3)
        Me.tlpSystem.Location = New System.Drawing.Point(3, 24)
        Me.tlpSystem.Name = ""
        Me.tlpSystem.RowCount = 4
        Me.tlpSystem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpSystem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpSystem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpSystem.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpSystem.Size = New System.Drawing.Size(874, 109)
        Me.tlpSystem.TabIndex = 2
        '
        'Tb22
        '
        Me.Tb22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb22.Location = New System.Drawing.Point(728, 84)
        Me.Tb22.Name = ""
        Me.Tb22.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb22.Properties.Appearance.Options.UseBackColor = True
        Me.Tb22.Properties.ReadOnly = True
        Me.Tb22.Size = New System.Drawing.Size(143, 20)
        Me.Tb22.TabIndex = 24
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.Location = New System.Drawing.Point(3, 0)
        Me.Label10.Name = ""
        Me.Label10.Size = New System.Drawing.Size(139, 23)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = Localizator.SG.Get(1504, "Physical processor(s):")
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tb23
        '
        Me.Tb23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb23.Location = New System.Drawing.Point(728, 57)
        Me.Tb23.Name = ""
        Me.Tb23.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb23.Properties.Appearance.Options.UseBackColor = True
        Me.Tb23.Properties.ReadOnly = True
        Me.Tb23.Size = New System.Drawing.Size(143, 20)
        Me.Tb23.TabIndex = 22
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.Location = New System.Drawing.Point(583, 81)
        Me.Label12.Name = ""
        Me.Label12.Size = New System.Drawing.Size(139, 23)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = Localizator.SG.Get(1505, "Physical:")
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tb24
        '
        Me.Tb24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb24.Location = New System.Drawing.Point(728, 30)
        Me.Tb24.Name = ""
        Me.Tb24.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb24.Properties.Appearance.Options.UseBackColor = True
        Me.Tb24.Properties.ReadOnly = True
        Me.Tb24.Size = New System.Drawing.Size(143, 20)
        Me.Tb24.TabIndex = 16
        '
        'Tb25
        '
        Me.Tb25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb25.Location = New System.Drawing.Point(148, 3)
        Me.Tb25.Name = ""
        Me.Tb25.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb25.Properties.Appearance.Options.UseBackColor = True
        Me.Tb25.Properties.ReadOnly = True
        Me.Tb25.Size = New System.Drawing.Size(139, 20)
        Me.Tb25.TabIndex = 0
        '
        'Label18
        '
        Me.Label18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.Location = New System.Drawing.Point(293, 0)
        Me.Label18.Name = ""
        Me.Label18.Size = New System.Drawing.Size(139, 23)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = Localizator.SG.Get(1506, "Virtual processor(s):")
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.Location = New System.Drawing.Point(583, 54)
        Me.Label20.Name = ""
        Me.Label20.Size = New System.Drawing.Size(139, 23)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = Localizator.SG.Get(1507, "Physical:")
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tb26
        '
        Me.Tb26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb26.Location = New System.Drawing.Point(438, 3)
        Me.Tb26.Name = ""
        Me.Tb26.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb26.Properties.Appearance.Options.UseBackColor = True
        Me.Tb26.Properties.ReadOnly = True
        Me.Tb26.Size = New System.Drawing.Size(139, 20)
        Me.Tb26.TabIndex = 10
        '
        'Tb27
        '
        Me.Tb27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb27.Location = New System.Drawing.Point(438, 84)
        Me.Tb27.Name = ""
        Me.Tb27.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb27.Properties.Appearance.Options.UseBackColor = True
        Me.Tb27.Properties.ReadOnly = True
        Me.Tb27.Size = New System.Drawing.Size(139, 20)
        Me.Tb27.TabIndex = 20
        '
        'Label21
        '
        Me.Label21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.Location = New System.Drawing.Point(583, 27)
        Me.Label21.Name = ""
        Me.Label21.Size = New System.Drawing.Size(139, 23)
        Me.Label21.TabIndex = 15
        Me.Label21.Text = Localizator.SG.Get(1508, "Label21")
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblL2C
        '
        Me.lblL2C.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblL2C.Location = New System.Drawing.Point(583, 0)
        Me.lblL2C.Name = ""
        Me.lblL2C.Size = New System.Drawing.Size(139, 23)
        Me.lblL2C.TabIndex = 17
        Me.lblL2C.Text = Localizator.SG.Get(1509, "Applictn. id.:")
        Me.lblL2C.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.Location = New System.Drawing.Point(293, 81)
        Me.Label24.Name = ""
        Me.Label24.Size = New System.Drawing.Size(139, 23)
        Me.Label24.TabIndex = 19
        Me.Label24.Text = Localizator.SG.Get(1510, "")
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tb11
        '
        Me.Tb11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb11.Location = New System.Drawing.Point(728, 3)
        Me.Tb11.Name = ""
        Me.Tb11.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb11.Properties.Appearance.Options.UseBackColor = True
        Me.Tb11.Properties.ReadOnly = True
        Me.Tb11.Size = New System.Drawing.Size(143, 20)
        Me.Tb11.TabIndex = 18
        '
        'Tb28
        '
        Me.Tb28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb28.Location = New System.Drawing.Point(438, 57)
        Me.Tb28.Name = ""
        Me.Tb28.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb28.Properties.Appearance.Options.UseBackColor = True
        Me.Tb28.Properties.ReadOnly = True
        Me.Tb28.Size = New System.Drawing.Size(139, 20)
        Me.Tb28.TabIndex = 12
        '
        'Tb30
        '
        Me.Tb30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb30.Location = New System.Drawing.Point(438, 30)
        Me.Tb30.Name = ""
        Me.Tb30.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb30.Properties.Appearance.Options.UseBackColor = True
        Me.Tb30.Properties.ReadOnly = True
        Me.Tb30.Size = New System.Drawing.Size(139, 20)
        Me.Tb30.TabIndex = 14
        '
        'Label22
        '
        Me.Label22.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.Location = New System.Drawing.Point(3, 27)
        Me.Label22.Name = ""
        Me.Label22.Size = New System.Drawing.Size(139, 23)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = Localizator.SG.Get(1511, "Virtual:")
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.Location = New System.Drawing.Point(3, 54)
        Me.Label11.Name = ""
        Me.Label11.Size = New System.Drawing.Size(139, 23)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = Localizator.SG.Get(1512, "Cache:")
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.Location = New System.Drawing.Point(3, 81)
        Me.Label23.Name = ""
        Me.Label23.Size = New System.Drawing.Size(139, 23)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = Localizator.SG.Get(1513, "Item:")
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(293, 27)
        Me.Label3.Name = ""
        Me.Label3.Size = New System.Drawing.Size(139, 23)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = Localizator.SG.Get(1514, "Virtual:")
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.Location = New System.Drawing.Point(293, 54)
        Me.Label15.Name = ""
        Me.Label15.Size = New System.Drawing.Size(139, 23)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = Localizator.SG.Get(1515, "Cache:")
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tb21
        '
        Me.Tb21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb21.Location = New System.Drawing.Point(148, 30)
        Me.Tb21.Name = ""
        Me.Tb21.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb21.Properties.Appearance.Options.UseBackColor = True
        Me.Tb21.Properties.ReadOnly = True
        Me.Tb21.Size = New System.Drawing.Size(139, 20)
        Me.Tb21.TabIndex = 4
        '
        'Tb5
        '
        Me.Tb5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb5.Location = New System.Drawing.Point(148, 57)
        Me.Tb5.Name = ""
        Me.Tb5.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb5.Properties.Appearance.Options.UseBackColor = True
        Me.Tb5.Properties.ReadOnly = True
        Me.Tb5.Size = New System.Drawing.Size(139, 20)
        Me.Tb5.TabIndex = 6
        '
        'Tb29
        '
        Me.Tb29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tb29.Location = New System.Drawing.Point(148, 84)
        Me.Tb29.Name = ""
        Me.Tb29.Properties.Appearance.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Tb29.Properties.Appearance.Options.UseBackColor = True
        Me.Tb29.Properties.ReadOnly = True
        Me.Tb29.Size = New System.Drawing.Size(139, 20)
        Me.Tb29.TabIndex = 8
        '
        'DockManager1
        '
        Me.DockManager1.Controller = Me.BarAndDockingController1
        Me.DockManager1.Form = Me
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"", "", "", ""})
        '
        'BarAndDockingController1
        '
        Me.BarAndDockingController1.LookAndFeel.SkinName = ""
        Me.BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.BarAndDockingController1.PropertiesBar.AllowLinkLighting = False
        '
        'SystemInfoPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pMain)
        Me.Name = ""
        Me.Size = New System.Drawing.Size(888, 408)
        Me.Controls.SetChildIndex(Me.pMain, 0)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        Me.pMain.ResumeLayout(False)
        CType(Me.gbBuiltInMem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbBuiltInMem.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.Tb17.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbL3Cache1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbSpeed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbStpp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbAplicID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb16.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbBC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbL3Cache.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDetails.ResumeLayout(False)
        Me.tlpDetails.ResumeLayout(False)
        CType(Me.Tb31.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb32.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb33.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb38.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb35.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb34.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb37.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb39.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb36.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbProc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbProc.ResumeLayout(False)
        Me.tlpSystem.ResumeLayout(False)
        CType(Me.Tb22.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb23.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb24.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb25.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb26.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb27.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb28.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb30.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb21.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tb29.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
