Partial Class SmartDetailsPanel
    Inherits BaseForm2

    '''<summary>
    '''Required designer variable.
    '''</summary>
    Private components As System.ComponentModel.IContainer = Nothing

    Private LeftGauge As DevExpress.XtraGauges.Win.GaugeControl

    Private arcScaleGauge1 As DevExpress.XtraGauges.Win.Gauges.Circular.CircularGauge
    Private arcScaleBackgroundLayerComponent1 As DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent
    Private arcScaleComponent1 As DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent
    Private arcScaleBackgroundLayerComponent2 As DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent
    Private arcScaleEffectLayerComponent1 As DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleEffectLayerComponent
    Private arcScaleNeedleComponent1 As DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleNeedleComponent
    Private label_Performance As Label
    Private label_Performance_Value As Label

    Private RightGauge As DevExpress.XtraGauges.Win.GaugeControl

    Private linearGauge1 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearGauge
    Private linearScaleBackgroundLayerComponent1 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleBackgroundLayerComponent
    Private linearScaleComponent1 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleComponent
    Private stateIndicatorComponent_Very_Slow As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
    Private stateIndicatorComponent_Slow As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
    Private stateIndicatorComponent_Std As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
    Private stateIndicatorComponent_Fast As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
    Private stateIndicatorComponent_Quick As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
    Private stateIndicatorComponent_Very_Quick As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
    Private stateIndicatorComponentVery_Good As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
    Private stateIndicatorComponentGood As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
    Private stateIndicatorComponentFair As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
    Private stateIndicatorComponentCaution As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
    Private label_Performance1 As Label
    Private label_Reliability_Value As Label
    Private CenterGauge As DevExpress.XtraGauges.Win.GaugeControl
    Private linearGauge2 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearGauge
    Private linearScaleBackgroundLayerComponent2 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleBackgroundLayerComponent
    Private linearScaleComponent2 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleComponent
    Private linearScaleLevelComponent1 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleLevelComponent
    Private linearScaleComponent3 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleComponent
    Private textBox_Expiration_date As TextBox
    Private label_Expiration_date As Label
    Private label_CurrentHdd As Label
    Private textBox_Model As TextBox
    Private label_Model As Label
    Private textBox_Size As TextBox
    Private label_Size As Label
    Private textBox_FirmWare As TextBox
    Private label_FirmWare As Label
    Private textBox_Serial_number As TextBox
    Private label_Serial_number As Label
    Private textBox_Transfer_mode As TextBox
    Private label_Transfer_mode As Label
    Private textBox_Volume As TextBox
    Private label_Volume As Label

    Private textBox_Version As TextBox
    Private label_Version As Label

    Private textBox_Last_upd_date As TextBox
    Private label_Last_upd_date As Label

    Private textBox_Buffer_size As TextBox
    Private label_Buffer_size As Label

    Private textBox_Hour_of_work As TextBox
    Private label_Hour_of_work As Label

    Private textBox_Features As TextBox
    Private label_Features As Label
    Private WithEvents dataGrid As DevExpress.XtraGrid.GridControl
    Private dataGrid_dataView As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents id As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colName As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colValue As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colMaxValue As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colWorstValue As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colThreshold As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents colDescription As DevExpress.XtraGrid.Columns.GridColumn
    Private texbox_DataNotAvail As System.Windows.Forms.Label
    Private rightLabelSecondColor As System.Windows.Forms.Label
    Private label_Temperature As System.Windows.Forms.Label
    Private label_Temperature_Value As System.Windows.Forms.Label

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Dim ScaleLabel1 As DevExpress.XtraGauges.Core.Model.ScaleLabel = New DevExpress.XtraGauges.Core.Model.ScaleLabel()
        Dim ScaleIndicatorState1 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState()
        Dim ScaleIndicatorState2 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState()
        Dim ScaleIndicatorState3 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState()
        Dim ScaleIndicatorState4 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState()
        Dim ScaleIndicatorState5 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState()
        Dim ScaleIndicatorState6 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState()
        Dim ScaleIndicatorState7 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState()
        Dim ScaleIndicatorState8 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState()
        Dim ScaleIndicatorState9 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState()
        Dim ScaleIndicatorState10 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState()
        Dim ScaleIndicatorState11 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState()
        Dim ScaleIndicatorState12 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState()
        Dim ScaleIndicatorState13 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState()
        Dim ScaleIndicatorState14 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState()
        Dim ScaleIndicatorState15 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState()
        Dim ScaleIndicatorState16 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState()
        Dim ScaleIndicatorState17 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState()
        Dim ScaleIndicatorState18 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState()
        Dim ScaleIndicatorState19 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState()
        Dim ScaleIndicatorState20 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState()
        Me.LeftGauge = New DevExpress.XtraGauges.Win.GaugeControl()
        Me.label_Performance_Value = New System.Windows.Forms.Label()
        Me.label_Expiration_date = New System.Windows.Forms.Label()
        Me.label_CurrentHdd = New System.Windows.Forms.Label()
        Me.label_Performance = New System.Windows.Forms.Label()
        Me.arcScaleGauge1 = New DevExpress.XtraGauges.Win.Gauges.Circular.CircularGauge()
        Me.arcScaleBackgroundLayerComponent1 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent()
        Me.arcScaleComponent1 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent()
        Me.arcScaleBackgroundLayerComponent2 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent()
        Me.arcScaleEffectLayerComponent1 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleEffectLayerComponent()
        Me.arcScaleNeedleComponent1 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleNeedleComponent()
        Me.label_Performance1 = New System.Windows.Forms.Label()
        Me.RightGauge = New DevExpress.XtraGauges.Win.GaugeControl()
        Me.linearGauge1 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearGauge()
        Me.linearScaleBackgroundLayerComponent1 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleBackgroundLayerComponent()
        Me.linearScaleComponent1 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleComponent()
        Me.stateIndicatorComponent_Very_Slow = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent()
        Me.stateIndicatorComponent_Slow = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent()
        Me.stateIndicatorComponent_Std = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent()
        Me.stateIndicatorComponent_Fast = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent()
        Me.stateIndicatorComponent_Quick = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent()
        Me.stateIndicatorComponent_Very_Quick = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent()
        Me.stateIndicatorComponentVery_Good = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent()
        Me.stateIndicatorComponentGood = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent()
        Me.stateIndicatorComponentFair = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent()
        Me.stateIndicatorComponentCaution = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent()
        Me.CenterGauge = New DevExpress.XtraGauges.Win.GaugeControl()
        Me.linearGauge2 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearGauge()
        Me.linearScaleBackgroundLayerComponent2 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleBackgroundLayerComponent()
        Me.linearScaleComponent2 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleComponent()
        Me.linearScaleLevelComponent1 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleLevelComponent()
        Me.linearScaleComponent3 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleComponent()
        Me.textBox_Expiration_date = New System.Windows.Forms.TextBox()
        Me.label_Model = New System.Windows.Forms.Label()
        Me.label_FirmWare = New System.Windows.Forms.Label()
        Me.textBox_Model = New System.Windows.Forms.TextBox()
        Me.label_Size = New System.Windows.Forms.Label()
        Me.textBox_Size = New System.Windows.Forms.TextBox()
        Me.label_Serial_number = New System.Windows.Forms.Label()
        Me.textBox_FirmWare = New System.Windows.Forms.TextBox()
        Me.label_Transfer_mode = New System.Windows.Forms.Label()
        Me.textBox_Serial_number = New System.Windows.Forms.TextBox()
        Me.label_Volume = New System.Windows.Forms.Label()
        Me.textBox_Transfer_mode = New System.Windows.Forms.TextBox()
        Me.label_Version = New System.Windows.Forms.Label()
        Me.textBox_Volume = New System.Windows.Forms.TextBox()
        Me.label_Last_upd_date = New System.Windows.Forms.Label()
        Me.textBox_Version = New System.Windows.Forms.TextBox()
        Me.label_Temperature = New System.Windows.Forms.Label()
        Me.textBox_Last_upd_date = New System.Windows.Forms.TextBox()
        Me.label_Buffer_size = New System.Windows.Forms.Label()
        Me.textBox_Buffer_size = New System.Windows.Forms.TextBox()
        Me.label_Hour_of_work = New System.Windows.Forms.Label()
        Me.textBox_Hour_of_work = New System.Windows.Forms.TextBox()
        Me.label_Features = New System.Windows.Forms.Label()
        Me.textBox_Features = New System.Windows.Forms.TextBox()
        Me.dataGrid = New DevExpress.XtraGrid.GridControl()
        Me.dataGrid_dataView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colValue = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMaxValue = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colWorstValue = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colThreshold = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.texbox_DataNotAvail = New System.Windows.Forms.Label()
        Me.rightLabelSecondColor = New System.Windows.Forms.Label()
        Me.label_Temperature_Value = New System.Windows.Forms.Label()
        Me.label_Reliability_Value = New System.Windows.Forms.Label()
        Me.LeftGauge.SuspendLayout()
        CType(Me.arcScaleGauge1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.arcScaleBackgroundLayerComponent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.arcScaleComponent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.arcScaleBackgroundLayerComponent2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.arcScaleEffectLayerComponent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.arcScaleNeedleComponent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.linearGauge1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.linearScaleBackgroundLayerComponent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.linearScaleComponent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stateIndicatorComponent_Very_Slow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stateIndicatorComponent_Slow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stateIndicatorComponent_Std, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stateIndicatorComponent_Fast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stateIndicatorComponent_Quick, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stateIndicatorComponent_Very_Quick, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stateIndicatorComponentVery_Good, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stateIndicatorComponentGood, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stateIndicatorComponentFair, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stateIndicatorComponentCaution, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.linearGauge2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.linearScaleBackgroundLayerComponent2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.linearScaleComponent2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.linearScaleLevelComponent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.linearScaleComponent3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataGrid_dataView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me._titleLabel.Location = New System.Drawing.Point(0, 0)
        Me._titleLabel.Size = New System.Drawing.Size(856, 18)
        Me.LeftGauge.BackColor = System.Drawing.Color.Transparent
        Me.LeftGauge.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.LeftGauge.Controls.Add(Me.label_Performance_Value)
        Me.LeftGauge.Controls.Add(Me.label_Expiration_date)
        Me.LeftGauge.Controls.Add(Me.label_CurrentHdd)
        Me.LeftGauge.Controls.Add(Me.label_Performance)
        Me.LeftGauge.Gauges.AddRange(New DevExpress.XtraGauges.Base.IGauge() {Me.arcScaleGauge1})
        Me.LeftGauge.Location = New System.Drawing.Point(1, 9)
        Me.LeftGauge.Name = ""
        Me.LeftGauge.Size = New System.Drawing.Size(260, 260)
        Me.LeftGauge.TabIndex = 6
        Me.label_Performance_Value.Location = New System.Drawing.Point(101, 178)
        Me.label_Performance_Value.Name = ""
        Me.label_Performance_Value.Size = New System.Drawing.Size(67, 17)
        Me.label_Performance_Value.TabIndex = 39
        Me.label_Performance_Value.Text = ""
        Me.label_Performance_Value.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.label_Expiration_date.AutoSize = True
        Me.label_Expiration_date.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.label_Expiration_date.Location = New System.Drawing.Point(176, 196)
        Me.label_Expiration_date.Name = ""
        Me.label_Expiration_date.Size = New System.Drawing.Size(67, 13)
        Me.label_Expiration_date.TabIndex = 10
        Me.label_Expiration_date.Text = Translations.Tr("3089", 1322)
        Me.label_CurrentHdd.AutoSize = True
        Me.label_CurrentHdd.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.label_CurrentHdd.Location = New System.Drawing.Point(43, 196)
        Me.label_CurrentHdd.Name = ""
        Me.label_CurrentHdd.Size = New System.Drawing.Size(38, 13)
        Me.label_CurrentHdd.TabIndex = 9
        Me.label_CurrentHdd.Text = Translations.Tr("3089", 1323)
        Me.label_Performance.AutoSize = True
        Me.label_Performance.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.label_Performance.Location = New System.Drawing.Point(95, 48)
        Me.label_Performance.Name = ""
        Me.label_Performance.Size = New System.Drawing.Size(67, 13)
        Me.label_Performance.TabIndex = 8
        Me.label_Performance.Text = Translations.Tr("3089", 1101)
        Me.arcScaleGauge1.BackgroundLayers.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent() {Me.arcScaleBackgroundLayerComponent1, Me.arcScaleBackgroundLayerComponent2})
        Me.arcScaleGauge1.Bounds = New System.Drawing.Rectangle(6, 6, 248, 248)
        Me.arcScaleGauge1.EffectLayers.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleEffectLayerComponent() {Me.arcScaleEffectLayerComponent1})
        Me.arcScaleGauge1.Name = ""
        Me.arcScaleGauge1.Needles.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleNeedleComponent() {Me.arcScaleNeedleComponent1})
        Me.arcScaleGauge1.Scales.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent() {Me.arcScaleComponent1})
        Me.arcScaleBackgroundLayerComponent1.ArcScale = Me.arcScaleComponent1
        Me.arcScaleBackgroundLayerComponent1.Name = ""
        Me.arcScaleBackgroundLayerComponent1.ScaleCenterPos = New DevExpress.XtraGauges.Core.Base.PointF2D(0.5!, 1.85!)
        Me.arcScaleBackgroundLayerComponent1.ShapeType = CType(113, DevExpress.XtraGauges.Core.Model.BackgroundLayerShapeType)
        Me.arcScaleBackgroundLayerComponent1.Size = New System.Drawing.SizeF(240.0!, 98.0!)
        Me.arcScaleBackgroundLayerComponent1.ZOrder = 1000
        Me.arcScaleComponent1.AppearanceTickmarkText.Font = New System.Drawing.Font("", 10.0!)
        Me.arcScaleComponent1.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(125.0!, 250.0!)
        Me.arcScaleComponent1.EndAngle = -49.0!
        Me.arcScaleComponent1.MajorTickCount = 7
        Me.arcScaleComponent1.MajorTickmark.FormatString = ""
        Me.arcScaleComponent1.MajorTickmark.ShapeType = CType(33, DevExpress.XtraGauges.Core.Model.TickmarkShapeType)
        Me.arcScaleComponent1.MajorTickmark.TextOffset = 23.0!
        Me.arcScaleComponent1.MajorTickmark.TextOrientation = CType(3, DevExpress.XtraGauges.Core.Model.LabelOrientation)
        Me.arcScaleComponent1.MaxValue = 100.0!
        Me.arcScaleComponent1.MinorTickmark.ShapeType = CType(32, DevExpress.XtraGauges.Core.Model.TickmarkShapeType)
        Me.arcScaleComponent1.Name = ""
        Me.arcScaleComponent1.RadiusX = 140.0!
        Me.arcScaleComponent1.RadiusY = 140.0!
        Me.arcScaleComponent1.StartAngle = -131.0!
        Me.arcScaleComponent1.Value = 50.0!
        Me.arcScaleBackgroundLayerComponent2.ArcScale = Me.arcScaleComponent1
        Me.arcScaleBackgroundLayerComponent2.Name = ""
        Me.arcScaleBackgroundLayerComponent2.ScaleCenterPos = New DevExpress.XtraGauges.Core.Base.PointF2D(0.5!, 1.76!)
        Me.arcScaleBackgroundLayerComponent2.ShapeType = CType(114, DevExpress.XtraGauges.Core.Model.BackgroundLayerShapeType)
        Me.arcScaleBackgroundLayerComponent2.Size = New System.Drawing.SizeF(250.0!, 106.0!)
        Me.arcScaleBackgroundLayerComponent2.ZOrder = -500
        Me.arcScaleEffectLayerComponent1.ArcScale = Me.arcScaleComponent1
        Me.arcScaleEffectLayerComponent1.Name = ""
        Me.arcScaleEffectLayerComponent1.ScaleCenterPos = New DevExpress.XtraGauges.Core.Base.PointF2D(0.5!, 2.6!)
        Me.arcScaleEffectLayerComponent1.Shader = New DevExpress.XtraGauges.Core.Drawing.OpacityShader("")
        Me.arcScaleEffectLayerComponent1.ShapeType = CType(20, DevExpress.XtraGauges.Core.Model.EffectLayerShapeType)
        Me.arcScaleEffectLayerComponent1.Size = New System.Drawing.SizeF(236.0!, 70.0!)
        Me.arcScaleEffectLayerComponent1.ZOrder = -1000
        Me.arcScaleNeedleComponent1.ArcScale = Me.arcScaleComponent1
        Me.arcScaleNeedleComponent1.EndOffset = -10.0!
        Me.arcScaleNeedleComponent1.Name = ""
        Me.arcScaleNeedleComponent1.ShapeType = CType(26, DevExpress.XtraGauges.Core.Model.NeedleShapeType)
        Me.arcScaleNeedleComponent1.StartOffset = 110.0!
        Me.arcScaleNeedleComponent1.ZOrder = -50
        Me.label_Performance1.AutoSize = True
        Me.label_Performance1.Font = New System.Drawing.Font("", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.label_Performance1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.label_Performance1.Location = New System.Drawing.Point(4, 19)
        Me.label_Performance1.Name = ""
        Me.label_Performance1.Size = New System.Drawing.Size(332, 33)
        Me.label_Performance1.TabIndex = 7
        Me.label_Performance1.Text = Translations.Tr("3089", 1324)
        Me.RightGauge.BackColor = System.Drawing.Color.Transparent
        Me.RightGauge.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RightGauge.Gauges.AddRange(New DevExpress.XtraGauges.Base.IGauge() {Me.linearGauge1})
        Me.RightGauge.Location = New System.Drawing.Point(10, 220)
        Me.RightGauge.Name = ""
        Me.RightGauge.Size = New System.Drawing.Size(102, 148)
        Me.RightGauge.TabIndex = 8
        Me.linearGauge1.BackgroundLayers.AddRange(New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleBackgroundLayerComponent() {Me.linearScaleBackgroundLayerComponent1})
        Me.linearGauge1.Bounds = New System.Drawing.Rectangle(6, 6, 90, 136)
        Me.linearGauge1.Indicators.AddRange(New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent() {Me.stateIndicatorComponent_Very_Slow, Me.stateIndicatorComponent_Slow, Me.stateIndicatorComponent_Std, Me.stateIndicatorComponent_Fast, Me.stateIndicatorComponent_Quick, Me.stateIndicatorComponent_Very_Quick, Me.stateIndicatorComponentVery_Good, Me.stateIndicatorComponentGood, Me.stateIndicatorComponentFair, Me.stateIndicatorComponentCaution})
        Me.linearGauge1.Name = ""
        Me.linearGauge1.Scales.AddRange(New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleComponent() {Me.linearScaleComponent1})
        Me.linearScaleBackgroundLayerComponent1.LinearScale = Me.linearScaleComponent1
        Me.linearScaleBackgroundLayerComponent1.Name = ""
        Me.linearScaleBackgroundLayerComponent1.ScaleEndPos = New DevExpress.XtraGauges.Core.Base.PointF2D(0.5!, 0.1!)
        Me.linearScaleBackgroundLayerComponent1.ScaleStartPos = New DevExpress.XtraGauges.Core.Base.PointF2D(0.5!, 0.9!)
        Me.linearScaleBackgroundLayerComponent1.ShapeType = CType(12, DevExpress.XtraGauges.Core.Model.BackgroundLayerShapeType)
        Me.linearScaleBackgroundLayerComponent1.ZOrder = 1000
        Me.linearScaleComponent1.AppearanceTickmarkText.TextBrush = New DevExpress.XtraGauges.Core.Drawing.SolidBrushObject("")
        Me.linearScaleComponent1.EndPoint = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 225.0!)
        ScaleLabel1.AppearanceText.Font = New System.Drawing.Font("", 12.0!, System.Drawing.FontStyle.Bold)
        ScaleLabel1.AppearanceText.TextBrush = New DevExpress.XtraGauges.Core.Drawing.SolidBrushObject("")
        ScaleLabel1.FormatString = ""
        ScaleLabel1.Name = ""
        ScaleLabel1.Position = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 125.0!)
        ScaleLabel1.Size = New System.Drawing.SizeF(100.0!, 30.0!)
        ScaleLabel1.Text = ""
        ScaleLabel1.TextOrientation = CType(3, DevExpress.XtraGauges.Core.Model.LabelOrientation)
        Me.linearScaleComponent1.Labels.AddRange(New DevExpress.XtraGauges.Core.Model.ILabel() {ScaleLabel1})
        Me.linearScaleComponent1.MajorTickCount = 2
        Me.linearScaleComponent1.MajorTickmark.FormatString = ""
        Me.linearScaleComponent1.MajorTickmark.ShapeOffset = -20.0!
        Me.linearScaleComponent1.MajorTickmark.ShapeType = CType(69, DevExpress.XtraGauges.Core.Model.TickmarkShapeType)
        Me.linearScaleComponent1.MajorTickmark.ShowText = False
        Me.linearScaleComponent1.MajorTickmark.ShowTick = False
        Me.linearScaleComponent1.MajorTickmark.TextOffset = -32.0!
        Me.linearScaleComponent1.MaxValue = 100.0!
        Me.linearScaleComponent1.MinorTickCount = 0
        Me.linearScaleComponent1.MinorTickmark.ShapeOffset = -14.0!
        Me.linearScaleComponent1.MinorTickmark.ShapeType = CType(70, DevExpress.XtraGauges.Core.Model.TickmarkShapeType)
        Me.linearScaleComponent1.MinorTickmark.ShowTick = False
        Me.linearScaleComponent1.Name = ""
        Me.linearScaleComponent1.StartPoint = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 25.0!)
        Me.linearScaleComponent1.Value = 85.0!
        Me.stateIndicatorComponent_Very_Slow.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 225.0!)
        Me.stateIndicatorComponent_Very_Slow.IndicatorScale = Me.linearScaleComponent1
        Me.stateIndicatorComponent_Very_Slow.Name = ""
        Me.stateIndicatorComponent_Very_Slow.Size = New System.Drawing.SizeF(58.5702!, 18.94918!)
        ScaleIndicatorState1.IntervalLength = 100.0!
        ScaleIndicatorState1.Name = ""
        ScaleIndicatorState1.ShapeType = CType(65, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        ScaleIndicatorState1.StartValue = 0.01!
        ScaleIndicatorState2.IntervalLength = 0.0!
        ScaleIndicatorState2.Name = ""
        ScaleIndicatorState2.ShapeType = CType(63, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.stateIndicatorComponent_Very_Slow.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {ScaleIndicatorState1, ScaleIndicatorState2})
        Me.stateIndicatorComponent_Very_Slow.ZOrder = 100
        Me.stateIndicatorComponent_Slow.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 202.7778!)
        Me.stateIndicatorComponent_Slow.IndicatorScale = Me.linearScaleComponent1
        Me.stateIndicatorComponent_Slow.Name = ""
        Me.stateIndicatorComponent_Slow.Size = New System.Drawing.SizeF(58.5702!, 18.94918!)
        ScaleIndicatorState3.IntervalLength = 90.0!
        ScaleIndicatorState3.Name = ""
        ScaleIndicatorState3.ShapeType = CType(65, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        ScaleIndicatorState3.StartValue = 10.0!
        ScaleIndicatorState4.IntervalLength = 10.0!
        ScaleIndicatorState4.Name = ""
        ScaleIndicatorState4.ShapeType = CType(63, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.stateIndicatorComponent_Slow.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {ScaleIndicatorState3, ScaleIndicatorState4})
        Me.stateIndicatorComponent_Slow.ZOrder = 99
        Me.stateIndicatorComponent_Std.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 180.5556!)
        Me.stateIndicatorComponent_Std.IndicatorScale = Me.linearScaleComponent1
        Me.stateIndicatorComponent_Std.Name = ""
        Me.stateIndicatorComponent_Std.Size = New System.Drawing.SizeF(58.5702!, 18.94918!)
        ScaleIndicatorState5.IntervalLength = 80.0!
        ScaleIndicatorState5.Name = ""
        ScaleIndicatorState5.ShapeType = CType(65, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        ScaleIndicatorState5.StartValue = 20.0!
        ScaleIndicatorState6.IntervalLength = 20.0!
        ScaleIndicatorState6.Name = ""
        ScaleIndicatorState6.ShapeType = CType(63, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.stateIndicatorComponent_Std.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {ScaleIndicatorState5, ScaleIndicatorState6})
        Me.stateIndicatorComponent_Std.ZOrder = 98
        Me.stateIndicatorComponent_Fast.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 158.3333!)
        Me.stateIndicatorComponent_Fast.IndicatorScale = Me.linearScaleComponent1
        Me.stateIndicatorComponent_Fast.Name = ""
        Me.stateIndicatorComponent_Fast.Size = New System.Drawing.SizeF(58.5702!, 18.94918!)
        ScaleIndicatorState7.IntervalLength = 70.0!
        ScaleIndicatorState7.Name = ""
        ScaleIndicatorState7.ShapeType = CType(66, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        ScaleIndicatorState7.StartValue = 30.0!
        ScaleIndicatorState8.IntervalLength = 30.0!
        ScaleIndicatorState8.Name = ""
        ScaleIndicatorState8.ShapeType = CType(63, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.stateIndicatorComponent_Fast.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {ScaleIndicatorState7, ScaleIndicatorState8})
        Me.stateIndicatorComponent_Fast.ZOrder = 97
        Me.stateIndicatorComponent_Quick.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 136.1111!)
        Me.stateIndicatorComponent_Quick.IndicatorScale = Me.linearScaleComponent1
        Me.stateIndicatorComponent_Quick.Name = ""
        Me.stateIndicatorComponent_Quick.Size = New System.Drawing.SizeF(58.5702!, 18.94918!)
        ScaleIndicatorState9.IntervalLength = 60.0!
        ScaleIndicatorState9.Name = ""
        ScaleIndicatorState9.ShapeType = CType(66, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        ScaleIndicatorState9.StartValue = 40.0!
        ScaleIndicatorState10.IntervalLength = 40.0!
        ScaleIndicatorState10.Name = ""
        ScaleIndicatorState10.ShapeType = CType(63, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.stateIndicatorComponent_Quick.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {ScaleIndicatorState9, ScaleIndicatorState10})
        Me.stateIndicatorComponent_Quick.ZOrder = 96
        Me.stateIndicatorComponent_Very_Quick.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 113.8889!)
        Me.stateIndicatorComponent_Very_Quick.IndicatorScale = Me.linearScaleComponent1
        Me.stateIndicatorComponent_Very_Quick.Name = ""
        Me.stateIndicatorComponent_Very_Quick.Size = New System.Drawing.SizeF(58.5702!, 18.94918!)
        ScaleIndicatorState11.IntervalLength = 50.0!
        ScaleIndicatorState11.Name = ""
        ScaleIndicatorState11.ShapeType = CType(66, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        ScaleIndicatorState11.StartValue = 50.0!
        ScaleIndicatorState12.IntervalLength = 50.0!
        ScaleIndicatorState12.Name = ""
        ScaleIndicatorState12.ShapeType = CType(63, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.stateIndicatorComponent_Very_Quick.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {ScaleIndicatorState11, ScaleIndicatorState12})
        Me.stateIndicatorComponent_Very_Quick.ZOrder = 95
        Me.stateIndicatorComponentVery_Good.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 91.66667!)
        Me.stateIndicatorComponentVery_Good.IndicatorScale = Me.linearScaleComponent1
        Me.stateIndicatorComponentVery_Good.Name = ""
        Me.stateIndicatorComponentVery_Good.Size = New System.Drawing.SizeF(58.5702!, 18.94918!)
        ScaleIndicatorState13.IntervalLength = 40.0!
        ScaleIndicatorState13.Name = ""
        ScaleIndicatorState13.ShapeType = CType(67, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        ScaleIndicatorState13.StartValue = 60.0!
        ScaleIndicatorState14.IntervalLength = 60.0!
        ScaleIndicatorState14.Name = ""
        ScaleIndicatorState14.ShapeType = CType(63, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.stateIndicatorComponentVery_Good.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {ScaleIndicatorState13, ScaleIndicatorState14})
        Me.stateIndicatorComponentVery_Good.ZOrder = 94
        Me.stateIndicatorComponentGood.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 69.44444!)
        Me.stateIndicatorComponentGood.IndicatorScale = Me.linearScaleComponent1
        Me.stateIndicatorComponentGood.Name = ""
        Me.stateIndicatorComponentGood.Size = New System.Drawing.SizeF(58.5702!, 18.94918!)
        ScaleIndicatorState15.IntervalLength = 30.0!
        ScaleIndicatorState15.Name = ""
        ScaleIndicatorState15.ShapeType = CType(67, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        ScaleIndicatorState15.StartValue = 70.0!
        ScaleIndicatorState16.IntervalLength = 70.0!
        ScaleIndicatorState16.Name = ""
        ScaleIndicatorState16.ShapeType = CType(63, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.stateIndicatorComponentGood.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {ScaleIndicatorState15, ScaleIndicatorState16})
        Me.stateIndicatorComponentGood.ZOrder = 93
        Me.stateIndicatorComponentFair.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 47.22222!)
        Me.stateIndicatorComponentFair.IndicatorScale = Me.linearScaleComponent1
        Me.stateIndicatorComponentFair.Name = ""
        Me.stateIndicatorComponentFair.Size = New System.Drawing.SizeF(58.5702!, 18.94918!)
        ScaleIndicatorState17.IntervalLength = 20.0!
        ScaleIndicatorState17.Name = ""
        ScaleIndicatorState17.ShapeType = CType(67, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        ScaleIndicatorState17.StartValue = 80.0!
        ScaleIndicatorState18.IntervalLength = 80.0!
        ScaleIndicatorState18.Name = ""
        ScaleIndicatorState18.ShapeType = CType(63, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.stateIndicatorComponentFair.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {ScaleIndicatorState17, ScaleIndicatorState18})
        Me.stateIndicatorComponentFair.ZOrder = 92
        Me.stateIndicatorComponentCaution.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 25.0!)
        Me.stateIndicatorComponentCaution.IndicatorScale = Me.linearScaleComponent1
        Me.stateIndicatorComponentCaution.Name = ""
        Me.stateIndicatorComponentCaution.Size = New System.Drawing.SizeF(58.5702!, 18.94918!)
        ScaleIndicatorState19.IntervalLength = 10.0!
        ScaleIndicatorState19.Name = ""
        ScaleIndicatorState19.ShapeType = CType(67, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        ScaleIndicatorState19.StartValue = 90.0!
        ScaleIndicatorState20.IntervalLength = 90.0!
        ScaleIndicatorState20.Name = ""
        ScaleIndicatorState20.ShapeType = CType(63, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.stateIndicatorComponentCaution.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {ScaleIndicatorState19, ScaleIndicatorState20})
        Me.stateIndicatorComponentCaution.ZOrder = 91
        Me.CenterGauge.AutoLayout = False
        Me.CenterGauge.BackColor = System.Drawing.Color.Transparent
        Me.CenterGauge.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.CenterGauge.Gauges.AddRange(New DevExpress.XtraGauges.Base.IGauge() {Me.linearGauge2})
        Me.CenterGauge.Location = New System.Drawing.Point(159, 220)
        Me.CenterGauge.Name = ""
        Me.CenterGauge.Size = New System.Drawing.Size(102, 148)
        Me.CenterGauge.TabIndex = 9
        Me.linearGauge2.BackgroundLayers.AddRange(New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleBackgroundLayerComponent() {Me.linearScaleBackgroundLayerComponent2})
        Me.linearGauge2.Bounds = New System.Drawing.Rectangle(6, 6, 90, 140)
        Me.linearGauge2.Levels.AddRange(New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleLevelComponent() {Me.linearScaleLevelComponent1})
        Me.linearGauge2.Name = ""
        Me.linearGauge2.Scales.AddRange(New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleComponent() {Me.linearScaleComponent2, Me.linearScaleComponent3})
        Me.linearScaleBackgroundLayerComponent2.LinearScale = Me.linearScaleComponent2
        Me.linearScaleBackgroundLayerComponent2.Name = ""
        Me.linearScaleBackgroundLayerComponent2.ScaleEndPos = New DevExpress.XtraGauges.Core.Base.PointF2D(0.5075!, 0.08!)
        Me.linearScaleBackgroundLayerComponent2.ScaleStartPos = New DevExpress.XtraGauges.Core.Base.PointF2D(0.5075!, 0.92!)
        Me.linearScaleBackgroundLayerComponent2.ShapeType = CType(9, DevExpress.XtraGauges.Core.Model.BackgroundLayerShapeType)
        Me.linearScaleBackgroundLayerComponent2.ZOrder = 1000
        Me.linearScaleComponent2.AppearanceTickmarkText.TextBrush = New DevExpress.XtraGauges.Core.Drawing.SolidBrushObject("")
        Me.linearScaleComponent2.EndPoint = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 20.0!)
        Me.linearScaleComponent2.MajorTickCount = 6
        Me.linearScaleComponent2.MajorTickmark.FormatString = ""
        Me.linearScaleComponent2.MajorTickmark.ShapeOffset = 6.0!
        Me.linearScaleComponent2.MajorTickmark.ShapeType = CType(96, DevExpress.XtraGauges.Core.Model.TickmarkShapeType)
        Me.linearScaleComponent2.MajorTickmark.TextOffset = 35.0!
        Me.linearScaleComponent2.MaxValue = 212.0!
        Me.linearScaleComponent2.MinorTickCount = 4
        Me.linearScaleComponent2.MinorTickmark.ShapeOffset = 6.0!
        Me.linearScaleComponent2.MinorTickmark.ShapeType = CType(95, DevExpress.XtraGauges.Core.Model.TickmarkShapeType)
        Me.linearScaleComponent2.MinValue = 32.0!
        Me.linearScaleComponent2.Name = ""
        Me.linearScaleComponent2.StartPoint = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 230.0!)
        Me.linearScaleComponent2.Value = 32.0!
        Me.linearScaleLevelComponent1.LinearScale = Me.linearScaleComponent3
        Me.linearScaleLevelComponent1.Name = ""
        Me.linearScaleLevelComponent1.ShapeType = CType(1, DevExpress.XtraGauges.Core.Model.LevelShapeSetType)
        Me.linearScaleLevelComponent1.ZOrder = -50
        Me.linearScaleComponent3.AppearanceTickmarkText.TextBrush = New DevExpress.XtraGauges.Core.Drawing.SolidBrushObject("")
        Me.linearScaleComponent3.EndPoint = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 20.0!)
        Me.linearScaleComponent3.MajorTickCount = 6
        Me.linearScaleComponent3.MajorTickmark.FormatString = ""
        Me.linearScaleComponent3.MajorTickmark.ShapeOffset = -18.0!
        Me.linearScaleComponent3.MajorTickmark.ShapeType = CType(97, DevExpress.XtraGauges.Core.Model.TickmarkShapeType)
        Me.linearScaleComponent3.MajorTickmark.TextOffset = -32.0!
        Me.linearScaleComponent3.MaxValue = 100.0!
        Me.linearScaleComponent3.MinorTickCount = 4
        Me.linearScaleComponent3.MinorTickmark.ShapeOffset = -12.0!
        Me.linearScaleComponent3.MinorTickmark.ShapeType = CType(98, DevExpress.XtraGauges.Core.Model.TickmarkShapeType)
        Me.linearScaleComponent3.Name = ""
        Me.linearScaleComponent3.StartPoint = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 230.0!)
        Me.linearScaleComponent3.Value = 30.0!
        Me.textBox_Expiration_date.Location = New System.Drawing.Point(359, 57)
        Me.textBox_Expiration_date.Name = ""
        Me.textBox_Expiration_date.ReadOnly = True
        Me.textBox_Expiration_date.Size = New System.Drawing.Size(193, 20)
        Me.textBox_Expiration_date.TabIndex = 10
        Me.textBox_Expiration_date.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.textBox_Expiration_date.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.label_Model.Location = New System.Drawing.Point(267, 57)
        Me.label_Model.Name = ""
        Me.label_Model.Size = New System.Drawing.Size(86, 20)
        Me.label_Model.TabIndex = 11
        Me.label_Model.Text = Translations.Tr("3089", 1326)
        Me.label_Model.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label_FirmWare.Location = New System.Drawing.Point(267, 83)
        Me.label_FirmWare.Name = ""
        Me.label_FirmWare.Size = New System.Drawing.Size(86, 20)
        Me.label_FirmWare.TabIndex = 13
        Me.label_FirmWare.Text = Translations.Tr("3089", 1327)
        Me.label_FirmWare.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.textBox_Model.Location = New System.Drawing.Point(359, 83)
        Me.textBox_Model.Name = ""
        Me.textBox_Model.ReadOnly = True
        Me.textBox_Model.Size = New System.Drawing.Size(193, 20)
        Me.textBox_Model.TabIndex = 12
        Me.textBox_Model.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.textBox_Model.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.label_Size.Location = New System.Drawing.Point(267, 109)
        Me.label_Size.Name = ""
        Me.label_Size.Size = New System.Drawing.Size(86, 20)
        Me.label_Size.TabIndex = 15
        Me.label_Size.Text = Translations.Tr("3089", 1328)
        Me.label_Size.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.textBox_Size.Location = New System.Drawing.Point(359, 109)
        Me.textBox_Size.Name = ""
        Me.textBox_Size.ReadOnly = True
        Me.textBox_Size.Size = New System.Drawing.Size(193, 20)
        Me.textBox_Size.TabIndex = 14
        Me.textBox_Size.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.textBox_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.label_Serial_number.Location = New System.Drawing.Point(267, 135)
        Me.label_Serial_number.Name = ""
        Me.label_Serial_number.Size = New System.Drawing.Size(86, 20)
        Me.label_Serial_number.TabIndex = 17
        Me.label_Serial_number.Text = Translations.Tr("3089", 1329)
        Me.label_Serial_number.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.textBox_FirmWare.Location = New System.Drawing.Point(359, 135)
        Me.textBox_FirmWare.Name = ""
        Me.textBox_FirmWare.ReadOnly = True
        Me.textBox_FirmWare.Size = New System.Drawing.Size(193, 20)
        Me.textBox_FirmWare.TabIndex = 16
        Me.textBox_FirmWare.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.textBox_FirmWare.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.label_Transfer_mode.Location = New System.Drawing.Point(267, 161)
        Me.label_Transfer_mode.Name = ""
        Me.label_Transfer_mode.Size = New System.Drawing.Size(86, 20)
        Me.label_Transfer_mode.TabIndex = 19
        Me.label_Transfer_mode.Text = Translations.Tr("3089", 1330)
        Me.label_Transfer_mode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.textBox_Serial_number.Location = New System.Drawing.Point(359, 161)
        Me.textBox_Serial_number.Name = ""
        Me.textBox_Serial_number.ReadOnly = True
        Me.textBox_Serial_number.Size = New System.Drawing.Size(193, 20)
        Me.textBox_Serial_number.TabIndex = 18
        Me.textBox_Serial_number.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.textBox_Serial_number.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.label_Volume.Location = New System.Drawing.Point(267, 187)
        Me.label_Volume.Name = ""
        Me.label_Volume.Size = New System.Drawing.Size(86, 20)
        Me.label_Volume.TabIndex = 21
        Me.label_Volume.Text = Translations.Tr("3089", 1331)
        Me.label_Volume.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.textBox_Transfer_mode.Location = New System.Drawing.Point(359, 187)
        Me.textBox_Transfer_mode.Name = ""
        Me.textBox_Transfer_mode.ReadOnly = True
        Me.textBox_Transfer_mode.Size = New System.Drawing.Size(193, 20)
        Me.textBox_Transfer_mode.TabIndex = 20
        Me.textBox_Transfer_mode.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.textBox_Transfer_mode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.label_Version.Location = New System.Drawing.Point(267, 213)
        Me.label_Version.Name = ""
        Me.label_Version.Size = New System.Drawing.Size(86, 20)
        Me.label_Version.TabIndex = 23
        Me.label_Version.Text = Translations.Tr("3089", 1332)
        Me.label_Version.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.textBox_Volume.Location = New System.Drawing.Point(359, 213)
        Me.textBox_Volume.Name = ""
        Me.textBox_Volume.ReadOnly = True
        Me.textBox_Volume.Size = New System.Drawing.Size(193, 20)
        Me.textBox_Volume.TabIndex = 22
        Me.textBox_Volume.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.textBox_Volume.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.label_Last_upd_date.Location = New System.Drawing.Point(267, 239)
        Me.label_Last_upd_date.Name = ""
        Me.label_Last_upd_date.Size = New System.Drawing.Size(86, 20)
        Me.label_Last_upd_date.TabIndex = 25
        Me.label_Last_upd_date.Text = Translations.Tr("3089", 1333)
        Me.label_Last_upd_date.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.textBox_Version.Location = New System.Drawing.Point(359, 239)
        Me.textBox_Version.Name = ""
        Me.textBox_Version.ReadOnly = True
        Me.textBox_Version.Size = New System.Drawing.Size(193, 20)
        Me.textBox_Version.TabIndex = 24
        Me.textBox_Version.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.textBox_Version.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.label_Temperature.Location = New System.Drawing.Point(267, 343)
        Me.label_Temperature.Name = ""
        Me.label_Temperature.Size = New System.Drawing.Size(86, 20)
        Me.label_Temperature.TabIndex = 27
        Me.label_Temperature.Text = Translations.Tr("3089", 1334)
        Me.label_Temperature.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.textBox_Last_upd_date.Location = New System.Drawing.Point(359, 265)
        Me.textBox_Last_upd_date.Name = ""
        Me.textBox_Last_upd_date.ReadOnly = True
        Me.textBox_Last_upd_date.Size = New System.Drawing.Size(193, 20)
        Me.textBox_Last_upd_date.TabIndex = 26
        Me.textBox_Last_upd_date.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.textBox_Last_upd_date.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.label_Buffer_size.Location = New System.Drawing.Point(267, 291)
        Me.label_Buffer_size.Name = ""
        Me.label_Buffer_size.Size = New System.Drawing.Size(86, 20)
        Me.label_Buffer_size.TabIndex = 29
        Me.label_Buffer_size.Text = Translations.Tr("3089", 1335)
        Me.label_Buffer_size.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.textBox_Buffer_size.Location = New System.Drawing.Point(359, 291)
        Me.textBox_Buffer_size.Name = ""
        Me.textBox_Buffer_size.ReadOnly = True
        Me.textBox_Buffer_size.Size = New System.Drawing.Size(193, 20)
        Me.textBox_Buffer_size.TabIndex = 28
        Me.textBox_Buffer_size.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.textBox_Buffer_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.label_Hour_of_work.Location = New System.Drawing.Point(267, 317)
        Me.label_Hour_of_work.Name = ""
        Me.label_Hour_of_work.Size = New System.Drawing.Size(86, 20)
        Me.label_Hour_of_work.TabIndex = 31
        Me.label_Hour_of_work.Text = Translations.Tr("3089", 1336)
        Me.label_Hour_of_work.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.textBox_Hour_of_work.Location = New System.Drawing.Point(359, 317)
        Me.textBox_Hour_of_work.Name = ""
        Me.textBox_Hour_of_work.ReadOnly = True
        Me.textBox_Hour_of_work.Size = New System.Drawing.Size(193, 20)
        Me.textBox_Hour_of_work.TabIndex = 30
        Me.textBox_Hour_of_work.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.textBox_Hour_of_work.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.label_Features.Location = New System.Drawing.Point(267, 265)
        Me.label_Features.Name = ""
        Me.label_Features.Size = New System.Drawing.Size(86, 20)
        Me.label_Features.TabIndex = 33
        Me.label_Features.Text = Translations.Tr("3089", 1337)
        Me.label_Features.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.textBox_Features.Location = New System.Drawing.Point(359, 343)
        Me.textBox_Features.Name = ""
        Me.textBox_Features.ReadOnly = True
        Me.textBox_Features.Size = New System.Drawing.Size(193, 20)
        Me.textBox_Features.TabIndex = 32
        Me.textBox_Features.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.textBox_Features.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.dataGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dataGrid.Location = New System.Drawing.Point(558, 57)
        Me.dataGrid.LookAndFeel.SkinName = ""
        Me.dataGrid.LookAndFeel.UseDefaultLookAndFeel = False
        Me.dataGrid.MainView = Me.dataGrid_dataView
        Me.dataGrid.Name = ""
        Me.dataGrid.Size = New System.Drawing.Size(295, 381)
        Me.dataGrid.TabIndex = 34
        Me.dataGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.dataGrid_dataView})
        Me.dataGrid_dataView.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(221, 236, 254)
        Me.dataGrid_dataView.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(132, 171, 228)
        Me.dataGrid_dataView.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(221, 236, 254)
        Me.dataGrid_dataView.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.dataGrid_dataView.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.dataGrid_dataView.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.dataGrid_dataView.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.dataGrid_dataView.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(247, 251, 255)
        Me.dataGrid_dataView.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(154, 190, 243)
        Me.dataGrid_dataView.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(247, 251, 255)
        Me.dataGrid_dataView.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.dataGrid_dataView.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.dataGrid_dataView.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.dataGrid_dataView.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.dataGrid_dataView.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.dataGrid_dataView.Appearance.Empty.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(231, 242, 254)
        Me.dataGrid_dataView.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.dataGrid_dataView.Appearance.EvenRow.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.EvenRow.Options.UseForeColor = True
        Me.dataGrid_dataView.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(221, 236, 254)
        Me.dataGrid_dataView.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(132, 171, 228)
        Me.dataGrid_dataView.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(221, 236, 254)
        Me.dataGrid_dataView.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.dataGrid_dataView.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.dataGrid_dataView.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.dataGrid_dataView.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.dataGrid_dataView.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(62, 109, 185)
        Me.dataGrid_dataView.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.dataGrid_dataView.Appearance.FilterPanel.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.FilterPanel.Options.UseForeColor = True
        Me.dataGrid_dataView.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(59, 97, 156)
        Me.dataGrid_dataView.Appearance.FixedLine.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.dataGrid_dataView.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.dataGrid_dataView.Appearance.FocusedCell.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.FocusedCell.Options.UseForeColor = True
        Me.dataGrid_dataView.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(49, 106, 197)
        Me.dataGrid_dataView.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.dataGrid_dataView.Appearance.FocusedRow.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.FocusedRow.Options.UseForeColor = True
        Me.dataGrid_dataView.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(221, 236, 254)
        Me.dataGrid_dataView.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(132, 171, 228)
        Me.dataGrid_dataView.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(221, 236, 254)
        Me.dataGrid_dataView.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.dataGrid_dataView.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.dataGrid_dataView.Appearance.FooterPanel.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.dataGrid_dataView.Appearance.FooterPanel.Options.UseForeColor = True
        Me.dataGrid_dataView.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(193, 216, 247)
        Me.dataGrid_dataView.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(193, 216, 247)
        Me.dataGrid_dataView.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.dataGrid_dataView.Appearance.GroupButton.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.GroupButton.Options.UseBorderColor = True
        Me.dataGrid_dataView.Appearance.GroupButton.Options.UseForeColor = True
        Me.dataGrid_dataView.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(193, 216, 247)
        Me.dataGrid_dataView.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(193, 216, 247)
        Me.dataGrid_dataView.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.dataGrid_dataView.Appearance.GroupFooter.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.dataGrid_dataView.Appearance.GroupFooter.Options.UseForeColor = True
        Me.dataGrid_dataView.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(62, 109, 185)
        Me.dataGrid_dataView.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(221, 236, 254)
        Me.dataGrid_dataView.Appearance.GroupPanel.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.GroupPanel.Options.UseForeColor = True
        Me.dataGrid_dataView.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(193, 216, 247)
        Me.dataGrid_dataView.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(193, 216, 247)
        Me.dataGrid_dataView.Appearance.GroupRow.Font = New System.Drawing.Font("", 8.0!, System.Drawing.FontStyle.Bold)
        Me.dataGrid_dataView.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.dataGrid_dataView.Appearance.GroupRow.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.GroupRow.Options.UseBorderColor = True
        Me.dataGrid_dataView.Appearance.GroupRow.Options.UseFont = True
        Me.dataGrid_dataView.Appearance.GroupRow.Options.UseForeColor = True
        Me.dataGrid_dataView.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(221, 236, 254)
        Me.dataGrid_dataView.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(132, 171, 228)
        Me.dataGrid_dataView.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(221, 236, 254)
        Me.dataGrid_dataView.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.dataGrid_dataView.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.dataGrid_dataView.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.dataGrid_dataView.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.dataGrid_dataView.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(106, 153, 228)
        Me.dataGrid_dataView.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(208, 224, 251)
        Me.dataGrid_dataView.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.dataGrid_dataView.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(99, 127, 196)
        Me.dataGrid_dataView.Appearance.HorzLine.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.dataGrid_dataView.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.dataGrid_dataView.Appearance.OddRow.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.OddRow.Options.UseForeColor = True
        Me.dataGrid_dataView.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(249, 252, 255)
        Me.dataGrid_dataView.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(88, 129, 185)
        Me.dataGrid_dataView.Appearance.Preview.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.Preview.Options.UseForeColor = True
        Me.dataGrid_dataView.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.dataGrid_dataView.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.dataGrid_dataView.Appearance.Row.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.Row.Options.UseForeColor = True
        Me.dataGrid_dataView.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.dataGrid_dataView.Appearance.RowSeparator.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(69, 126, 217)
        Me.dataGrid_dataView.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.dataGrid_dataView.Appearance.SelectedRow.Options.UseBackColor = True
        Me.dataGrid_dataView.Appearance.SelectedRow.Options.UseForeColor = True
        Me.dataGrid_dataView.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(99, 127, 196)
        Me.dataGrid_dataView.Appearance.VertLine.Options.UseBackColor = True
        Me.dataGrid_dataView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.id, Me.colName, Me.colValue, Me.colMaxValue, Me.colWorstValue, Me.colThreshold, Me.colDescription})
        Me.dataGrid_dataView.FocusRectStyle = CType(1, DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle)
        Me.dataGrid_dataView.GridControl = Me.dataGrid
        Me.dataGrid_dataView.Name = ""
        Me.dataGrid_dataView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.dataGrid_dataView.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.dataGrid_dataView.OptionsSelection.EnableAppearanceHideSelection = False
        Me.dataGrid_dataView.OptionsSelection.UseIndicatorForSelection = False
        Me.dataGrid_dataView.OptionsView.EnableAppearanceEvenRow = True
        Me.dataGrid_dataView.OptionsView.EnableAppearanceOddRow = True
        Me.dataGrid_dataView.OptionsView.ShowGroupPanel = False
        Me.dataGrid_dataView.PaintStyleName = ""
        Me.id.AppearanceCell.ForeColor = System.Drawing.Color.Navy
        Me.id.AppearanceCell.Options.UseForeColor = True
        Me.id.AppearanceHeader.BorderColor = System.Drawing.Color.Transparent
        Me.id.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.id.AppearanceHeader.Options.UseBorderColor = True
        Me.id.AppearanceHeader.Options.UseForeColor = True
        Me.id.Caption = Translations.Tr("3089", 1319)
        Me.id.FieldName = Translations.Tr("3089", 1319)
        Me.id.Name = Translations.Tr("3089", 1319)
        Me.id.OptionsColumn.AllowEdit = False
        Me.id.OptionsColumn.FixedWidth = True
        Me.id.OptionsColumn.ReadOnly = True
        Me.id.OptionsFilter.AllowAutoFilter = False
        Me.id.OptionsFilter.AllowFilter = False
        Me.id.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.id.UnboundType = DevExpress.Data.UnboundColumnType.String
        Me.id.Visible = True
        Me.id.VisibleIndex = 0
        Me.id.Width = 33
        Me.colName.AppearanceCell.ForeColor = System.Drawing.Color.Navy
        Me.colName.AppearanceCell.Options.UseForeColor = True
        Me.colName.AppearanceHeader.BorderColor = System.Drawing.Color.Transparent
        Me.colName.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.colName.AppearanceHeader.Options.UseBorderColor = True
        Me.colName.AppearanceHeader.Options.UseForeColor = True
        Me.colName.Caption = Translations.Tr("3089", 1251)
        Me.colName.FieldName = ""
        Me.colName.Name = ""
        Me.colName.OptionsColumn.AllowEdit = False
        Me.colName.OptionsColumn.FixedWidth = True
        Me.colName.OptionsColumn.ReadOnly = True
        Me.colName.OptionsFilter.AllowAutoFilter = False
        Me.colName.OptionsFilter.AllowFilter = False
        Me.colName.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.colName.UnboundType = DevExpress.Data.UnboundColumnType.String
        Me.colName.Visible = True
        Me.colName.VisibleIndex = 1
        Me.colName.Width = 250
        Me.colValue.AppearanceCell.ForeColor = System.Drawing.Color.Navy
        Me.colValue.AppearanceCell.Options.UseForeColor = True
        Me.colValue.AppearanceHeader.BorderColor = System.Drawing.Color.Transparent
        Me.colValue.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.colValue.AppearanceHeader.Options.UseBorderColor = True
        Me.colValue.AppearanceHeader.Options.UseForeColor = True
        Me.colValue.Caption = Translations.Tr("3089", 1338)
        Me.colValue.FieldName = ""
        Me.colValue.Name = ""
        Me.colValue.OptionsColumn.AllowEdit = False
        Me.colValue.OptionsColumn.FixedWidth = True
        Me.colValue.OptionsColumn.ReadOnly = True
        Me.colValue.OptionsFilter.AllowAutoFilter = False
        Me.colValue.OptionsFilter.AllowFilter = False
        Me.colValue.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.colValue.UnboundType = DevExpress.Data.UnboundColumnType.String
        Me.colValue.Visible = True
        Me.colValue.VisibleIndex = 2
        Me.colValue.Width = 50
        Me.colMaxValue.AppearanceCell.ForeColor = System.Drawing.Color.Navy
        Me.colMaxValue.AppearanceCell.Options.UseForeColor = True
        Me.colMaxValue.AppearanceHeader.BorderColor = System.Drawing.Color.Transparent
        Me.colMaxValue.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.colMaxValue.AppearanceHeader.Options.UseBorderColor = True
        Me.colMaxValue.AppearanceHeader.Options.UseForeColor = True
        Me.colMaxValue.Caption = Translations.Tr("3089", 2577)
        Me.colMaxValue.FieldName = ""
        Me.colMaxValue.Name = ""
        Me.colMaxValue.OptionsColumn.AllowEdit = False
        Me.colMaxValue.OptionsColumn.FixedWidth = True
        Me.colMaxValue.OptionsColumn.ReadOnly = True
        Me.colMaxValue.OptionsFilter.AllowAutoFilter = False
        Me.colMaxValue.OptionsFilter.AllowFilter = False
        Me.colMaxValue.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.colMaxValue.UnboundType = DevExpress.Data.UnboundColumnType.String
        Me.colMaxValue.Visible = True
        Me.colMaxValue.VisibleIndex = 3
        Me.colWorstValue.AppearanceCell.ForeColor = System.Drawing.Color.Navy
        Me.colWorstValue.AppearanceCell.Options.UseForeColor = True
        Me.colWorstValue.AppearanceHeader.BorderColor = System.Drawing.Color.Transparent
        Me.colWorstValue.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.colWorstValue.AppearanceHeader.Options.UseBorderColor = True
        Me.colWorstValue.AppearanceHeader.Options.UseForeColor = True
        Me.colWorstValue.Caption = Translations.Tr("3089", 1339)
        Me.colWorstValue.FieldName = ""
        Me.colWorstValue.Name = ""
        Me.colWorstValue.OptionsColumn.AllowEdit = False
        Me.colWorstValue.OptionsColumn.FixedWidth = True
        Me.colWorstValue.OptionsColumn.ReadOnly = True
        Me.colWorstValue.OptionsFilter.AllowAutoFilter = False
        Me.colWorstValue.OptionsFilter.AllowFilter = False
        Me.colWorstValue.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.colWorstValue.UnboundType = DevExpress.Data.UnboundColumnType.String
        Me.colWorstValue.Visible = True
        Me.colWorstValue.VisibleIndex = 4
        Me.colThreshold.AppearanceCell.ForeColor = System.Drawing.Color.Navy
        Me.colThreshold.AppearanceCell.Options.UseForeColor = True
        Me.colThreshold.AppearanceHeader.BorderColor = System.Drawing.Color.Transparent
        Me.colThreshold.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.colThreshold.AppearanceHeader.Options.UseBorderColor = True
        Me.colThreshold.AppearanceHeader.Options.UseForeColor = True
        Me.colThreshold.Caption = Translations.Tr("3089", 1320)
        Me.colThreshold.FieldName = Translations.Tr("3089", 1320)
        Me.colThreshold.Name = Translations.Tr("3089", 1320)
        Me.colThreshold.OptionsColumn.AllowEdit = False
        Me.colThreshold.OptionsColumn.FixedWidth = True
        Me.colThreshold.OptionsColumn.ReadOnly = True
        Me.colThreshold.OptionsFilter.AllowAutoFilter = False
        Me.colThreshold.OptionsFilter.AllowFilter = False
        Me.colThreshold.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.colThreshold.UnboundType = DevExpress.Data.UnboundColumnType.String
        Me.colThreshold.Visible = True
        Me.colThreshold.VisibleIndex = 5
        Me.colDescription.Caption = Translations.Tr("3089", 1223)
        Me.colDescription.FieldName = ""
        Me.colDescription.Name = ""
        Me.colDescription.UnboundType = DevExpress.Data.UnboundColumnType.String
        Me.texbox_DataNotAvail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.texbox_DataNotAvail.AutoEllipsis = True
        Me.texbox_DataNotAvail.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.texbox_DataNotAvail.Location = New System.Drawing.Point(3, 453)
        Me.texbox_DataNotAvail.Name = ""
        Me.texbox_DataNotAvail.Size = New System.Drawing.Size(850, 75)
        Me.texbox_DataNotAvail.TabIndex = 35
        Me.texbox_DataNotAvail.Text = Translations.Tr("3089", 1340)
        Me.rightLabelSecondColor.AutoSize = True
        Me.rightLabelSecondColor.ForeColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.rightLabelSecondColor.Location = New System.Drawing.Point(555, 41)
        Me.rightLabelSecondColor.Name = ""
        Me.rightLabelSecondColor.Size = New System.Drawing.Size(51, 13)
        Me.rightLabelSecondColor.TabIndex = 11
        Me.rightLabelSecondColor.Text = Translations.Tr("3089", 1341)
        Me.label_Temperature_Value.Location = New System.Drawing.Point(180, 371)
        Me.label_Temperature_Value.Name = ""
        Me.label_Temperature_Value.Size = New System.Drawing.Size(64, 17)
        Me.label_Temperature_Value.TabIndex = 37
        Me.label_Temperature_Value.Text = ""
        Me.label_Temperature_Value.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.label_Reliability_Value.Location = New System.Drawing.Point(30, 371)
        Me.label_Reliability_Value.Name = ""
        Me.label_Reliability_Value.Size = New System.Drawing.Size(67, 17)
        Me.label_Reliability_Value.TabIndex = 38
        Me.label_Reliability_Value.Text = ""
        Me.label_Reliability_Value.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.rightLabelSecondColor)
        Me.Controls.Add(Me.texbox_DataNotAvail)
        Me.Controls.Add(Me.dataGrid)
        Me.Controls.Add(Me.label_Performance1)
        Me.Controls.Add(Me.label_Features)
        Me.Controls.Add(Me.textBox_Features)
        Me.Controls.Add(Me.label_Hour_of_work)
        Me.Controls.Add(Me.textBox_Hour_of_work)
        Me.Controls.Add(Me.label_Buffer_size)
        Me.Controls.Add(Me.textBox_Buffer_size)
        Me.Controls.Add(Me.label_Temperature)
        Me.Controls.Add(Me.textBox_Last_upd_date)
        Me.Controls.Add(Me.label_Last_upd_date)
        Me.Controls.Add(Me.textBox_Version)
        Me.Controls.Add(Me.label_Version)
        Me.Controls.Add(Me.textBox_Volume)
        Me.Controls.Add(Me.label_Volume)
        Me.Controls.Add(Me.textBox_Transfer_mode)
        Me.Controls.Add(Me.label_Transfer_mode)
        Me.Controls.Add(Me.textBox_Serial_number)
        Me.Controls.Add(Me.label_Serial_number)
        Me.Controls.Add(Me.textBox_FirmWare)
        Me.Controls.Add(Me.label_Size)
        Me.Controls.Add(Me.textBox_Size)
        Me.Controls.Add(Me.label_FirmWare)
        Me.Controls.Add(Me.textBox_Model)
        Me.Controls.Add(Me.label_Model)
        Me.Controls.Add(Me.textBox_Expiration_date)
        Me.Controls.Add(Me.CenterGauge)
        Me.Controls.Add(Me.RightGauge)
        Me.Controls.Add(Me.LeftGauge)
        Me.Controls.Add(Me.label_Reliability_Value)
        Me.Controls.Add(Me.label_Temperature_Value)
        Me.Name = ""
        Me.Size = New System.Drawing.Size(856, 528)
        Me.Controls.SetChildIndex(Me.label_Temperature_Value, 0)
        Me.Controls.SetChildIndex(Me.label_Reliability_Value, 0)
        Me.Controls.SetChildIndex(Me.LeftGauge, 0)
        Me.Controls.SetChildIndex(Me.RightGauge, 0)
        Me.Controls.SetChildIndex(Me.CenterGauge, 0)
        Me.Controls.SetChildIndex(Me.textBox_Expiration_date, 0)
        Me.Controls.SetChildIndex(Me.label_Model, 0)
        Me.Controls.SetChildIndex(Me.textBox_Model, 0)
        Me.Controls.SetChildIndex(Me.label_FirmWare, 0)
        Me.Controls.SetChildIndex(Me.textBox_Size, 0)
        Me.Controls.SetChildIndex(Me.label_Size, 0)
        Me.Controls.SetChildIndex(Me.textBox_FirmWare, 0)
        Me.Controls.SetChildIndex(Me.label_Serial_number, 0)
        Me.Controls.SetChildIndex(Me.textBox_Serial_number, 0)
        Me.Controls.SetChildIndex(Me.label_Transfer_mode, 0)
        Me.Controls.SetChildIndex(Me.textBox_Transfer_mode, 0)
        Me.Controls.SetChildIndex(Me.label_Volume, 0)
        Me.Controls.SetChildIndex(Me.textBox_Volume, 0)
        Me.Controls.SetChildIndex(Me.label_Version, 0)
        Me.Controls.SetChildIndex(Me.textBox_Version, 0)
        Me.Controls.SetChildIndex(Me.label_Last_upd_date, 0)
        Me.Controls.SetChildIndex(Me.textBox_Last_upd_date, 0)
        Me.Controls.SetChildIndex(Me.label_Temperature, 0)
        Me.Controls.SetChildIndex(Me.textBox_Buffer_size, 0)
        Me.Controls.SetChildIndex(Me.label_Buffer_size, 0)
        Me.Controls.SetChildIndex(Me.textBox_Hour_of_work, 0)
        Me.Controls.SetChildIndex(Me.label_Hour_of_work, 0)
        Me.Controls.SetChildIndex(Me.textBox_Features, 0)
        Me.Controls.SetChildIndex(Me.label_Features, 0)
        Me.Controls.SetChildIndex(Me._titleLabel, 0)
        Me.Controls.SetChildIndex(Me.label_Performance1, 0)
        Me.Controls.SetChildIndex(Me.dataGrid, 0)
        Me.Controls.SetChildIndex(Me.texbox_DataNotAvail, 0)
        Me.Controls.SetChildIndex(Me.rightLabelSecondColor, 0)
        Me.LeftGauge.ResumeLayout(False)
        Me.LeftGauge.PerformLayout()
        CType(Me.arcScaleGauge1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.arcScaleBackgroundLayerComponent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.arcScaleComponent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.arcScaleBackgroundLayerComponent2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.arcScaleEffectLayerComponent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.arcScaleNeedleComponent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.linearGauge1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.linearScaleBackgroundLayerComponent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.linearScaleComponent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stateIndicatorComponent_Very_Slow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stateIndicatorComponent_Slow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stateIndicatorComponent_Std, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stateIndicatorComponent_Fast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stateIndicatorComponent_Quick, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stateIndicatorComponent_Very_Quick, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stateIndicatorComponentVery_Good, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stateIndicatorComponentGood, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stateIndicatorComponentFair, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stateIndicatorComponentCaution, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.linearGauge2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.linearScaleBackgroundLayerComponent2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.linearScaleComponent2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.linearScaleLevelComponent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.linearScaleComponent3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataGrid_dataView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
