Partial Class EntryDetailPanel
    Inherits BaseForm2

    Private components As System.ComponentModel.IContainer

    Private compName As DevExpress.XtraEditors.TextEdit
    Private lblCompName As DevExpress.XtraEditors.LabelControl
    Private lblModel As DevExpress.XtraEditors.LabelControl
    Private lblBiosVer As DevExpress.XtraEditors.LabelControl
    Private lblOsVersion As DevExpress.XtraEditors.LabelControl
    Private lblNumOfCpu As DevExpress.XtraEditors.LabelControl
    Private lblProcArch As DevExpress.XtraEditors.LabelControl
    Private lblNumOfProc As DevExpress.XtraEditors.LabelControl
    Private lblTotalMemory As DevExpress.XtraEditors.LabelControl
    Private lblNumOfMem As DevExpress.XtraEditors.LabelControl
    Private lblInfoFromMb As DevExpress.XtraEditors.LabelControl
    Private lblVideoAdapter As DevExpress.XtraEditors.LabelControl
    Private lblHddsInfo As DevExpress.XtraEditors.LabelControl
    Private lblCdDrivesInfo As DevExpress.XtraEditors.LabelControl
    Private model As DevExpress.XtraEditors.TextEdit
    Private Cpu As DevExpress.XtraEditors.TextEdit
    Private OsVersion As DevExpress.XtraEditors.TextEdit
    Private BiosVer As DevExpress.XtraEditors.TextEdit
    Private os As DevExpress.XtraEditors.TextEdit
    Private VideoAdapter As DevExpress.XtraEditors.TextEdit
    Private InfoFromMb As DevExpress.XtraEditors.TextEdit
    Private txtTotalMemory As DevExpress.XtraEditors.TextEdit
    Private txtVideoAdapterInfo As DevExpress.XtraEditors.TextEdit
    Private txtMemorySlots As DevExpress.XtraEditors.TextEdit
    Private txtHddsInfo As DevExpress.XtraEditors.TextEdit
    Private txtCdDrives As DevExpress.XtraEditors.TextEdit
    Private ezGroupControl1 As DevExpress.XtraEditors.GroupControl
    Private ezGroupControl2 As DevExpress.XtraEditors.GroupControl
    Private lblHdd3Partitions4 As DevExpress.XtraEditors.LabelControl
    Private lblHdd3Partitions3 As DevExpress.XtraEditors.LabelControl
    Private txtHdd2Partitions2 As DevExpress.XtraEditors.TextEdit
    Private textEdit5 As DevExpress.XtraEditors.TextEdit
    Private GraphicsCount As DevExpress.XtraEditors.TextEdit
    Private lblHdd1Partitions3 As DevExpress.XtraEditors.TextEdit
    Private Hdd1Partitions4 As DevExpress.XtraEditors.TextEdit
    Private Hdd2Partitions4 As DevExpress.XtraEditors.TextEdit
    Private Hdd3Partitions4 As DevExpress.XtraEditors.TextEdit
    Private lblHdd1Partitions4 As DevExpress.XtraEditors.TextEdit
    Private lblHdd1Partitions2 As DevExpress.XtraEditors.TextEdit
    Private txtHdd3Partitions2 As DevExpress.XtraEditors.TextEdit
    Private lblExtraInfo As DevExpress.XtraEditors.LabelControl
    Private lblGraphicsCount As DevExpress.XtraEditors.LabelControl
    Private textEdit26 As DevExpress.XtraEditors.LabelControl
    Private lblHdd3Model As DevExpress.XtraEditors.LabelControl
    Private lblSensor2 As DevExpress.XtraEditors.LabelControl
    Private lblSensor1 As DevExpress.XtraEditors.LabelControl
    Private groupControl3 As DevExpress.XtraEditors.GroupControl
    Private textEdit1_16 As DevExpress.XtraEditors.TextEdit
    Private textEdit1_17 As DevExpress.XtraEditors.TextEdit
    Private textEdit1_18 As DevExpress.XtraEditors.LabelControl
    Private txtSlot1Size As DevExpress.XtraEditors.TextEdit
    Private textEdit1_3 As DevExpress.XtraEditors.TextEdit
    Private textEdit1_2 As DevExpress.XtraEditors.TextEdit
    Private textEdit1_5 As DevExpress.XtraEditors.LabelControl
    Private textEdit1_4 As DevExpress.XtraEditors.TextEdit
    Private label12 As DevExpress.XtraEditors.TextEdit
    Private textEdit1_7 As DevExpress.XtraEditors.TextEdit
    Private textEdit1_9 As DevExpress.XtraEditors.LabelControl
    Private textEdit1_10 As DevExpress.XtraEditors.TextEdit
    Private textEdit1_11 As DevExpress.XtraEditors.TextEdit
    Private textEdit1_12 As DevExpress.XtraEditors.TextEdit
    Private textEdit1_14 As DevExpress.XtraEditors.LabelControl
    Private textEdit1_15 As DevExpress.XtraEditors.TextEdit
    Private textEdit1 As DevExpress.XtraEditors.TextEdit
    Private textEdit6 As DevExpress.XtraEditors.TextEdit
    Private HeaderLabel2 As DevExpress.XtraEditors.LabelControl
    Private HeaderLabel1 As DevExpress.XtraEditors.LabelControl
    Private textEdit28 As DevExpress.XtraEditors.LabelControl
    Private textEdit27 As DevExpress.XtraEditors.LabelControl
    Private txtHdd3Partitions4 As DevExpress.XtraEditors.TextEdit
    Private txtHdd2Partitions4 As DevExpress.XtraEditors.TextEdit
    Private txtHdd1Partitions4 As DevExpress.XtraEditors.TextEdit
    Private lblHdd3Partitions2 As DevExpress.XtraEditors.TextEdit
    Private ezTextEdit2 As DevExpress.XtraEditors.TextEdit
    Private label11 As DevExpress.XtraEditors.TextEdit
    Private labelControl22 As DevExpress.XtraEditors.TextEdit
    Private textEdit3 As DevExpress.XtraEditors.TextEdit
    Private textEdit1_1 As DevExpress.XtraEditors.LabelControl
    Private textEdit4 As DevExpress.XtraEditors.LabelControl
    Private textEdit2 As DevExpress.XtraEditors.LabelControl
    Private netAdapterPictureBox As System.Windows.Forms.PictureBox
    Private temperatureChart As TemperatureChart

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.compName = New DevExpress.XtraEditors.TextEdit()
        Me.lblCompName = New DevExpress.XtraEditors.LabelControl()
        Me.lblModel = New DevExpress.XtraEditors.LabelControl()
        Me.lblBiosVer = New DevExpress.XtraEditors.LabelControl()
        Me.lblOsVersion = New DevExpress.XtraEditors.LabelControl()
        Me.lblNumOfCpu = New DevExpress.XtraEditors.LabelControl()
        Me.lblProcArch = New DevExpress.XtraEditors.LabelControl()
        Me.lblNumOfProc = New DevExpress.XtraEditors.LabelControl()
        Me.lblTotalMemory = New DevExpress.XtraEditors.LabelControl()
        Me.lblNumOfMem = New DevExpress.XtraEditors.LabelControl()
        Me.lblInfoFromMb = New DevExpress.XtraEditors.LabelControl()
        Me.lblVideoAdapter = New DevExpress.XtraEditors.LabelControl()
        Me.lblHddsInfo = New DevExpress.XtraEditors.LabelControl()
        Me.lblCdDrivesInfo = New DevExpress.XtraEditors.LabelControl()
        Me.model = New DevExpress.XtraEditors.TextEdit()
        Me.Cpu = New DevExpress.XtraEditors.TextEdit()
        Me.OsVersion = New DevExpress.XtraEditors.TextEdit()
        Me.BiosVer = New DevExpress.XtraEditors.TextEdit()
        Me.os = New DevExpress.XtraEditors.TextEdit()
        Me.VideoAdapter = New DevExpress.XtraEditors.TextEdit()
        Me.InfoFromMb = New DevExpress.XtraEditors.TextEdit()
        Me.txtTotalMemory = New DevExpress.XtraEditors.TextEdit()
        Me.txtVideoAdapterInfo = New DevExpress.XtraEditors.TextEdit()
        Me.txtMemorySlots = New DevExpress.XtraEditors.TextEdit()
        Me.txtHddsInfo = New DevExpress.XtraEditors.TextEdit()
        Me.txtCdDrives = New DevExpress.XtraEditors.TextEdit()
        Me.ezGroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.netAdapterPictureBox = New System.Windows.Forms.PictureBox()
        Me.textEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.textEdit6 = New DevExpress.XtraEditors.TextEdit()
        Me.HeaderLabel2 = New DevExpress.XtraEditors.LabelControl()
        Me.HeaderLabel1 = New DevExpress.XtraEditors.LabelControl()
        Me.textEdit5 = New DevExpress.XtraEditors.TextEdit()
        Me.GraphicsCount = New DevExpress.XtraEditors.TextEdit()
        Me.lblExtraInfo = New DevExpress.XtraEditors.LabelControl()
        Me.lblGraphicsCount = New DevExpress.XtraEditors.LabelControl()
        Me.ezGroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.textEdit28 = New DevExpress.XtraEditors.LabelControl()
        Me.textEdit27 = New DevExpress.XtraEditors.LabelControl()
        Me.textEdit26 = New DevExpress.XtraEditors.LabelControl()
        Me.lblHdd3Model = New DevExpress.XtraEditors.LabelControl()
        Me.lblSensor2 = New DevExpress.XtraEditors.LabelControl()
        Me.lblSensor1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtHdd3Partitions4 = New DevExpress.XtraEditors.TextEdit()
        Me.txtHdd2Partitions4 = New DevExpress.XtraEditors.TextEdit()
        Me.txtHdd1Partitions4 = New DevExpress.XtraEditors.TextEdit()
        Me.lblHdd3Partitions2 = New DevExpress.XtraEditors.TextEdit()
        Me.lblHdd1Partitions3 = New DevExpress.XtraEditors.TextEdit()
        Me.Hdd1Partitions4 = New DevExpress.XtraEditors.TextEdit()
        Me.Hdd2Partitions4 = New DevExpress.XtraEditors.TextEdit()
        Me.Hdd3Partitions4 = New DevExpress.XtraEditors.TextEdit()
        Me.lblHdd1Partitions4 = New DevExpress.XtraEditors.TextEdit()
        Me.lblHdd1Partitions2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtHdd3Partitions2 = New DevExpress.XtraEditors.TextEdit()
        Me.lblHdd3Partitions4 = New DevExpress.XtraEditors.LabelControl()
        Me.lblHdd3Partitions3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtHdd2Partitions2 = New DevExpress.XtraEditors.TextEdit()
        Me.groupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.textEdit2 = New DevExpress.XtraEditors.LabelControl()
        Me.ezTextEdit2 = New DevExpress.XtraEditors.TextEdit()
        Me.label11 = New DevExpress.XtraEditors.TextEdit()
        Me.labelControl22 = New DevExpress.XtraEditors.TextEdit()
        Me.textEdit3 = New DevExpress.XtraEditors.TextEdit()
        Me.textEdit1_1 = New DevExpress.XtraEditors.LabelControl()
        Me.textEdit4 = New DevExpress.XtraEditors.LabelControl()
        Me.textEdit1_3 = New DevExpress.XtraEditors.TextEdit()
        Me.textEdit1_2 = New DevExpress.XtraEditors.TextEdit()
        Me.textEdit1_5 = New DevExpress.XtraEditors.LabelControl()
        Me.textEdit1_4 = New DevExpress.XtraEditors.TextEdit()
        Me.label12 = New DevExpress.XtraEditors.TextEdit()
        Me.textEdit1_7 = New DevExpress.XtraEditors.TextEdit()
        Me.textEdit1_9 = New DevExpress.XtraEditors.LabelControl()
        Me.textEdit1_10 = New DevExpress.XtraEditors.TextEdit()
        Me.textEdit1_11 = New DevExpress.XtraEditors.TextEdit()
        Me.textEdit1_12 = New DevExpress.XtraEditors.TextEdit()
        Me.textEdit1_14 = New DevExpress.XtraEditors.LabelControl()
        Me.textEdit1_15 = New DevExpress.XtraEditors.TextEdit()
        Me.textEdit1_16 = New DevExpress.XtraEditors.TextEdit()
        Me.textEdit1_17 = New DevExpress.XtraEditors.TextEdit()
        Me.textEdit1_18 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSlot1Size = New DevExpress.XtraEditors.TextEdit()
        Me.temperatureChart = New TemperatureChart()
        CType(Me.compName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.model.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cpu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OsVersion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BiosVer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.os.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VideoAdapter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfoFromMb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalMemory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVideoAdapterInfo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemorySlots.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHddsInfo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCdDrives.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ezGroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ezGroupControl1.SuspendLayout()
        CType(Me.netAdapterPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.textEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.textEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.textEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphicsCount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ezGroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ezGroupControl2.SuspendLayout()
        CType(Me.txtHdd3Partitions4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHdd2Partitions4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHdd1Partitions4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHdd3Partitions2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHdd1Partitions3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Hdd1Partitions4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Hdd2Partitions4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Hdd3Partitions4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHdd1Partitions4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHdd1Partitions2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHdd3Partitions2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHdd2Partitions2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.groupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupControl3.SuspendLayout()
        CType(Me.ezTextEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.label11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labelControl22.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.textEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.textEdit1_3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.textEdit1_2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.textEdit1_4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.label12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.textEdit1_7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.textEdit1_10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.textEdit1_11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.textEdit1_12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.textEdit1_15.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.textEdit1_16.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.textEdit1_17.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSlot1Size.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_titleLabel
        '
        Me._titleLabel.Location = New System.Drawing.Point(0, 0)
        Me._titleLabel.Size = New System.Drawing.Size(914, 18)
        Me._titleLabel.Text = "Test"
        '
        'compName
        '
        Me.compName.Location = New System.Drawing.Point(80, 29)
        Me.compName.Name = "compName"
        Me.compName.Properties.Appearance.Options.UseTextOptions = True
        Me.compName.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.compName.Properties.ReadOnly = True
        Me.compName.Size = New System.Drawing.Size(304, 20)
        Me.compName.TabIndex = 6
        '
        'lblCompName
        '
        Me.lblCompName.Appearance.Options.UseTextOptions = True
        Me.lblCompName.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblCompName.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblCompName.Location = New System.Drawing.Point(3, 32)
        Me.lblCompName.Name = "lblCompName"
        Me.lblCompName.Size = New System.Drawing.Size(74, 13)
        Me.lblCompName.TabIndex = 7
        Me.lblCompName.Text = "labelControl1"
        '
        'lblModel
        '
        Me.lblModel.Appearance.Options.UseTextOptions = True
        Me.lblModel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblModel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblModel.Location = New System.Drawing.Point(3, 58)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Size = New System.Drawing.Size(74, 13)
        Me.lblModel.TabIndex = 8
        Me.lblModel.Text = "labelControl2"
        '
        'lblBiosVer
        '
        Me.lblBiosVer.Appearance.Options.UseTextOptions = True
        Me.lblBiosVer.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblBiosVer.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblBiosVer.Location = New System.Drawing.Point(3, 84)
        Me.lblBiosVer.Name = "lblBiosVer"
        Me.lblBiosVer.Size = New System.Drawing.Size(74, 13)
        Me.lblBiosVer.TabIndex = 9
        Me.lblBiosVer.Text = "labelControl3"
        '
        'lblOsVersion
        '
        Me.lblOsVersion.Appearance.Options.UseTextOptions = True
        Me.lblOsVersion.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblOsVersion.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblOsVersion.Location = New System.Drawing.Point(3, 110)
        Me.lblOsVersion.Name = "lblOsVersion"
        Me.lblOsVersion.Size = New System.Drawing.Size(74, 13)
        Me.lblOsVersion.TabIndex = 10
        Me.lblOsVersion.Text = "labelControl4"
        '
        'lblNumOfCpu
        '
        Me.lblNumOfCpu.Appearance.Options.UseTextOptions = True
        Me.lblNumOfCpu.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblNumOfCpu.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblNumOfCpu.Location = New System.Drawing.Point(240, 110)
        Me.lblNumOfCpu.Name = "lblNumOfCpu"
        Me.lblNumOfCpu.Size = New System.Drawing.Size(86, 13)
        Me.lblNumOfCpu.TabIndex = 11
        Me.lblNumOfCpu.Text = "labelControl5"
        '
        'lblProcArch
        '
        Me.lblProcArch.Appearance.Options.UseTextOptions = True
        Me.lblProcArch.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblProcArch.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblProcArch.Location = New System.Drawing.Point(3, 136)
        Me.lblProcArch.Name = "lblProcArch"
        Me.lblProcArch.Size = New System.Drawing.Size(74, 17)
        Me.lblProcArch.TabIndex = 12
        Me.lblProcArch.Text = "labelControl6"
        '
        'lblNumOfProc
        '
        Me.lblNumOfProc.Appearance.Options.UseTextOptions = True
        Me.lblNumOfProc.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblNumOfProc.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblNumOfProc.Location = New System.Drawing.Point(3, 162)
        Me.lblNumOfProc.Name = "lblNumOfProc"
        Me.lblNumOfProc.Size = New System.Drawing.Size(74, 13)
        Me.lblNumOfProc.TabIndex = 13
        Me.lblNumOfProc.Text = "labelControl7"
        '
        'lblTotalMemory
        '
        Me.lblTotalMemory.Appearance.Options.UseTextOptions = True
        Me.lblTotalMemory.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblTotalMemory.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTotalMemory.Location = New System.Drawing.Point(3, 188)
        Me.lblTotalMemory.Name = "lblTotalMemory"
        Me.lblTotalMemory.Size = New System.Drawing.Size(74, 13)
        Me.lblTotalMemory.TabIndex = 14
        Me.lblTotalMemory.Text = "labelControl8"
        '
        'lblNumOfMem
        '
        Me.lblNumOfMem.Appearance.Options.UseTextOptions = True
        Me.lblNumOfMem.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblNumOfMem.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblNumOfMem.Location = New System.Drawing.Point(3, 214)
        Me.lblNumOfMem.Name = "lblNumOfMem"
        Me.lblNumOfMem.Size = New System.Drawing.Size(74, 13)
        Me.lblNumOfMem.TabIndex = 15
        Me.lblNumOfMem.Text = "labelControl9"
        '
        'lblInfoFromMb
        '
        Me.lblInfoFromMb.Appearance.Options.UseTextOptions = True
        Me.lblInfoFromMb.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblInfoFromMb.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblInfoFromMb.Location = New System.Drawing.Point(240, 162)
        Me.lblInfoFromMb.Name = "lblInfoFromMb"
        Me.lblInfoFromMb.Size = New System.Drawing.Size(86, 13)
        Me.lblInfoFromMb.TabIndex = 16
        Me.lblInfoFromMb.Text = "labelControl10"
        '
        'lblVideoAdapter
        '
        Me.lblVideoAdapter.Appearance.Options.UseTextOptions = True
        Me.lblVideoAdapter.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblVideoAdapter.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblVideoAdapter.Location = New System.Drawing.Point(240, 188)
        Me.lblVideoAdapter.Name = "lblVideoAdapter"
        Me.lblVideoAdapter.Size = New System.Drawing.Size(86, 13)
        Me.lblVideoAdapter.TabIndex = 17
        Me.lblVideoAdapter.Text = "labelControl11"
        '
        'lblHddsInfo
        '
        Me.lblHddsInfo.Appearance.Options.UseTextOptions = True
        Me.lblHddsInfo.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblHddsInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblHddsInfo.Location = New System.Drawing.Point(240, 214)
        Me.lblHddsInfo.Name = "lblHddsInfo"
        Me.lblHddsInfo.Size = New System.Drawing.Size(86, 13)
        Me.lblHddsInfo.TabIndex = 18
        Me.lblHddsInfo.Text = "labelControl12"
        '
        'lblCdDrivesInfo
        '
        Me.lblCdDrivesInfo.Appearance.Options.UseTextOptions = True
        Me.lblCdDrivesInfo.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblCdDrivesInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblCdDrivesInfo.Location = New System.Drawing.Point(3, 240)
        Me.lblCdDrivesInfo.Name = "lblCdDrivesInfo"
        Me.lblCdDrivesInfo.Size = New System.Drawing.Size(74, 13)
        Me.lblCdDrivesInfo.TabIndex = 19
        Me.lblCdDrivesInfo.Text = "labelControl13"
        '
        'model
        '
        Me.model.Location = New System.Drawing.Point(80, 55)
        Me.model.Name = "model"
        Me.model.Properties.Appearance.Options.UseTextOptions = True
        Me.model.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.model.Properties.ReadOnly = True
        Me.model.Size = New System.Drawing.Size(160, 20)
        Me.model.TabIndex = 20
        '
        'Cpu
        '
        Me.Cpu.Location = New System.Drawing.Point(80, 81)
        Me.Cpu.Name = "Cpu"
        Me.Cpu.Properties.Appearance.Options.UseTextOptions = True
        Me.Cpu.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Cpu.Properties.ReadOnly = True
        Me.Cpu.Size = New System.Drawing.Size(304, 20)
        Me.Cpu.TabIndex = 21
        '
        'OsVersion
        '
        Me.OsVersion.Location = New System.Drawing.Point(80, 107)
        Me.OsVersion.Name = "OsVersion"
        Me.OsVersion.Properties.Appearance.Options.UseTextOptions = True
        Me.OsVersion.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.OsVersion.Properties.ReadOnly = True
        Me.OsVersion.Size = New System.Drawing.Size(160, 20)
        Me.OsVersion.TabIndex = 22
        '
        'BiosVer
        '
        Me.BiosVer.Location = New System.Drawing.Point(328, 107)
        Me.BiosVer.Name = "BiosVer"
        Me.BiosVer.Properties.Appearance.Options.UseTextOptions = True
        Me.BiosVer.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BiosVer.Properties.ReadOnly = True
        Me.BiosVer.Size = New System.Drawing.Size(160, 20)
        Me.BiosVer.TabIndex = 23
        '
        'os
        '
        Me.os.Location = New System.Drawing.Point(80, 133)
        Me.os.Name = "os"
        Me.os.Properties.Appearance.Options.UseTextOptions = True
        Me.os.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.os.Properties.ReadOnly = True
        Me.os.Size = New System.Drawing.Size(408, 20)
        Me.os.TabIndex = 24
        '
        'VideoAdapter
        '
        Me.VideoAdapter.Location = New System.Drawing.Point(80, 159)
        Me.VideoAdapter.Name = "VideoAdapter"
        Me.VideoAdapter.Properties.Appearance.Options.UseTextOptions = True
        Me.VideoAdapter.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.VideoAdapter.Properties.ReadOnly = True
        Me.VideoAdapter.Size = New System.Drawing.Size(160, 20)
        Me.VideoAdapter.TabIndex = 25
        '
        'InfoFromMb
        '
        Me.InfoFromMb.Location = New System.Drawing.Point(327, 159)
        Me.InfoFromMb.Name = "InfoFromMb"
        Me.InfoFromMb.Properties.Appearance.Options.UseTextOptions = True
        Me.InfoFromMb.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.InfoFromMb.Properties.ReadOnly = True
        Me.InfoFromMb.Size = New System.Drawing.Size(160, 20)
        Me.InfoFromMb.TabIndex = 26
        '
        'txtTotalMemory
        '
        Me.txtTotalMemory.Location = New System.Drawing.Point(80, 185)
        Me.txtTotalMemory.Name = "txtTotalMemory"
        Me.txtTotalMemory.Properties.Appearance.Options.UseTextOptions = True
        Me.txtTotalMemory.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtTotalMemory.Properties.ReadOnly = True
        Me.txtTotalMemory.Size = New System.Drawing.Size(160, 20)
        Me.txtTotalMemory.TabIndex = 27
        '
        'txtVideoAdapterInfo
        '
        Me.txtVideoAdapterInfo.Location = New System.Drawing.Point(327, 185)
        Me.txtVideoAdapterInfo.Name = "txtVideoAdapterInfo"
        Me.txtVideoAdapterInfo.Properties.Appearance.Options.UseTextOptions = True
        Me.txtVideoAdapterInfo.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtVideoAdapterInfo.Properties.ReadOnly = True
        Me.txtVideoAdapterInfo.Size = New System.Drawing.Size(161, 20)
        Me.txtVideoAdapterInfo.TabIndex = 28
        '
        'txtMemorySlots
        '
        Me.txtMemorySlots.Location = New System.Drawing.Point(80, 211)
        Me.txtMemorySlots.Name = "txtMemorySlots"
        Me.txtMemorySlots.Properties.Appearance.Options.UseTextOptions = True
        Me.txtMemorySlots.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtMemorySlots.Properties.ReadOnly = True
        Me.txtMemorySlots.Size = New System.Drawing.Size(160, 20)
        Me.txtMemorySlots.TabIndex = 29
        '
        'txtHddsInfo
        '
        Me.txtHddsInfo.Location = New System.Drawing.Point(327, 211)
        Me.txtHddsInfo.Name = "txtHddsInfo"
        Me.txtHddsInfo.Properties.Appearance.Options.UseTextOptions = True
        Me.txtHddsInfo.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtHddsInfo.Properties.ReadOnly = True
        Me.txtHddsInfo.Size = New System.Drawing.Size(160, 20)
        Me.txtHddsInfo.TabIndex = 30
        '
        'txtCdDrives
        '
        Me.txtCdDrives.Location = New System.Drawing.Point(80, 237)
        Me.txtCdDrives.Name = "txtCdDrives"
        Me.txtCdDrives.Properties.Appearance.Options.UseTextOptions = True
        Me.txtCdDrives.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtCdDrives.Properties.ReadOnly = True
        Me.txtCdDrives.Size = New System.Drawing.Size(408, 20)
        Me.txtCdDrives.TabIndex = 31
        '
        'ezGroupControl1
        '
        Me.ezGroupControl1.Controls.Add(Me.netAdapterPictureBox)
        Me.ezGroupControl1.Controls.Add(Me.textEdit1)
        Me.ezGroupControl1.Controls.Add(Me.textEdit6)
        Me.ezGroupControl1.Controls.Add(Me.HeaderLabel2)
        Me.ezGroupControl1.Controls.Add(Me.HeaderLabel1)
        Me.ezGroupControl1.Controls.Add(Me.compName)
        Me.ezGroupControl1.Controls.Add(Me.txtCdDrives)
        Me.ezGroupControl1.Controls.Add(Me.lblCompName)
        Me.ezGroupControl1.Controls.Add(Me.txtHddsInfo)
        Me.ezGroupControl1.Controls.Add(Me.lblModel)
        Me.ezGroupControl1.Controls.Add(Me.txtMemorySlots)
        Me.ezGroupControl1.Controls.Add(Me.lblBiosVer)
        Me.ezGroupControl1.Controls.Add(Me.txtVideoAdapterInfo)
        Me.ezGroupControl1.Controls.Add(Me.lblOsVersion)
        Me.ezGroupControl1.Controls.Add(Me.txtTotalMemory)
        Me.ezGroupControl1.Controls.Add(Me.lblNumOfCpu)
        Me.ezGroupControl1.Controls.Add(Me.InfoFromMb)
        Me.ezGroupControl1.Controls.Add(Me.textEdit5)
        Me.ezGroupControl1.Controls.Add(Me.lblProcArch)
        Me.ezGroupControl1.Controls.Add(Me.VideoAdapter)
        Me.ezGroupControl1.Controls.Add(Me.lblNumOfProc)
        Me.ezGroupControl1.Controls.Add(Me.os)
        Me.ezGroupControl1.Controls.Add(Me.GraphicsCount)
        Me.ezGroupControl1.Controls.Add(Me.lblTotalMemory)
        Me.ezGroupControl1.Controls.Add(Me.BiosVer)
        Me.ezGroupControl1.Controls.Add(Me.lblNumOfMem)
        Me.ezGroupControl1.Controls.Add(Me.OsVersion)
        Me.ezGroupControl1.Controls.Add(Me.lblInfoFromMb)
        Me.ezGroupControl1.Controls.Add(Me.Cpu)
        Me.ezGroupControl1.Controls.Add(Me.lblVideoAdapter)
        Me.ezGroupControl1.Controls.Add(Me.lblExtraInfo)
        Me.ezGroupControl1.Controls.Add(Me.model)
        Me.ezGroupControl1.Controls.Add(Me.lblGraphicsCount)
        Me.ezGroupControl1.Controls.Add(Me.lblHddsInfo)
        Me.ezGroupControl1.Controls.Add(Me.lblCdDrivesInfo)
        Me.ezGroupControl1.Location = New System.Drawing.Point(3, 21)
        Me.ezGroupControl1.Name = "ezGroupControl1"
        Me.ezGroupControl1.Size = New System.Drawing.Size(494, 316)
        Me.ezGroupControl1.TabIndex = 32
        Me.ezGroupControl1.Text = "Computer information:"
        '
        'netAdapterPictureBox
        '
        Me.netAdapterPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.netAdapterPictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.netAdapterPictureBox.Location = New System.Drawing.Point(388, 22)
        Me.netAdapterPictureBox.Name = "netAdapterPictureBox"
        Me.netAdapterPictureBox.Size = New System.Drawing.Size(100, 85)
        Me.netAdapterPictureBox.TabIndex = 36
        Me.netAdapterPictureBox.TabStop = False
        '
        'textEdit1
        '
        Me.textEdit1.Location = New System.Drawing.Point(327, 263)
        Me.textEdit1.Name = "textEdit1"
        Me.textEdit1.Properties.Appearance.Options.UseTextOptions = True
        Me.textEdit1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.textEdit1.Properties.ReadOnly = True
        Me.textEdit1.Size = New System.Drawing.Size(160, 20)
        Me.textEdit1.TabIndex = 35
        '
        'textEdit6
        '
        Me.textEdit6.Location = New System.Drawing.Point(80, 263)
        Me.textEdit6.Name = "textEdit6"
        Me.textEdit6.Properties.Appearance.Options.UseTextOptions = True
        Me.textEdit6.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.textEdit6.Properties.ReadOnly = True
        Me.textEdit6.Size = New System.Drawing.Size(160, 20)
        Me.textEdit6.TabIndex = 34
        '
        'HeaderLabel2
        '
        Me.HeaderLabel2.Appearance.Options.UseTextOptions = True
        Me.HeaderLabel2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.HeaderLabel2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.HeaderLabel2.Location = New System.Drawing.Point(3, 266)
        Me.HeaderLabel2.Name = "HeaderLabel2"
        Me.HeaderLabel2.Size = New System.Drawing.Size(74, 13)
        Me.HeaderLabel2.TabIndex = 32
        Me.HeaderLabel2.Text = "labelControl15"
        '
        'HeaderLabel1
        '
        Me.HeaderLabel1.Appearance.Options.UseTextOptions = True
        Me.HeaderLabel1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.HeaderLabel1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.HeaderLabel1.Location = New System.Drawing.Point(240, 266)
        Me.HeaderLabel1.Name = "HeaderLabel1"
        Me.HeaderLabel1.Size = New System.Drawing.Size(86, 13)
        Me.HeaderLabel1.TabIndex = 33
        Me.HeaderLabel1.Text = "labelControl16"
        '
        'textEdit5
        '
        Me.textEdit5.EditValue = ""
        Me.textEdit5.Location = New System.Drawing.Point(327, 289)
        Me.textEdit5.Name = "textEdit5"
        Me.textEdit5.Properties.Appearance.Options.UseTextOptions = True
        Me.textEdit5.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.textEdit5.Properties.ReadOnly = True
        Me.textEdit5.Size = New System.Drawing.Size(160, 20)
        Me.textEdit5.TabIndex = 50
        '
        'GraphicsCount
        '
        Me.GraphicsCount.EditValue = ""
        Me.GraphicsCount.Location = New System.Drawing.Point(80, 289)
        Me.GraphicsCount.Name = "GraphicsCount"
        Me.GraphicsCount.Properties.Appearance.Options.UseTextOptions = True
        Me.GraphicsCount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GraphicsCount.Properties.ReadOnly = True
        Me.GraphicsCount.Size = New System.Drawing.Size(160, 20)
        Me.GraphicsCount.TabIndex = 46
        '
        'lblExtraInfo
        '
        Me.lblExtraInfo.Appearance.Options.UseTextOptions = True
        Me.lblExtraInfo.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblExtraInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblExtraInfo.Location = New System.Drawing.Point(240, 292)
        Me.lblExtraInfo.Name = "lblExtraInfo"
        Me.lblExtraInfo.Size = New System.Drawing.Size(86, 13)
        Me.lblExtraInfo.TabIndex = 38
        Me.lblExtraInfo.Text = ""
        '
        'lblGraphicsCount
        '
        Me.lblGraphicsCount.Appearance.Options.UseTextOptions = True
        Me.lblGraphicsCount.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblGraphicsCount.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblGraphicsCount.Location = New System.Drawing.Point(3, 292)
        Me.lblGraphicsCount.Name = "lblGraphicsCount"
        Me.lblGraphicsCount.Size = New System.Drawing.Size(74, 13)
        Me.lblGraphicsCount.TabIndex = 36
        Me.lblGraphicsCount.Text = ""
        '
        'ezGroupControl2
        '
        Me.ezGroupControl2.Controls.Add(Me.textEdit28)
        Me.ezGroupControl2.Controls.Add(Me.textEdit27)
        Me.ezGroupControl2.Controls.Add(Me.textEdit26)
        Me.ezGroupControl2.Controls.Add(Me.lblHdd3Model)
        Me.ezGroupControl2.Controls.Add(Me.lblSensor2)
        Me.ezGroupControl2.Controls.Add(Me.lblSensor1)
        Me.ezGroupControl2.Controls.Add(Me.txtHdd3Partitions4)
        Me.ezGroupControl2.Controls.Add(Me.txtHdd2Partitions4)
        Me.ezGroupControl2.Controls.Add(Me.txtHdd1Partitions4)
        Me.ezGroupControl2.Controls.Add(Me.lblHdd3Partitions2)
        Me.ezGroupControl2.Controls.Add(Me.lblHdd1Partitions3)
        Me.ezGroupControl2.Controls.Add(Me.Hdd1Partitions4)
        Me.ezGroupControl2.Controls.Add(Me.Hdd2Partitions4)
        Me.ezGroupControl2.Controls.Add(Me.Hdd3Partitions4)
        Me.ezGroupControl2.Controls.Add(Me.lblHdd1Partitions4)
        Me.ezGroupControl2.Controls.Add(Me.lblHdd1Partitions2)
        Me.ezGroupControl2.Controls.Add(Me.txtHdd3Partitions2)
        Me.ezGroupControl2.Controls.Add(Me.lblHdd3Partitions4)
        Me.ezGroupControl2.Controls.Add(Me.lblHdd3Partitions3)
        Me.ezGroupControl2.Controls.Add(Me.txtHdd2Partitions2)
        Me.ezGroupControl2.Location = New System.Drawing.Point(3, 343)
        Me.ezGroupControl2.Name = "ezGroupControl2"
        Me.ezGroupControl2.Size = New System.Drawing.Size(494, 97)
        Me.ezGroupControl2.TabIndex = 33
        Me.ezGroupControl2.Text = "Information about devices and images:"
        '
        'textEdit28
        '
        Me.textEdit28.Enabled = False
        Me.textEdit28.Location = New System.Drawing.Point(439, 24)
        Me.textEdit28.Name = "textEdit28"
        Me.textEdit28.Size = New System.Drawing.Size(32, 13)
        Me.textEdit28.TabIndex = 67
        Me.textEdit28.Text = "CDRW"
        '
        'textEdit27
        '
        Me.textEdit27.Enabled = False
        Me.textEdit27.Location = New System.Drawing.Point(367, 24)
        Me.textEdit27.Name = "textEdit27"
        Me.textEdit27.Size = New System.Drawing.Size(32, 13)
        Me.textEdit27.TabIndex = 66
        Me.textEdit27.Text = "HDD4"
        '
        'textEdit26
        '
        Me.textEdit26.Enabled = False
        Me.textEdit26.Location = New System.Drawing.Point(295, 24)
        Me.textEdit26.Name = "textEdit26"
        Me.textEdit26.Size = New System.Drawing.Size(32, 13)
        Me.textEdit26.TabIndex = 65
        Me.textEdit26.Text = "serial"
        '
        'lblHdd3Model
        '
        Me.lblHdd3Model.Enabled = False
        Me.lblHdd3Model.Location = New System.Drawing.Point(223, 24)
        Me.lblHdd3Model.Name = "lblHdd3Model"
        Me.lblHdd3Model.Size = New System.Drawing.Size(32, 13)
        Me.lblHdd3Model.TabIndex = 64
        Me.lblHdd3Model.Text = "HDD3"
        '
        'lblSensor2
        '
        Me.lblSensor2.Enabled = False
        Me.lblSensor2.Location = New System.Drawing.Point(152, 24)
        Me.lblSensor2.Name = "lblSensor2"
        Me.lblSensor2.Size = New System.Drawing.Size(32, 13)
        Me.lblSensor2.TabIndex = 63
        Me.lblSensor2.Text = ""
        '
        'lblSensor1
        '
        Me.lblSensor1.Enabled = False
        Me.lblSensor1.Location = New System.Drawing.Point(80, 24)
        Me.lblSensor1.Name = "lblSensor1"
        Me.lblSensor1.Size = New System.Drawing.Size(32, 13)
        Me.lblSensor1.TabIndex = 62
        Me.lblSensor1.Text = ""
        '
        'txtHdd3Partitions4
        '
        Me.txtHdd3Partitions4.EditValue = ""
        Me.txtHdd3Partitions4.Enabled = False
        Me.txtHdd3Partitions4.Location = New System.Drawing.Point(423, 67)
        Me.txtHdd3Partitions4.Name = "txtHdd3Partitions4"
        Me.txtHdd3Partitions4.Properties.Appearance.Options.UseTextOptions = True
        Me.txtHdd3Partitions4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtHdd3Partitions4.Properties.ReadOnly = True
        Me.txtHdd3Partitions4.Size = New System.Drawing.Size(65, 20)
        Me.txtHdd3Partitions4.TabIndex = 57
        '
        'txtHdd2Partitions4
        '
        Me.txtHdd2Partitions4.EditValue = ""
        Me.txtHdd2Partitions4.Enabled = False
        Me.txtHdd2Partitions4.Location = New System.Drawing.Point(352, 67)
        Me.txtHdd2Partitions4.Name = "txtHdd2Partitions4"
        Me.txtHdd2Partitions4.Properties.Appearance.Options.UseTextOptions = True
        Me.txtHdd2Partitions4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtHdd2Partitions4.Properties.ReadOnly = True
        Me.txtHdd2Partitions4.Size = New System.Drawing.Size(65, 20)
        Me.txtHdd2Partitions4.TabIndex = 56
        '
        'txtHdd1Partitions4
        '
        Me.txtHdd1Partitions4.EditValue = ""
        Me.txtHdd1Partitions4.Enabled = False
        Me.txtHdd1Partitions4.Location = New System.Drawing.Point(423, 42)
        Me.txtHdd1Partitions4.Name = "txtHdd1Partitions4"
        Me.txtHdd1Partitions4.Properties.Appearance.Options.UseTextOptions = True
        Me.txtHdd1Partitions4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtHdd1Partitions4.Properties.ReadOnly = True
        Me.txtHdd1Partitions4.Size = New System.Drawing.Size(65, 20)
        Me.txtHdd1Partitions4.TabIndex = 55
        '
        'lblHdd3Partitions2
        '
        Me.lblHdd3Partitions2.EditValue = ""
        Me.lblHdd3Partitions2.Enabled = False
        Me.lblHdd3Partitions2.Location = New System.Drawing.Point(352, 42)
        Me.lblHdd3Partitions2.Name = "lblHdd3Partitions2"
        Me.lblHdd3Partitions2.Properties.Appearance.Options.UseTextOptions = True
        Me.lblHdd3Partitions2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblHdd3Partitions2.Properties.ReadOnly = True
        Me.lblHdd3Partitions2.Size = New System.Drawing.Size(65, 20)
        Me.lblHdd3Partitions2.TabIndex = 54
        '
        'lblHdd1Partitions3
        '
        Me.lblHdd1Partitions3.EditValue = ""
        Me.lblHdd1Partitions3.Enabled = False
        Me.lblHdd1Partitions3.Location = New System.Drawing.Point(281, 67)
        Me.lblHdd1Partitions3.Name = "lblHdd1Partitions3"
        Me.lblHdd1Partitions3.Properties.Appearance.Options.UseTextOptions = True
        Me.lblHdd1Partitions3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblHdd1Partitions3.Properties.ReadOnly = True
        Me.lblHdd1Partitions3.Size = New System.Drawing.Size(65, 20)
        Me.lblHdd1Partitions3.TabIndex = 45
        '
        'Hdd1Partitions4
        '
        Me.Hdd1Partitions4.EditValue = ""
        Me.Hdd1Partitions4.Enabled = False
        Me.Hdd1Partitions4.Location = New System.Drawing.Point(210, 67)
        Me.Hdd1Partitions4.Name = "Hdd1Partitions4"
        Me.Hdd1Partitions4.Properties.Appearance.Options.UseTextOptions = True
        Me.Hdd1Partitions4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Hdd1Partitions4.Properties.ReadOnly = True
        Me.Hdd1Partitions4.Size = New System.Drawing.Size(65, 20)
        Me.Hdd1Partitions4.TabIndex = 44
        '
        'Hdd2Partitions4
        '
        Me.Hdd2Partitions4.EditValue = ""
        Me.Hdd2Partitions4.Enabled = False
        Me.Hdd2Partitions4.Location = New System.Drawing.Point(139, 67)
        Me.Hdd2Partitions4.Name = "Hdd2Partitions4"
        Me.Hdd2Partitions4.Properties.Appearance.Options.UseTextOptions = True
        Me.Hdd2Partitions4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Hdd2Partitions4.Properties.ReadOnly = True
        Me.Hdd2Partitions4.Size = New System.Drawing.Size(65, 20)
        Me.Hdd2Partitions4.TabIndex = 43
        '
        'Hdd3Partitions4
        '
        Me.Hdd3Partitions4.EditValue = ""
        Me.Hdd3Partitions4.Location = New System.Drawing.Point(68, 67)
        Me.Hdd3Partitions4.Name = "Hdd3Partitions4"
        Me.Hdd3Partitions4.Properties.Appearance.Options.UseTextOptions = True
        Me.Hdd3Partitions4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Hdd3Partitions4.Properties.ReadOnly = True
        Me.Hdd3Partitions4.Size = New System.Drawing.Size(65, 20)
        Me.Hdd3Partitions4.TabIndex = 42
        '
        'lblHdd1Partitions4
        '
        Me.lblHdd1Partitions4.EditValue = ""
        Me.lblHdd1Partitions4.Enabled = False
        Me.lblHdd1Partitions4.Location = New System.Drawing.Point(281, 42)
        Me.lblHdd1Partitions4.Name = "lblHdd1Partitions4"
        Me.lblHdd1Partitions4.Properties.Appearance.Options.UseTextOptions = True
        Me.lblHdd1Partitions4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblHdd1Partitions4.Properties.ReadOnly = True
        Me.lblHdd1Partitions4.Size = New System.Drawing.Size(65, 20)
        Me.lblHdd1Partitions4.TabIndex = 41
        '
        'lblHdd1Partitions2
        '
        Me.lblHdd1Partitions2.EditValue = ""
        Me.lblHdd1Partitions2.Enabled = False
        Me.lblHdd1Partitions2.Location = New System.Drawing.Point(210, 42)
        Me.lblHdd1Partitions2.Name = "lblHdd1Partitions2"
        Me.lblHdd1Partitions2.Properties.Appearance.Options.UseTextOptions = True
        Me.lblHdd1Partitions2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblHdd1Partitions2.Properties.ReadOnly = True
        Me.lblHdd1Partitions2.Size = New System.Drawing.Size(65, 20)
        Me.lblHdd1Partitions2.TabIndex = 40
        '
        'txtHdd3Partitions2
        '
        Me.txtHdd3Partitions2.EditValue = ""
        Me.txtHdd3Partitions2.Enabled = False
        Me.txtHdd3Partitions2.Location = New System.Drawing.Point(139, 42)
        Me.txtHdd3Partitions2.Name = "txtHdd3Partitions2"
        Me.txtHdd3Partitions2.Properties.Appearance.Options.UseTextOptions = True
        Me.txtHdd3Partitions2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtHdd3Partitions2.Properties.ReadOnly = True
        Me.txtHdd3Partitions2.Size = New System.Drawing.Size(65, 20)
        Me.txtHdd3Partitions2.TabIndex = 39
        '
        'lblHdd3Partitions4
        '
        Me.lblHdd3Partitions4.Location = New System.Drawing.Point(20, 70)
        Me.lblHdd3Partitions4.Name = "lblHdd3Partitions4"
        Me.lblHdd3Partitions4.Size = New System.Drawing.Size(42, 13)
        Me.lblHdd3Partitions4.TabIndex = 34
        Me.lblHdd3Partitions4.Text = "String4"
        '
        'lblHdd3Partitions3
        '
        Me.lblHdd3Partitions3.Location = New System.Drawing.Point(6, 45)
        Me.lblHdd3Partitions3.Name = "lblHdd3Partitions3"
        Me.lblHdd3Partitions3.Size = New System.Drawing.Size(56, 13)
        Me.lblHdd3Partitions3.TabIndex = 32
        Me.lblHdd3Partitions3.Text = "String3"
        '
        'txtHdd2Partitions2
        '
        Me.txtHdd2Partitions2.EditValue = ""
        Me.txtHdd2Partitions2.Location = New System.Drawing.Point(68, 42)
        Me.txtHdd2Partitions2.Name = "txtHdd2Partitions2"
        Me.txtHdd2Partitions2.Properties.Appearance.Options.UseTextOptions = True
        Me.txtHdd2Partitions2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtHdd2Partitions2.Properties.ReadOnly = True
        Me.txtHdd2Partitions2.Size = New System.Drawing.Size(65, 20)
        Me.txtHdd2Partitions2.TabIndex = 32
        '
        'groupControl3
        '
        Me.groupControl3.Controls.Add(Me.textEdit2)
        Me.groupControl3.Controls.Add(Me.ezTextEdit2)
        Me.groupControl3.Controls.Add(Me.label11)
        Me.groupControl3.Controls.Add(Me.labelControl22)
        Me.groupControl3.Controls.Add(Me.textEdit3)
        Me.groupControl3.Controls.Add(Me.textEdit1_1)
        Me.groupControl3.Controls.Add(Me.textEdit4)
        Me.groupControl3.Controls.Add(Me.textEdit1_3)
        Me.groupControl3.Controls.Add(Me.textEdit1_2)
        Me.groupControl3.Controls.Add(Me.textEdit1_5)
        Me.groupControl3.Controls.Add(Me.textEdit1_4)
        Me.groupControl3.Controls.Add(Me.label12)
        Me.groupControl3.Controls.Add(Me.textEdit1_7)
        Me.groupControl3.Controls.Add(Me.textEdit1_9)
        Me.groupControl3.Controls.Add(Me.textEdit1_10)
        Me.groupControl3.Controls.Add(Me.textEdit1_11)
        Me.groupControl3.Controls.Add(Me.textEdit1_12)
        Me.groupControl3.Controls.Add(Me.textEdit1_14)
        Me.groupControl3.Controls.Add(Me.textEdit1_15)
        Me.groupControl3.Controls.Add(Me.textEdit1_16)
        Me.groupControl3.Controls.Add(Me.textEdit1_17)
        Me.groupControl3.Controls.Add(Me.textEdit1_18)
        Me.groupControl3.Controls.Add(Me.txtSlot1Size)
        Me.groupControl3.Location = New System.Drawing.Point(503, 298)
        Me.groupControl3.Name = "groupControl3"
        Me.groupControl3.Size = New System.Drawing.Size(405, 142)
        Me.groupControl3.TabIndex = 34
        Me.groupControl3.Text = "Serial numbers:"
        '
        'textEdit2
        '
        Me.textEdit2.Appearance.Options.UseTextOptions = True
        Me.textEdit2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.textEdit2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.textEdit2.Location = New System.Drawing.Point(317, 23)
        Me.textEdit2.Name = "textEdit2"
        Me.textEdit2.Size = New System.Drawing.Size(80, 13)
        Me.textEdit2.TabIndex = 89
        Me.textEdit2.Text = "SerPort"
        '
        'ezTextEdit2
        '
        Me.ezTextEdit2.EditValue = ""
        Me.ezTextEdit2.Enabled = False
        Me.ezTextEdit2.Location = New System.Drawing.Point(317, 117)
        Me.ezTextEdit2.Name = "ezTextEdit2"
        Me.ezTextEdit2.Properties.Appearance.Options.UseTextOptions = True
        Me.ezTextEdit2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ezTextEdit2.Properties.ReadOnly = True
        Me.ezTextEdit2.Size = New System.Drawing.Size(80, 20)
        Me.ezTextEdit2.TabIndex = 88
        '
        'label11
        '
        Me.label11.EditValue = ""
        Me.label11.Enabled = False
        Me.label11.Location = New System.Drawing.Point(317, 92)
        Me.label11.Name = "label11"
        Me.label11.Properties.Appearance.Options.UseTextOptions = True
        Me.label11.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.label11.Properties.ReadOnly = True
        Me.label11.Size = New System.Drawing.Size(80, 20)
        Me.label11.TabIndex = 87
        '
        'labelControl22
        '
        Me.labelControl22.EditValue = ""
        Me.labelControl22.Enabled = False
        Me.labelControl22.Location = New System.Drawing.Point(317, 67)
        Me.labelControl22.Name = "labelControl22"
        Me.labelControl22.Properties.Appearance.Options.UseTextOptions = True
        Me.labelControl22.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.labelControl22.Properties.ReadOnly = True
        Me.labelControl22.Size = New System.Drawing.Size(80, 20)
        Me.labelControl22.TabIndex = 86
        '
        'textEdit3
        '
        Me.textEdit3.EditValue = ""
        Me.textEdit3.Enabled = False
        Me.textEdit3.Location = New System.Drawing.Point(317, 42)
        Me.textEdit3.Name = "textEdit3"
        Me.textEdit3.Properties.Appearance.Options.UseTextOptions = True
        Me.textEdit3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.textEdit3.Properties.ReadOnly = True
        Me.textEdit3.Size = New System.Drawing.Size(80, 20)
        Me.textEdit3.TabIndex = 85
        '
        'textEdit1_1
        '
        Me.textEdit1_1.Appearance.Options.UseTextOptions = True
        Me.textEdit1_1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.textEdit1_1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.textEdit1_1.Location = New System.Drawing.Point(231, 23)
        Me.textEdit1_1.Name = "textEdit1_1"
        Me.textEdit1_1.Size = New System.Drawing.Size(80, 13)
        Me.textEdit1_1.TabIndex = 84
        Me.textEdit1_1.Text = "SerialNumber"
        '
        'textEdit4
        '
        Me.textEdit4.Appearance.Options.UseTextOptions = True
        Me.textEdit4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.textEdit4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.textEdit4.Location = New System.Drawing.Point(67, 23)
        Me.textEdit4.Name = "textEdit4"
        Me.textEdit4.Size = New System.Drawing.Size(99, 13)
        Me.textEdit4.TabIndex = 68
        Me.textEdit4.Text = "Serial number of HDD"
        '
        'textEdit1_3
        '
        Me.textEdit1_3.EditValue = ""
        Me.textEdit1_3.Enabled = False
        Me.textEdit1_3.Location = New System.Drawing.Point(231, 117)
        Me.textEdit1_3.Name = "textEdit1_3"
        Me.textEdit1_3.Properties.Appearance.Options.UseTextOptions = True
        Me.textEdit1_3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.textEdit1_3.Properties.ReadOnly = True
        Me.textEdit1_3.Size = New System.Drawing.Size(80, 20)
        Me.textEdit1_3.TabIndex = 82
        '
        'textEdit1_2
        '
        Me.textEdit1_2.EditValue = ""
        Me.textEdit1_2.Enabled = False
        Me.textEdit1_2.Location = New System.Drawing.Point(172, 117)
        Me.textEdit1_2.Name = "textEdit1_2"
        Me.textEdit1_2.Properties.Appearance.Options.UseTextOptions = True
        Me.textEdit1_2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.textEdit1_2.Properties.ReadOnly = True
        Me.textEdit1_2.Size = New System.Drawing.Size(53, 20)
        Me.textEdit1_2.TabIndex = 81
        '
        'textEdit1_5
        '
        Me.textEdit1_5.Appearance.Options.UseTextOptions = True
        Me.textEdit1_5.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.textEdit1_5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.textEdit1_5.Enabled = False
        Me.textEdit1_5.Location = New System.Drawing.Point(5, 120)
        Me.textEdit1_5.Name = "textEdit1_5"
        Me.textEdit1_5.Size = New System.Drawing.Size(57, 13)
        Me.textEdit1_5.TabIndex = 79
        Me.textEdit1_5.Text = "HDD4 serial"
        Me.textEdit1_5.ToolTip = "Serial number from Partition tableId"
        '
        'textEdit1_4
        '
        Me.textEdit1_4.EditValue = ""
        Me.textEdit1_4.Enabled = False
        Me.textEdit1_4.Location = New System.Drawing.Point(67, 117)
        Me.textEdit1_4.Name = "textEdit1_4"
        Me.textEdit1_4.Properties.Appearance.Options.UseTextOptions = True
        Me.textEdit1_4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.textEdit1_4.Properties.ReadOnly = True
        Me.textEdit1_4.Size = New System.Drawing.Size(99, 20)
        Me.textEdit1_4.TabIndex = 80
        '
        'label12
        '
        Me.label12.AllowDrop = True
        Me.label12.EditValue = ""
        Me.label12.Enabled = False
        Me.label12.Location = New System.Drawing.Point(231, 92)
        Me.label12.Name = "label12"
        Me.label12.Properties.Appearance.Options.UseTextOptions = True
        Me.label12.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.label12.Properties.ReadOnly = True
        Me.label12.Size = New System.Drawing.Size(80, 20)
        Me.label12.TabIndex = 78
        '
        'textEdit1_7
        '
        Me.textEdit1_7.EditValue = ""
        Me.textEdit1_7.Enabled = False
        Me.textEdit1_7.Location = New System.Drawing.Point(172, 92)
        Me.textEdit1_7.Name = "textEdit1_7"
        Me.textEdit1_7.Properties.Appearance.Options.UseTextOptions = True
        Me.textEdit1_7.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.textEdit1_7.Properties.ReadOnly = True
        Me.textEdit1_7.Size = New System.Drawing.Size(53, 20)
        Me.textEdit1_7.TabIndex = 77
        '
        'textEdit1_9
        '
        Me.textEdit1_9.Appearance.Options.UseTextOptions = True
        Me.textEdit1_9.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.textEdit1_9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.textEdit1_9.Enabled = False
        Me.textEdit1_9.Location = New System.Drawing.Point(5, 94)
        Me.textEdit1_9.Name = "textEdit1_9"
        Me.textEdit1_9.Size = New System.Drawing.Size(57, 13)
        Me.textEdit1_9.TabIndex = 75
        Me.textEdit1_9.Text = "HDD3 serial"
        Me.textEdit1_9.ToolTip = "Serial number from Partition tableId"
        '
        'textEdit1_10
        '
        Me.textEdit1_10.EditValue = ""
        Me.textEdit1_10.Enabled = False
        Me.textEdit1_10.Location = New System.Drawing.Point(67, 92)
        Me.textEdit1_10.Name = "textEdit1_10"
        Me.textEdit1_10.Properties.Appearance.Options.UseTextOptions = True
        Me.textEdit1_10.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.textEdit1_10.Properties.ReadOnly = True
        Me.textEdit1_10.Size = New System.Drawing.Size(99, 20)
        Me.textEdit1_10.TabIndex = 76
        '
        'textEdit1_11
        '
        Me.textEdit1_11.EditValue = ""
        Me.textEdit1_11.Enabled = False
        Me.textEdit1_11.Location = New System.Drawing.Point(231, 67)
        Me.textEdit1_11.Name = "textEdit1_11"
        Me.textEdit1_11.Properties.Appearance.Options.UseTextOptions = True
        Me.textEdit1_11.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.textEdit1_11.Properties.ReadOnly = True
        Me.textEdit1_11.Size = New System.Drawing.Size(80, 20)
        Me.textEdit1_11.TabIndex = 74
        '
        'textEdit1_12
        '
        Me.textEdit1_12.EditValue = ""
        Me.textEdit1_12.Enabled = False
        Me.textEdit1_12.Location = New System.Drawing.Point(172, 67)
        Me.textEdit1_12.Name = "textEdit1_12"
        Me.textEdit1_12.Properties.Appearance.Options.UseTextOptions = True
        Me.textEdit1_12.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.textEdit1_12.Properties.ReadOnly = True
        Me.textEdit1_12.Size = New System.Drawing.Size(53, 20)
        Me.textEdit1_12.TabIndex = 73
        '
        'textEdit1_14
        '
        Me.textEdit1_14.Appearance.Options.UseTextOptions = True
        Me.textEdit1_14.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.textEdit1_14.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.textEdit1_14.Enabled = False
        Me.textEdit1_14.Location = New System.Drawing.Point(5, 68)
        Me.textEdit1_14.Name = "textEdit1_14"
        Me.textEdit1_14.Size = New System.Drawing.Size(57, 13)
        Me.textEdit1_14.TabIndex = 71
        Me.textEdit1_14.Text = "HDD2 serial"
        '
        'textEdit1_15
        '
        Me.textEdit1_15.AllowDrop = True
        Me.textEdit1_15.EditValue = ""
        Me.textEdit1_15.Enabled = False
        Me.textEdit1_15.Location = New System.Drawing.Point(67, 67)
        Me.textEdit1_15.Name = "textEdit1_15"
        Me.textEdit1_15.Properties.Appearance.Options.UseTextOptions = True
        Me.textEdit1_15.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.textEdit1_15.Properties.ReadOnly = True
        Me.textEdit1_15.Size = New System.Drawing.Size(99, 20)
        Me.textEdit1_15.TabIndex = 72
        '
        'textEdit1_16
        '
        Me.textEdit1_16.EditValue = ""
        Me.textEdit1_16.Enabled = False
        Me.textEdit1_16.Location = New System.Drawing.Point(231, 42)
        Me.textEdit1_16.Name = "textEdit1_16"
        Me.textEdit1_16.Properties.Appearance.Options.UseTextOptions = True
        Me.textEdit1_16.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.textEdit1_16.Properties.ReadOnly = True
        Me.textEdit1_16.Size = New System.Drawing.Size(80, 20)
        Me.textEdit1_16.TabIndex = 70
        '
        'textEdit1_17
        '
        Me.textEdit1_17.EditValue = ""
        Me.textEdit1_17.Enabled = False
        Me.textEdit1_17.Location = New System.Drawing.Point(172, 42)
        Me.textEdit1_17.Name = "textEdit1_17"
        Me.textEdit1_17.Properties.Appearance.Options.UseTextOptions = True
        Me.textEdit1_17.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.textEdit1_17.Properties.ReadOnly = True
        Me.textEdit1_17.Size = New System.Drawing.Size(53, 20)
        Me.textEdit1_17.TabIndex = 69
        '
        'textEdit1_18
        '
        Me.textEdit1_18.Appearance.Options.UseTextOptions = True
        Me.textEdit1_18.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.textEdit1_18.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.textEdit1_18.Enabled = False
        Me.textEdit1_18.Location = New System.Drawing.Point(5, 42)
        Me.textEdit1_18.Name = "textEdit1_18"
        Me.textEdit1_18.Size = New System.Drawing.Size(57, 13)
        Me.textEdit1_18.TabIndex = 68
        Me.textEdit1_18.Text = "HDD1 serial"
        '
        'txtSlot1Size
        '
        Me.txtSlot1Size.EditValue = ""
        Me.txtSlot1Size.Enabled = False
        Me.txtSlot1Size.Location = New System.Drawing.Point(67, 42)
        Me.txtSlot1Size.Name = "txtSlot1Size"
        Me.txtSlot1Size.Properties.Appearance.Options.UseTextOptions = True
        Me.txtSlot1Size.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtSlot1Size.Properties.ReadOnly = True
        Me.txtSlot1Size.Size = New System.Drawing.Size(99, 20)
        Me.txtSlot1Size.TabIndex = 68
        '
        'temperatureChart
        '
        Me.temperatureChart.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.temperatureChart.BackColor = System.Drawing.Color.Transparent
        Me.temperatureChart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.temperatureChart.Location = New System.Drawing.Point(503, 21)
        Me.temperatureChart.MinimumSize = New System.Drawing.Size(405, 271)
        Me.temperatureChart.Name = "temperatureChart"
        Me.temperatureChart.Size = New System.Drawing.Size(405, 271)
        Me.temperatureChart.TabIndex = 0
        '
        'EntryDetailPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.SetCaption("")
        Me.Controls.Add(Me.temperatureChart)
        Me.Controls.Add(Me.groupControl3)
        Me.Controls.Add(Me.ezGroupControl2)
        Me.Controls.Add(Me.ezGroupControl1)
        Me.Name = "ComputerInfoControl"
        Me.Size = New System.Drawing.Size(914, 446)
        Me.Controls.SetChildIndex(Me._titleLabel, 0)
        Me.Controls.SetChildIndex(Me.ezGroupControl1, 0)
        Me.Controls.SetChildIndex(Me.ezGroupControl2, 0)
        Me.Controls.SetChildIndex(Me.groupControl3, 0)
        Me.Controls.SetChildIndex(Me.temperatureChart, 0)
        CType(Me.compName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.model.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cpu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OsVersion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BiosVer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.os.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VideoAdapter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfoFromMb.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalMemory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVideoAdapterInfo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemorySlots.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHddsInfo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCdDrives.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ezGroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ezGroupControl1.ResumeLayout(False)
        CType(Me.netAdapterPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.textEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.textEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.textEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphicsCount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ezGroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ezGroupControl2.ResumeLayout(False)
        Me.ezGroupControl2.PerformLayout()
        CType(Me.txtHdd3Partitions4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHdd2Partitions4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHdd1Partitions4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHdd3Partitions2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHdd1Partitions3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Hdd1Partitions4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Hdd2Partitions4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Hdd3Partitions4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHdd1Partitions4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHdd1Partitions2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHdd3Partitions2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHdd2Partitions2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.groupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupControl3.ResumeLayout(False)
        CType(Me.ezTextEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.label11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labelControl22.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.textEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.textEdit1_3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.textEdit1_2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.textEdit1_4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.label12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.textEdit1_7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.textEdit1_10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.textEdit1_11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.textEdit1_12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.textEdit1_15.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.textEdit1_16.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.textEdit1_17.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSlot1Size.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
