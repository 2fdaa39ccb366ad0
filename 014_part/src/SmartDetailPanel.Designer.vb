Partial Class SmartDetailPanel
    Inherits CollapsiblePanel

    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Dim LinearGaugeLabel1 As DevExpress.XtraGauges.Core.Model.ScaleLabel = New DevExpress.XtraGauges.Core.Model.ScaleLabel
        Dim ScaleIndicatorStates1 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState
        Dim ScaleIndicatorStates2 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState
        Dim ScaleIndicatorStates3 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState
        Dim ScaleIndicatorStates4 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState
        Dim ScaleIndicatorStates5 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState
        Dim ScaleIndicatorStates6 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState
        Dim ScaleIndicatorStates7 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState
        Dim ScaleIndicatorStates8 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState
        Dim ScaleIndicatorStates9 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState
        Dim ScaleIndicatorStates10 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState
        Dim ScaleIndicatorStates11 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState
        Dim ScaleIndicatorStates12 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState
        Dim ScaleIndicatorStates13 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState
        Dim ScaleIndicatorStates14 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState
        Dim ScaleIndicatorStates15 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState
        Dim ScaleIndicatorStates16 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState
        Dim ScaleIndicatorStates17 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState
        Dim ScaleIndicatorStates18 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState
        Dim ScaleIndicatorStates19 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState
        Dim ScaleIndicatorStates20 As DevExpress.XtraGauges.Core.Model.ScaleIndicatorState = New DevExpress.XtraGauges.Core.Model.ScaleIndicatorState
        Me.GaugeControlPerformance = New DevExpress.XtraGauges.Win.GaugeControl
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblGeneralReadoutPerformance = New System.Windows.Forms.Label
        Me.label28 = New System.Windows.Forms.Label
        Me.label18 = New System.Windows.Forms.Label
        Me.CircularGauge = New DevExpress.XtraGauges.Win.Gauges.Circular.CircularGauge
        Me.ArcScaleBackgroundLayerComponent1 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent
        Me.ArcScaleComponent = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent
        Me.ArcScaleBackgroundLayerComponent2 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent
        Me.ArcScaleEffectLayerComponent1 = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleEffectLayerComponent
        Me.ArcScaleNeedleComponent = New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleNeedleComponent
        Me.label12 = New System.Windows.Forms.Label
        Me.GaugeControlPerformance2 = New DevExpress.XtraGauges.Win.GaugeControl
        Me.LinearGauge2 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearGauge
        Me.LinearScaleBackgroundLayerComponent1 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleBackgroundLayerComponent
        Me.LinearScale = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleComponent
        Me.LinearScaleStateIndicatorComponent2 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
        Me.LinearScaleStateIndicatorComponent3 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
        Me.LinearScaleStateIndicatorComponent5 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
        Me.LinearScaleStateIndicatorComponent6 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
        Me.LinearScaleStateIndicatorComponent1 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
        Me.LinearScaleStateIndicatorComponent7 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
        Me.LinearScaleStateIndicatorComponent8 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
        Me.LinearScaleStateIndicatorComponent10 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
        Me.LinearScaleStateIndicatorComponent11 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
        Me.LinearScaleStateIndicatorComponent9 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
        Me.GaugeControlTemperature = New DevExpress.XtraGauges.Win.GaugeControl
        Me.linearGauge1 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearGauge
        Me.LinearScaleBackgroundLayerComponent2 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleBackgroundLayerComponent
        Me.LinearScaleComponent2 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleComponent
        Me.LinearScaleLevelComponent1 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleLevelComponent
        Me.LinearScaleComponent1 = New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleComponent
        Me.textBox1 = New System.Windows.Forms.TextBox
        Me.label20 = New System.Windows.Forms.Label
        Me.label21 = New System.Windows.Forms.Label
        Me.textBox2 = New System.Windows.Forms.TextBox
        Me.label22 = New System.Windows.Forms.Label
        Me.textBox3 = New System.Windows.Forms.TextBox
        Me.label23 = New System.Windows.Forms.Label
        Me.textBox5 = New System.Windows.Forms.TextBox
        Me.label5 = New System.Windows.Forms.Label
        Me.textBox6 = New System.Windows.Forms.TextBox
        Me.label6 = New System.Windows.Forms.Label
        Me.textBox9 = New System.Windows.Forms.TextBox
        Me.label9 = New System.Windows.Forms.Label
        Me.textBox10 = New System.Windows.Forms.TextBox
        Me.label10 = New System.Windows.Forms.Label
        Me.textBox13 = New System.Windows.Forms.TextBox
        Me.label13 = New System.Windows.Forms.Label
        Me.textBox14 = New System.Windows.Forms.TextBox
        Me.label14 = New System.Windows.Forms.Label
        Me.textBox15 = New System.Windows.Forms.TextBox
        Me.label15 = New System.Windows.Forms.Label
        Me.textBox17 = New System.Windows.Forms.TextBox
        Me.label17 = New System.Windows.Forms.Label
        Me.textBox20 = New System.Windows.Forms.TextBox
        Me.smartAttributeGridControl = New DevExpress.XtraGrid.GridControl
        Me.smartAttributeGridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.columnAttributeID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.columnAttributeName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.columnAttributeValue = New DevExpress.XtraGrid.Columns.GridColumn
        Me.columnAttributeWorst = New DevExpress.XtraGrid.Columns.GridColumn
        Me.columnAttributeThreshold = New DevExpress.XtraGrid.Columns.GridColumn
        Me.columnAttributeStatus = New DevExpress.XtraGrid.Columns.GridColumn
        Me.columnAttributeValueIsMaximum = New DevExpress.XtraGrid.Columns.GridColumn
        Me.label29 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.label4 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.GaugeControlPerformance.SuspendLayout()
        CType(Me.CircularGauge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleBackgroundLayerComponent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleComponent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleBackgroundLayerComponent2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleEffectLayerComponent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArcScaleNeedleComponent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinearGauge2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinearScaleBackgroundLayerComponent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinearScale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinearScaleStateIndicatorComponent2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinearScaleStateIndicatorComponent3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinearScaleStateIndicatorComponent5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinearScaleStateIndicatorComponent6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinearScaleStateIndicatorComponent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinearScaleStateIndicatorComponent7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinearScaleStateIndicatorComponent8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinearScaleStateIndicatorComponent10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinearScaleStateIndicatorComponent11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinearScaleStateIndicatorComponent9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.linearGauge1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinearScaleBackgroundLayerComponent2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinearScaleComponent2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinearScaleLevelComponent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinearScaleComponent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.smartAttributeGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.smartAttributeGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Size = New System.Drawing.Size(856, 18)
        '
        'GaugeControlPerformance
        '
        Me.GaugeControlPerformance.BackColor = System.Drawing.Color.Transparent
        Me.GaugeControlPerformance.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GaugeControlPerformance.Controls.Add(Me.Label19)
        Me.GaugeControlPerformance.Controls.Add(Me.lblGeneralReadoutPerformance)
        Me.GaugeControlPerformance.Controls.Add(Me.label28)
        Me.GaugeControlPerformance.Controls.Add(Me.label18)
        Me.GaugeControlPerformance.Gauges.AddRange(New DevExpress.XtraGauges.Base.IGauge() {Me.CircularGauge})
        Me.GaugeControlPerformance.Location = New System.Drawing.Point(1, 9)
        Me.GaugeControlPerformance.Name = "GaugeControlPerformance"
        Me.GaugeControlPerformance.Size = New System.Drawing.Size(260, 260)
        Me.GaugeControlPerformance.TabIndex = 6
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(101, 178)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(67, 17)
        Me.Label19.TabIndex = 39
        Me.Label19.Text = "Label19"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblGeneralReadoutPerformance
        '
        Me.lblGeneralReadoutPerformance.AutoSize = True
        Me.lblGeneralReadoutPerformance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGeneralReadoutPerformance.Location = New System.Drawing.Point(176, 196)
        Me.lblGeneralReadoutPerformance.Name = "lblGeneralReadoutPerformance"
        Me.lblGeneralReadoutPerformance.Size = New System.Drawing.Size(67, 13)
        Me.lblGeneralReadoutPerformance.TabIndex = 10
        Me.lblGeneralReadoutPerformance.Text = Localizator.SG.Get(1322, "GoodReadout")
        '
        'label28
        '
        Me.label28.AutoSize = True
        Me.label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.label28.Location = New System.Drawing.Point(43, 196)
        Me.label28.Name = "label28"
        Me.label28.Size = New System.Drawing.Size(38, 13)
        Me.label28.TabIndex = 9
        Me.label28.Text = Localizator.SG.Get(1323, "Avg...")
        '
        'label18
        '
        Me.label18.AutoSize = True
        Me.label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.label18.Location = New System.Drawing.Point(95, 48)
        Me.label18.Name = "label18"
        Me.label18.Size = New System.Drawing.Size(67, 13)
        Me.label18.TabIndex = 8
        Me.label18.Text = Localizator.SG.Get(1101, "Best - Worst")
        '
        'CircularGauge
        '
        Me.CircularGauge.BackgroundLayers.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent() {Me.ArcScaleBackgroundLayerComponent1, Me.ArcScaleBackgroundLayerComponent2})
        Me.CircularGauge.Bounds = New System.Drawing.Rectangle(6, 6, 248, 248)
        Me.CircularGauge.EffectLayers.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleEffectLayerComponent() {Me.ArcScaleEffectLayerComponent1})
        Me.CircularGauge.Name = "CircularGauge"
        Me.CircularGauge.Needles.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleNeedleComponent() {Me.ArcScaleNeedleComponent})
        Me.CircularGauge.Scales.AddRange(New DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent() {Me.ArcScaleComponent})
        '
        'ArcScaleBackgroundLayerComponent1
        '
        Me.ArcScaleBackgroundLayerComponent1.ArcScale = Me.ArcScaleComponent
        Me.ArcScaleBackgroundLayerComponent1.Name = "layerComponent1"
        Me.ArcScaleBackgroundLayerComponent1.ScaleCenterPos = New DevExpress.XtraGauges.Core.Base.PointF2D(0.5!, 1.85!)
        Me.ArcScaleBackgroundLayerComponent1.ShapeType = CType(113, DevExpress.XtraGauges.Core.Model.BackgroundLayerShapeType)
        Me.ArcScaleBackgroundLayerComponent1.Size = New System.Drawing.SizeF(240.0!, 98.0!)
        Me.ArcScaleBackgroundLayerComponent1.ZOrder = 1000
        '
        'ArcScaleComponent
        '
        Me.ArcScaleComponent.AppearanceTickmarkText.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ArcScaleComponent.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(125.0!, 250.0!)
        Me.ArcScaleComponent.EndAngle = -49.0!
        Me.ArcScaleComponent.MajorTickCount = 7
        Me.ArcScaleComponent.MajorTickmark.FormatString = "0%"
        Me.ArcScaleComponent.MajorTickmark.ShapeType = CType(33, DevExpress.XtraGauges.Core.Model.TickmarkShapeType)
        Me.ArcScaleComponent.MajorTickmark.TextOffset = 23.0!
        Me.ArcScaleComponent.MajorTickmark.TextOrientation = CType(3, DevExpress.XtraGauges.Core.Model.LabelOrientation)
        Me.ArcScaleComponent.MaxValue = 100.0!
        Me.ArcScaleComponent.MinorTickmark.ShapeType = CType(32, DevExpress.XtraGauges.Core.Model.TickmarkShapeType)
        Me.ArcScaleComponent.Name = "arcScale1"
        Me.ArcScaleComponent.RadiusX = 140.0!
        Me.ArcScaleComponent.RadiusY = 140.0!
        Me.ArcScaleComponent.StartAngle = -131.0!
        Me.ArcScaleComponent.Value = 50.0!
        '
        'ArcScaleBackgroundLayerComponent2
        '
        Me.ArcScaleBackgroundLayerComponent2.ArcScale = Me.ArcScaleComponent
        Me.ArcScaleBackgroundLayerComponent2.Name = "layerComponent2"
        Me.ArcScaleBackgroundLayerComponent2.ScaleCenterPos = New DevExpress.XtraGauges.Core.Base.PointF2D(0.5!, 1.76!)
        Me.ArcScaleBackgroundLayerComponent2.ShapeType = CType(114, DevExpress.XtraGauges.Core.Model.BackgroundLayerShapeType)
        Me.ArcScaleBackgroundLayerComponent2.Size = New System.Drawing.SizeF(250.0!, 106.0!)
        Me.ArcScaleBackgroundLayerComponent2.ZOrder = -500
        '
        'ArcScaleEffectLayerComponent1
        '
        Me.ArcScaleEffectLayerComponent1.ArcScale = Me.ArcScaleComponent
        Me.ArcScaleEffectLayerComponent1.Name = "effectLayerComponent1"
        Me.ArcScaleEffectLayerComponent1.ScaleCenterPos = New DevExpress.XtraGauges.Core.Base.PointF2D(0.5!, 2.6!)
        Me.ArcScaleEffectLayerComponent1.Shader = CType(New DevExpress.XtraGauges.Core.Drawing.OpacityShader("#00000000"), DevExpress.XtraGauges.Core.Drawing.BaseColorShader)
        Me.ArcScaleEffectLayerComponent1.ShapeType = CType(20, DevExpress.XtraGauges.Core.Model.EffectLayerShapeType)
        Me.ArcScaleEffectLayerComponent1.Size = New System.Drawing.SizeF(236.0!, 70.0!)
        Me.ArcScaleEffectLayerComponent1.ZOrder = -1000
        '
        'ArcScaleNeedleComponent
        '
        Me.ArcScaleNeedleComponent.ArcScale = Me.ArcScaleComponent
        Me.ArcScaleNeedleComponent.EndOffset = -10.0!
        Me.ArcScaleNeedleComponent.Name = "needleComponent1"
        Me.ArcScaleNeedleComponent.ShapeType = CType(26, DevExpress.XtraGauges.Core.Model.NeedleShapeType)
        Me.ArcScaleNeedleComponent.StartOffset = 110.0!
        Me.ArcScaleNeedleComponent.ZOrder = -50
        '
        'label12
        '
        Me.label12.AutoSize = True
        Me.label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.label12.Location = New System.Drawing.Point(4, 19)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(332, 33)
        Me.label12.TabIndex = 7
        Me.label12.Text = Localizator.SG.Get(1324, "SMART Overall Status:")
        '
        'GaugeControlPerformance2
        '
        Me.GaugeControlPerformance2.BackColor = System.Drawing.Color.Transparent
        Me.GaugeControlPerformance2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GaugeControlPerformance2.Gauges.AddRange(New DevExpress.XtraGauges.Base.IGauge() {Me.LinearGauge2})
        Me.GaugeControlPerformance2.Location = New System.Drawing.Point(10, 220)
        Me.GaugeControlPerformance2.Name = "GaugeControlPerformance2"
        Me.GaugeControlPerformance2.Size = New System.Drawing.Size(102, 148)
        Me.GaugeControlPerformance2.TabIndex = 8
        '
        'LinearGauge2
        '
        Me.LinearGauge2.BackgroundLayers.AddRange(New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleBackgroundLayerComponent() {Me.LinearScaleBackgroundLayerComponent1})
        Me.LinearGauge2.Bounds = New System.Drawing.Rectangle(6, 6, 90, 136)
        Me.LinearGauge2.Indicators.AddRange(New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent() {Me.LinearScaleStateIndicatorComponent2, Me.LinearScaleStateIndicatorComponent3, Me.LinearScaleStateIndicatorComponent5, Me.LinearScaleStateIndicatorComponent6, Me.LinearScaleStateIndicatorComponent1, Me.LinearScaleStateIndicatorComponent7, Me.LinearScaleStateIndicatorComponent8, Me.LinearScaleStateIndicatorComponent10, Me.LinearScaleStateIndicatorComponent11, Me.LinearScaleStateIndicatorComponent9})
        Me.LinearGauge2.Name = "LinearGauge2"
        Me.LinearGauge2.Scales.AddRange(New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleComponent() {Me.LinearScale})
        '
        'LinearScaleBackgroundLayerComponent1
        '
        Me.LinearScaleBackgroundLayerComponent1.LinearScale = Me.LinearScale
        Me.LinearScaleBackgroundLayerComponent1.Name = "layerComponent1"
        Me.LinearScaleBackgroundLayerComponent1.ScaleEndPos = New DevExpress.XtraGauges.Core.Base.PointF2D(0.5!, 0.1!)
        Me.LinearScaleBackgroundLayerComponent1.ScaleStartPos = New DevExpress.XtraGauges.Core.Base.PointF2D(0.5!, 0.9!)
        Me.LinearScaleBackgroundLayerComponent1.ShapeType = CType(12, DevExpress.XtraGauges.Core.Model.BackgroundLayerShapeType)
        Me.LinearScaleBackgroundLayerComponent1.ZOrder = 1000
        '
        'LinearScale
        '
        Me.LinearScale.AppearanceTickmarkText.TextBrush = New DevExpress.XtraGauges.Core.Drawing.SolidBrushObject("#FF000000")
        Me.LinearScale.EndPoint = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 225.0!)
        LinearGaugeLabel1.AppearanceText.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        LinearGaugeLabel1.AppearanceText.TextBrush = New DevExpress.XtraGauges.Core.Drawing.SolidBrushObject("#FF000000")
        LinearGaugeLabel1.FormatString = "{1}"
        LinearGaugeLabel1.Name = "linearScaleLabel1"
        LinearGaugeLabel1.Position = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 125.0!)
        LinearGaugeLabel1.Size = New System.Drawing.SizeF(100.0!, 30.0!)
        LinearGaugeLabel1.Text = ""
        LinearGaugeLabel1.TextOrientation = CType(3, DevExpress.XtraGauges.Core.Model.LabelOrientation)
        Me.LinearScale.Labels.AddRange(New DevExpress.XtraGauges.Core.Model.ILabel() {LinearGaugeLabel1})
        Me.LinearScale.MajorTickCount = 2
        Me.LinearScale.MajorTickmark.FormatString = ""
        Me.LinearScale.MajorTickmark.ShapeOffset = -20.0!
        Me.LinearScale.MajorTickmark.ShapeType = CType(69, DevExpress.XtraGauges.Core.Model.TickmarkShapeType)
        Me.LinearScale.MajorTickmark.ShowText = False
        Me.LinearScale.MajorTickmark.ShowTick = False
        Me.LinearScale.MajorTickmark.TextOffset = -32.0!
        Me.LinearScale.MaxValue = 100.0!
        Me.LinearScale.MinorTickCount = 0
        Me.LinearScale.MinorTickmark.ShapeOffset = -14.0!
        Me.LinearScale.MinorTickmark.ShapeType = CType(70, DevExpress.XtraGauges.Core.Model.TickmarkShapeType)
        Me.LinearScale.MinorTickmark.ShowTick = False
        Me.LinearScale.Name = "linearScale1"
        Me.LinearScale.StartPoint = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 25.0!)
        Me.LinearScale.Value = 85.0!
        '
        'LinearScaleStateIndicatorComponent2
        '
        Me.LinearScaleStateIndicatorComponent2.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 225.0!)
        Me.LinearScaleStateIndicatorComponent2.IndicatorScale = Me.LinearScale
        Me.LinearScaleStateIndicatorComponent2.Name = "stateIndicatorComponent6"
        Me.LinearScaleStateIndicatorComponent2.Size = New System.Drawing.SizeF(58.5702!, 18.94918!)
        ScaleIndicatorStates1.IntervalLength = 100.0!
        ScaleIndicatorStates1.Name = "level1"
        ScaleIndicatorStates1.ShapeType = CType(65, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        ScaleIndicatorStates1.StartValue = 0.01!
        ScaleIndicatorStates2.IntervalLength = 0.0!
        ScaleIndicatorStates2.Name = "level11"
        ScaleIndicatorStates2.ShapeType = CType(63, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.LinearScaleStateIndicatorComponent2.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {ScaleIndicatorStates1, ScaleIndicatorStates2})
        Me.LinearScaleStateIndicatorComponent2.ZOrder = 100
        '
        'LinearScaleStateIndicatorComponent3
        '
        Me.LinearScaleStateIndicatorComponent3.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 202.7778!)
        Me.LinearScaleStateIndicatorComponent3.IndicatorScale = Me.LinearScale
        Me.LinearScaleStateIndicatorComponent3.Name = "stateIndicatorComponent2"
        Me.LinearScaleStateIndicatorComponent3.Size = New System.Drawing.SizeF(58.5702!, 18.94918!)
        ScaleIndicatorStates3.IntervalLength = 90.0!
        ScaleIndicatorStates3.Name = "level3"
        ScaleIndicatorStates3.ShapeType = CType(65, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        ScaleIndicatorStates3.StartValue = 10.0!
        ScaleIndicatorStates4.IntervalLength = 10.0!
        ScaleIndicatorStates4.Name = "level4"
        ScaleIndicatorStates4.ShapeType = CType(63, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.LinearScaleStateIndicatorComponent3.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {ScaleIndicatorStates3, ScaleIndicatorStates4})
        Me.LinearScaleStateIndicatorComponent3.ZOrder = 99
        '
        'LinearScaleStateIndicatorComponent5
        '
        Me.LinearScaleStateIndicatorComponent5.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 180.5556!)
        Me.LinearScaleStateIndicatorComponent5.IndicatorScale = Me.LinearScale
        Me.LinearScaleStateIndicatorComponent5.Name = "stateIndicatorComponent1"
        Me.LinearScaleStateIndicatorComponent5.Size = New System.Drawing.SizeF(58.5702!, 18.94918!)
        ScaleIndicatorStates5.IntervalLength = 80.0!
        ScaleIndicatorStates5.Name = "level5"
        ScaleIndicatorStates5.ShapeType = CType(65, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        ScaleIndicatorStates5.StartValue = 20.0!
        ScaleIndicatorStates6.IntervalLength = 20.0!
        ScaleIndicatorStates6.Name = "level6"
        ScaleIndicatorStates6.ShapeType = CType(63, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.LinearScaleStateIndicatorComponent5.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {ScaleIndicatorStates5, ScaleIndicatorStates6})
        Me.LinearScaleStateIndicatorComponent5.ZOrder = 98
        '
        'LinearScaleStateIndicatorComponent6
        '
        Me.LinearScaleStateIndicatorComponent6.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 158.3333!)
        Me.LinearScaleStateIndicatorComponent6.IndicatorScale = Me.LinearScale
        Me.LinearScaleStateIndicatorComponent6.Name = "stateIndicatorComponent3"
        Me.LinearScaleStateIndicatorComponent6.Size = New System.Drawing.SizeF(58.5702!, 18.94918!)
        ScaleIndicatorStates7.IntervalLength = 70.0!
        ScaleIndicatorStates7.Name = "level7"
        ScaleIndicatorStates7.ShapeType = CType(66, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        ScaleIndicatorStates7.StartValue = 30.0!
        ScaleIndicatorStates8.IntervalLength = 30.0!
        ScaleIndicatorStates8.Name = "level8"
        ScaleIndicatorStates8.ShapeType = CType(63, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.LinearScaleStateIndicatorComponent6.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {ScaleIndicatorStates7, ScaleIndicatorStates8})
        Me.LinearScaleStateIndicatorComponent6.ZOrder = 97
        '
        'LinearScaleStateIndicatorComponent1
        '
        Me.LinearScaleStateIndicatorComponent1.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 136.1111!)
        Me.LinearScaleStateIndicatorComponent1.IndicatorScale = Me.LinearScale
        Me.LinearScaleStateIndicatorComponent1.Name = "stateIndicatorComponent4"
        Me.LinearScaleStateIndicatorComponent1.Size = New System.Drawing.SizeF(58.5702!, 18.94918!)
        ScaleIndicatorStates9.IntervalLength = 60.0!
        ScaleIndicatorStates9.Name = "level9"
        ScaleIndicatorStates9.ShapeType = CType(66, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        ScaleIndicatorStates9.StartValue = 40.0!
        ScaleIndicatorStates10.IntervalLength = 40.0!
        ScaleIndicatorStates10.Name = "level10"
        ScaleIndicatorStates10.ShapeType = CType(63, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.LinearScaleStateIndicatorComponent1.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {ScaleIndicatorStates9, ScaleIndicatorStates10})
        Me.LinearScaleStateIndicatorComponent1.ZOrder = 96
        '
        'LinearScaleStateIndicatorComponent7
        '
        Me.LinearScaleStateIndicatorComponent7.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 113.8889!)
        Me.LinearScaleStateIndicatorComponent7.IndicatorScale = Me.LinearScale
        Me.LinearScaleStateIndicatorComponent7.Name = "stateIndicatorComponent5"
        Me.LinearScaleStateIndicatorComponent7.Size = New System.Drawing.SizeF(58.5702!, 18.94918!)
        ScaleIndicatorStates11.IntervalLength = 50.0!
        ScaleIndicatorStates11.Name = "level11"
        ScaleIndicatorStates11.ShapeType = CType(66, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        ScaleIndicatorStates11.StartValue = 50.0!
        ScaleIndicatorStates12.IntervalLength = 50.0!
        ScaleIndicatorStates12.Name = "level12"
        ScaleIndicatorStates12.ShapeType = CType(63, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.LinearScaleStateIndicatorComponent7.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {ScaleIndicatorStates11, ScaleIndicatorStates12})
        Me.LinearScaleStateIndicatorComponent7.ZOrder = 95
        '
        'LinearScaleStateIndicatorComponent8
        '
        Me.LinearScaleStateIndicatorComponent8.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 91.66667!)
        Me.LinearScaleStateIndicatorComponent8.IndicatorScale = Me.LinearScale
        Me.LinearScaleStateIndicatorComponent8.Name = "stateIndicatorComponent7"
        Me.LinearScaleStateIndicatorComponent8.Size = New System.Drawing.SizeF(58.5702!, 18.94918!)
        ScaleIndicatorStates13.IntervalLength = 40.0!
        ScaleIndicatorStates13.Name = "level13"
        ScaleIndicatorStates13.ShapeType = CType(67, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        ScaleIndicatorStates13.StartValue = 60.0!
        ScaleIndicatorStates14.IntervalLength = 60.0!
        ScaleIndicatorStates14.Name = "level14"
        ScaleIndicatorStates14.ShapeType = CType(63, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.LinearScaleStateIndicatorComponent8.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {ScaleIndicatorStates13, ScaleIndicatorStates14})
        Me.LinearScaleStateIndicatorComponent8.ZOrder = 94
        '
        'LinearScaleStateIndicatorComponent10
        '
        Me.LinearScaleStateIndicatorComponent10.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 69.44444!)
        Me.LinearScaleStateIndicatorComponent10.IndicatorScale = Me.LinearScale
        Me.LinearScaleStateIndicatorComponent10.Name = "stateIndicatorComponent10"
        Me.LinearScaleStateIndicatorComponent10.Size = New System.Drawing.SizeF(58.5702!, 18.94918!)
        ScaleIndicatorStates15.IntervalLength = 30.0!
        ScaleIndicatorStates15.Name = "level15"
        ScaleIndicatorStates15.ShapeType = CType(67, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        ScaleIndicatorStates15.StartValue = 70.0!
        ScaleIndicatorStates16.IntervalLength = 70.0!
        ScaleIndicatorStates16.Name = "level16"
        ScaleIndicatorStates16.ShapeType = CType(63, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.LinearScaleStateIndicatorComponent10.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {ScaleIndicatorStates15, ScaleIndicatorStates16})
        Me.LinearScaleStateIndicatorComponent10.ZOrder = 93
        '
        'LinearScaleStateIndicatorComponent11
        '
        Me.LinearScaleStateIndicatorComponent11.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 47.22222!)
        Me.LinearScaleStateIndicatorComponent11.IndicatorScale = Me.LinearScale
        Me.LinearScaleStateIndicatorComponent11.Name = "stateIndicatorComponent8"
        Me.LinearScaleStateIndicatorComponent11.Size = New System.Drawing.SizeF(58.5702!, 18.94918!)
        ScaleIndicatorStates17.IntervalLength = 20.0!
        ScaleIndicatorStates17.Name = "level17"
        ScaleIndicatorStates17.ShapeType = CType(67, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        ScaleIndicatorStates17.StartValue = 80.0!
        ScaleIndicatorStates18.IntervalLength = 80.0!
        ScaleIndicatorStates18.Name = "level18"
        ScaleIndicatorStates18.ShapeType = CType(63, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.LinearScaleStateIndicatorComponent11.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {ScaleIndicatorStates17, ScaleIndicatorStates18})
        Me.LinearScaleStateIndicatorComponent11.ZOrder = 92
        '
        'LinearScaleStateIndicatorComponent9
        '
        Me.LinearScaleStateIndicatorComponent9.Center = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 25.0!)
        Me.LinearScaleStateIndicatorComponent9.IndicatorScale = Me.LinearScale
        Me.LinearScaleStateIndicatorComponent9.Name = "stateIndicatorComponent9"
        Me.LinearScaleStateIndicatorComponent9.Size = New System.Drawing.SizeF(58.5702!, 18.94918!)
        ScaleIndicatorStates19.IntervalLength = 10.0!
        ScaleIndicatorStates19.Name = "level19"
        ScaleIndicatorStates19.ShapeType = CType(67, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        ScaleIndicatorStates19.StartValue = 90.0!
        ScaleIndicatorStates20.IntervalLength = 90.0!
        ScaleIndicatorStates20.Name = "level20"
        ScaleIndicatorStates20.ShapeType = CType(63, DevExpress.XtraGauges.Core.Model.StateIndicatorShapeType)
        Me.LinearScaleStateIndicatorComponent9.States.AddRange(New DevExpress.XtraGauges.Core.Model.IIndicatorState() {ScaleIndicatorStates19, ScaleIndicatorStates20})
        Me.LinearScaleStateIndicatorComponent9.ZOrder = 91
        '
        'GaugeControlTemperature
        '
        Me.GaugeControlTemperature.AutoLayout = False
        Me.GaugeControlTemperature.BackColor = System.Drawing.Color.Transparent
        Me.GaugeControlTemperature.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GaugeControlTemperature.Gauges.AddRange(New DevExpress.XtraGauges.Base.IGauge() {Me.linearGauge1})
        Me.GaugeControlTemperature.Location = New System.Drawing.Point(159, 220)
        Me.GaugeControlTemperature.Name = "GaugeControlTemperature"
        Me.GaugeControlTemperature.Size = New System.Drawing.Size(102, 148)
        Me.GaugeControlTemperature.TabIndex = 9
        '
        'linearGauge1
        '
        Me.linearGauge1.BackgroundLayers.AddRange(New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleBackgroundLayerComponent() {Me.LinearScaleBackgroundLayerComponent2})
        Me.linearGauge1.Bounds = New System.Drawing.Rectangle(6, 6, 90, 140)
        Me.linearGauge1.Levels.AddRange(New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleLevelComponent() {Me.LinearScaleLevelComponent1})
        Me.linearGauge1.Name = "linearGauge1"
        Me.linearGauge1.Scales.AddRange(New DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleComponent() {Me.LinearScaleComponent2, Me.LinearScaleComponent1})
        '
        'LinearScaleBackgroundLayerComponent2
        '
        Me.LinearScaleBackgroundLayerComponent2.LinearScale = Me.LinearScaleComponent2
        Me.LinearScaleBackgroundLayerComponent2.Name = "layerComponent1"
        Me.LinearScaleBackgroundLayerComponent2.ScaleEndPos = New DevExpress.XtraGauges.Core.Base.PointF2D(0.5075!, 0.08!)
        Me.LinearScaleBackgroundLayerComponent2.ScaleStartPos = New DevExpress.XtraGauges.Core.Base.PointF2D(0.5075!, 0.92!)
        Me.LinearScaleBackgroundLayerComponent2.ShapeType = CType(9, DevExpress.XtraGauges.Core.Model.BackgroundLayerShapeType)
        Me.LinearScaleBackgroundLayerComponent2.ZOrder = 1000
        '
        'LinearScaleComponent2
        '
        Me.LinearScaleComponent2.AppearanceTickmarkText.TextBrush = New DevExpress.XtraGauges.Core.Drawing.SolidBrushObject("#FF000000")
        Me.LinearScaleComponent2.EndPoint = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 20.0!)
        Me.LinearScaleComponent2.MajorTickCount = 6
        Me.LinearScaleComponent2.MajorTickmark.FormatString = ""
        Me.LinearScaleComponent2.MajorTickmark.ShapeOffset = 6.0!
        Me.LinearScaleComponent2.MajorTickmark.ShapeType = CType(96, DevExpress.XtraGauges.Core.Model.TickmarkShapeType)
        Me.LinearScaleComponent2.MajorTickmark.TextOffset = 35.0!
        Me.LinearScaleComponent2.MaxValue = 212.0!
        Me.LinearScaleComponent2.MinorTickCount = 4
        Me.LinearScaleComponent2.MinorTickmark.ShapeOffset = 6.0!
        Me.LinearScaleComponent2.MinorTickmark.ShapeType = CType(95, DevExpress.XtraGauges.Core.Model.TickmarkShapeType)
        Me.LinearScaleComponent2.MinValue = 32.0!
        Me.LinearScaleComponent2.Name = "scaleComponent1"
        Me.LinearScaleComponent2.StartPoint = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 230.0!)
        Me.LinearScaleComponent2.Value = 32.0!
        '
        'LinearScaleLevelComponent1
        '
        Me.LinearScaleLevelComponent1.LinearScale = Me.LinearScaleComponent1
        Me.LinearScaleLevelComponent1.Name = "level1"
        Me.LinearScaleLevelComponent1.ShapeType = CType(1, DevExpress.XtraGauges.Core.Model.LevelShapeSetType)
        Me.LinearScaleLevelComponent1.ZOrder = -50
        '
        'LinearScaleComponent1
        '
        Me.LinearScaleComponent1.AppearanceTickmarkText.TextBrush = New DevExpress.XtraGauges.Core.Drawing.SolidBrushObject("#FF000000")
        Me.LinearScaleComponent1.EndPoint = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 20.0!)
        Me.LinearScaleComponent1.MajorTickCount = 6
        Me.LinearScaleComponent1.MajorTickmark.FormatString = ""
        Me.LinearScaleComponent1.MajorTickmark.ShapeOffset = -18.0!
        Me.LinearScaleComponent1.MajorTickmark.ShapeType = CType(97, DevExpress.XtraGauges.Core.Model.TickmarkShapeType)
        Me.LinearScaleComponent1.MajorTickmark.TextOffset = -32.0!
        Me.LinearScaleComponent1.MaxValue = 100.0!
        Me.LinearScaleComponent1.MinorTickCount = 4
        Me.LinearScaleComponent1.MinorTickmark.ShapeOffset = -12.0!
        Me.LinearScaleComponent1.MinorTickmark.ShapeType = CType(98, DevExpress.XtraGauges.Core.Model.TickmarkShapeType)
        Me.LinearScaleComponent1.Name = "scaleComponent2"
        Me.LinearScaleComponent1.StartPoint = New DevExpress.XtraGauges.Core.Base.PointF2D(62.5!, 230.0!)
        Me.LinearScaleComponent1.Value = 30.0!
        '
        'textBox1
        '
        Me.textBox1.Location = New System.Drawing.Point(359, 57)
        Me.textBox1.Name = "textBox1"
        Me.textBox1.ReadOnly = True
        Me.textBox1.Size = New System.Drawing.Size(193, 20)
        Me.textBox1.TabIndex = 10
        Me.textBox1.Text = Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, _
            "StorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelName" & _
            "NameStorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelN" & _
            "ame"))))))))))))
        Me.textBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'label20
        '
        Me.label20.Location = New System.Drawing.Point(267, 57)
        Me.label20.Name = "label20"
        Me.label20.Size = New System.Drawing.Size(86, 20)
        Me.label20.TabIndex = 11
        Me.label20.Text = Localizator.SG.Get(1326, "Model")
        Me.label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label21
        '
        Me.label21.Location = New System.Drawing.Point(267, 83)
        Me.label21.Name = "label21"
        Me.label21.Size = New System.Drawing.Size(86, 20)
        Me.label21.TabIndex = 13
        Me.label21.Text = Localizator.SG.Get(1327, "Firmware:")
        Me.label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textBox2
        '
        Me.textBox2.Location = New System.Drawing.Point(359, 83)
        Me.textBox2.Name = "textBox2"
        Me.textBox2.ReadOnly = True
        Me.textBox2.Size = New System.Drawing.Size(193, 20)
        Me.textBox2.TabIndex = 12
        Me.textBox2.Text = Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, _
            "StorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelName" & _
            "NameStorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelN" & _
            "ame"))))))))))))
        Me.textBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'label22
        '
        Me.label22.Location = New System.Drawing.Point(267, 109)
        Me.label22.Name = "label22"
        Me.label22.Size = New System.Drawing.Size(86, 20)
        Me.label22.TabIndex = 15
        Me.label22.Text = Localizator.SG.Get(1328, "Capacity:")
        Me.label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textBox3
        '
        Me.textBox3.Location = New System.Drawing.Point(359, 109)
        Me.textBox3.Name = "textBox3"
        Me.textBox3.ReadOnly = True
        Me.textBox3.Size = New System.Drawing.Size(193, 20)
        Me.textBox3.TabIndex = 14
        Me.textBox3.Text = Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, _
            "StorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelName" & _
            "NameStorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelN" & _
            "ame"))))))))))))
        Me.textBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'label23
        '
        Me.label23.Location = New System.Drawing.Point(267, 135)
        Me.label23.Name = "label23"
        Me.label23.Size = New System.Drawing.Size(86, 20)
        Me.label23.TabIndex = 17
        Me.label23.Text = Localizator.SG.Get(1329, "S/N:")
        Me.label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textBox5
        '
        Me.textBox5.Location = New System.Drawing.Point(359, 135)
        Me.textBox5.Name = "textBox5"
        Me.textBox5.ReadOnly = True
        Me.textBox5.Size = New System.Drawing.Size(193, 20)
        Me.textBox5.TabIndex = 16
        Me.textBox5.Text = Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, _
            "StorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelName" & _
            "NameStorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelN" & _
            "ame"))))))))))))
        Me.textBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(267, 161)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(86, 20)
        Me.label5.TabIndex = 19
        Me.label5.Text = Localizator.SG.Get(1330, "Transfer Mode:")
        Me.label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textBox6
        '
        Me.textBox6.Location = New System.Drawing.Point(359, 161)
        Me.textBox6.Name = "textBox6"
        Me.textBox6.ReadOnly = True
        Me.textBox6.Size = New System.Drawing.Size(193, 20)
        Me.textBox6.TabIndex = 18
        Me.textBox6.Text = Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, _
            "StorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelName" & _
            "NameStorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelN" & _
            "ame"))))))))))))
        Me.textBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'label6
        '
        Me.label6.Location = New System.Drawing.Point(267, 187)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(86, 20)
        Me.label6.TabIndex = 21
        Me.label6.Text = Localizator.SG.Get(1331, "Volume Serial:")
        Me.label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textBox9
        '
        Me.textBox9.Location = New System.Drawing.Point(359, 187)
        Me.textBox9.Name = "textBox9"
        Me.textBox9.ReadOnly = True
        Me.textBox9.Size = New System.Drawing.Size(193, 20)
        Me.textBox9.TabIndex = 20
        Me.textBox9.Text = Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, _
            "StorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelName" & _
            "NameStorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelN" & _
            "ame"))))))))))))
        Me.textBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'label9
        '
        Me.label9.Location = New System.Drawing.Point(267, 213)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(86, 20)
        Me.label9.TabIndex = 23
        Me.label9.Text = Localizator.SG.Get(1332, "Volume Letter:")
        Me.label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textBox10
        '
        Me.textBox10.Location = New System.Drawing.Point(359, 213)
        Me.textBox10.Name = "textBox10"
        Me.textBox10.ReadOnly = True
        Me.textBox10.Size = New System.Drawing.Size(193, 20)
        Me.textBox10.TabIndex = 22
        Me.textBox10.Text = Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, _
            "StorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelName" & _
            "NameStorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelN" & _
            "ame"))))))))))))
        Me.textBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'label10
        '
        Me.label10.Location = New System.Drawing.Point(267, 239)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(86, 20)
        Me.label10.TabIndex = 25
        Me.label10.Text = Localizator.SG.Get(1333, "ATA Version:")
        Me.label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textBox13
        '
        Me.textBox13.Location = New System.Drawing.Point(359, 239)
        Me.textBox13.Name = "textBox13"
        Me.textBox13.ReadOnly = True
        Me.textBox13.Size = New System.Drawing.Size(193, 20)
        Me.textBox13.TabIndex = 24
        Me.textBox13.Text = Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, _
            "StorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelName" & _
            "NameStorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelN" & _
            "ame"))))))))))))
        Me.textBox13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'label13
        '
        Me.label13.Location = New System.Drawing.Point(267, 343)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(86, 20)
        Me.label13.TabIndex = 27
        Me.label13.Text = Localizator.SG.Get(1334, "Supported:")
        Me.label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textBox14
        '
        Me.textBox14.Location = New System.Drawing.Point(359, 265)
        Me.textBox14.Name = "textBox14"
        Me.textBox14.ReadOnly = True
        Me.textBox14.Size = New System.Drawing.Size(193, 20)
        Me.textBox14.TabIndex = 26
        Me.textBox14.Text = Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, _
            "StorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelName" & _
            "NameStorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelN" & _
            "ame"))))))))))))
        Me.textBox14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'label14
        '
        Me.label14.Location = New System.Drawing.Point(267, 291)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(86, 20)
        Me.label14.TabIndex = 29
        Me.label14.Text = Localizator.SG.Get(1335, "Buffer Size:")
        Me.label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textBox15
        '
        Me.textBox15.Location = New System.Drawing.Point(359, 291)
        Me.textBox15.Name = "textBox15"
        Me.textBox15.ReadOnly = True
        Me.textBox15.Size = New System.Drawing.Size(193, 20)
        Me.textBox15.TabIndex = 28
        Me.textBox15.Text = Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, _
            "StorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelName" & _
            "NameStorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelN" & _
            "ame"))))))))))))
        Me.textBox15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'label15
        '
        Me.label15.Location = New System.Drawing.Point(267, 317)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(86, 20)
        Me.label15.TabIndex = 31
        Me.label15.Text = Localizator.SG.Get(1336, "Work Time:")
        Me.label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textBox17
        '
        Me.textBox17.Location = New System.Drawing.Point(359, 317)
        Me.textBox17.Name = "textBox17"
        Me.textBox17.ReadOnly = True
        Me.textBox17.Size = New System.Drawing.Size(193, 20)
        Me.textBox17.TabIndex = 30
        Me.textBox17.Text = Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, _
            "StorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelName" & _
            "NameStorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelN" & _
            "ame"))))))))))))
        Me.textBox17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'label17
        '
        Me.label17.Location = New System.Drawing.Point(267, 265)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(86, 20)
        Me.label17.TabIndex = 33
        Me.label17.Text = Localizator.SG.Get(1337, "Features:")
        Me.label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'textBox20
        '
        Me.textBox20.Location = New System.Drawing.Point(359, 343)
        Me.textBox20.Name = "textBox20"
        Me.textBox20.ReadOnly = True
        Me.textBox20.Size = New System.Drawing.Size(193, 20)
        Me.textBox20.TabIndex = 32
        Me.textBox20.Text = Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, Localizator.SG.Get(1325, _
            "StorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelName" & _
            "NameStorageModelNameStorageModelNameStorageModelNameStorageModelNameStorageModelN" & _
            "ame"))))))))))))
        Me.textBox20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'smartAttributeGridControl
        '
        Me.smartAttributeGridControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.smartAttributeGridControl.Location = New System.Drawing.Point(558, 57)
        Me.smartAttributeGridControl.LookAndFeel.SkinName = "Blue"
        Me.smartAttributeGridControl.LookAndFeel.UseDefaultLookAndFeel = False
        Me.smartAttributeGridControl.MainView = Me.smartAttributeGridView
        Me.smartAttributeGridControl.Name = "smartAttributeGridControl"
        Me.smartAttributeGridControl.Size = New System.Drawing.Size(295, 381)
        Me.smartAttributeGridControl.TabIndex = 34
        Me.smartAttributeGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.smartAttributeGridView})
        AddHandler Me.smartAttributeGridControl.KeyPress, AddressOf Me.SmartAttributeGridControl_KeyPress
        AddHandler Me.smartAttributeGridControl.Click, AddressOf Me.SmartAttributeGridControl_Click
        '
        'smartAttributeGridView
        '
        Me.smartAttributeGridView.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.smartAttributeGridView.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.smartAttributeGridView.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.smartAttributeGridView.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.smartAttributeGridView.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.smartAttributeGridView.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.smartAttributeGridView.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.smartAttributeGridView.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.smartAttributeGridView.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.smartAttributeGridView.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.smartAttributeGridView.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.smartAttributeGridView.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.smartAttributeGridView.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.smartAttributeGridView.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.smartAttributeGridView.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.smartAttributeGridView.Appearance.Empty.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.smartAttributeGridView.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.smartAttributeGridView.Appearance.EvenRow.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.EvenRow.Options.UseForeColor = True
        Me.smartAttributeGridView.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.smartAttributeGridView.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.smartAttributeGridView.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.smartAttributeGridView.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.smartAttributeGridView.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.smartAttributeGridView.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.smartAttributeGridView.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.smartAttributeGridView.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.smartAttributeGridView.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.smartAttributeGridView.Appearance.FilterPanel.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.FilterPanel.Options.UseForeColor = True
        Me.smartAttributeGridView.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.smartAttributeGridView.Appearance.FixedLine.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.smartAttributeGridView.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.smartAttributeGridView.Appearance.FocusedCell.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.FocusedCell.Options.UseForeColor = True
        Me.smartAttributeGridView.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.smartAttributeGridView.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.smartAttributeGridView.Appearance.FocusedRow.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.FocusedRow.Options.UseForeColor = True
        Me.smartAttributeGridView.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.smartAttributeGridView.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.smartAttributeGridView.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.smartAttributeGridView.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.smartAttributeGridView.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.smartAttributeGridView.Appearance.FooterPanel.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.smartAttributeGridView.Appearance.FooterPanel.Options.UseForeColor = True
        Me.smartAttributeGridView.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.smartAttributeGridView.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.smartAttributeGridView.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.smartAttributeGridView.Appearance.GroupButton.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.GroupButton.Options.UseBorderColor = True
        Me.smartAttributeGridView.Appearance.GroupButton.Options.UseForeColor = True
        Me.smartAttributeGridView.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.smartAttributeGridView.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.smartAttributeGridView.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.smartAttributeGridView.Appearance.GroupFooter.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.smartAttributeGridView.Appearance.GroupFooter.Options.UseForeColor = True
        Me.smartAttributeGridView.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.smartAttributeGridView.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.smartAttributeGridView.Appearance.GroupPanel.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.GroupPanel.Options.UseForeColor = True
        Me.smartAttributeGridView.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.smartAttributeGridView.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.smartAttributeGridView.Appearance.GroupRow.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold)
        Me.smartAttributeGridView.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.smartAttributeGridView.Appearance.GroupRow.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.GroupRow.Options.UseBorderColor = True
        Me.smartAttributeGridView.Appearance.GroupRow.Options.UseFont = True
        Me.smartAttributeGridView.Appearance.GroupRow.Options.UseForeColor = True
        Me.smartAttributeGridView.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.smartAttributeGridView.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.smartAttributeGridView.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.smartAttributeGridView.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.smartAttributeGridView.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.smartAttributeGridView.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.smartAttributeGridView.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.smartAttributeGridView.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.smartAttributeGridView.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.smartAttributeGridView.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.smartAttributeGridView.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.smartAttributeGridView.Appearance.HorzLine.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.smartAttributeGridView.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.smartAttributeGridView.Appearance.OddRow.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.OddRow.Options.UseForeColor = True
        Me.smartAttributeGridView.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.smartAttributeGridView.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.smartAttributeGridView.Appearance.Preview.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.Preview.Options.UseForeColor = True
        Me.smartAttributeGridView.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.smartAttributeGridView.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.smartAttributeGridView.Appearance.Row.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.Row.Options.UseForeColor = True
        Me.smartAttributeGridView.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.smartAttributeGridView.Appearance.RowSeparator.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.smartAttributeGridView.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.smartAttributeGridView.Appearance.SelectedRow.Options.UseBackColor = True
        Me.smartAttributeGridView.Appearance.SelectedRow.Options.UseForeColor = True
        Me.smartAttributeGridView.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.smartAttributeGridView.Appearance.VertLine.Options.UseBackColor = True
        Me.smartAttributeGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.columnAttributeID, Me.columnAttributeName, Me.columnAttributeValue, Me.columnAttributeWorst, Me.columnAttributeThreshold, Me.columnAttributeStatus, Me.columnAttributeValueIsMaximum})
        Me.smartAttributeGridView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.smartAttributeGridView.GridControl = Me.smartAttributeGridControl
        Me.smartAttributeGridView.Name = "smartAttributeGridView"
        Me.smartAttributeGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.smartAttributeGridView.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.smartAttributeGridView.OptionsSelection.EnableAppearanceHideSelection = False
        Me.smartAttributeGridView.OptionsSelection.UseIndicatorForSelection = False
        Me.smartAttributeGridView.OptionsView.EnableAppearanceEvenRow = True
        Me.smartAttributeGridView.OptionsView.EnableAppearanceOddRow = True
        Me.smartAttributeGridView.OptionsView.ShowGroupPanel = False
        Me.smartAttributeGridView.PaintStyleName = "UserSkin"
        '
        'columnAttributeID
        '
        Me.columnAttributeID.AppearanceCell.ForeColor = System.Drawing.Color.Navy
        Me.columnAttributeID.AppearanceCell.Options.UseForeColor = True
        Me.columnAttributeID.AppearanceHeader.BorderColor = System.Drawing.Color.Transparent
        Me.columnAttributeID.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.columnAttributeID.AppearanceHeader.Options.UseBorderColor = True
        Me.columnAttributeID.AppearanceHeader.Options.UseForeColor = True
        Me.columnAttributeID.Caption = Localizator.SG.Get(1319, "ID")
        Me.columnAttributeID.FieldName = Localizator.SG.Get(1319, "ID")
        Me.columnAttributeID.Name = Localizator.SG.Get(1319, "columnAttributeID")
        Me.columnAttributeID.OptionsColumn.AllowEdit = False
        Me.columnAttributeID.OptionsColumn.FixedWidth = True
        Me.columnAttributeID.OptionsColumn.ReadOnly = True
        Me.columnAttributeID.OptionsFilter.AllowAutoFilter = False
        Me.columnAttributeID.OptionsFilter.AllowFilter = False
        Me.columnAttributeID.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.columnAttributeID.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.columnAttributeID.Visible = True
        Me.columnAttributeID.VisibleIndex = 0
        Me.columnAttributeID.Width = 33
        '
        'columnAttributeName
        '
        Me.columnAttributeName.AppearanceCell.ForeColor = System.Drawing.Color.Navy
        Me.columnAttributeName.AppearanceCell.Options.UseForeColor = True
        Me.columnAttributeName.AppearanceHeader.BorderColor = System.Drawing.Color.Transparent
        Me.columnAttributeName.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.columnAttributeName.AppearanceHeader.Options.UseBorderColor = True
        Me.columnAttributeName.AppearanceHeader.Options.UseForeColor = True
        Me.columnAttributeName.Caption = Localizator.SG.Get(1251, "Attribute Name")
        Me.columnAttributeName.FieldName = "Name"
        Me.columnAttributeName.Name = "columnAttributeName"
        Me.columnAttributeName.OptionsColumn.AllowEdit = False
        Me.columnAttributeName.OptionsColumn.FixedWidth = True
        Me.columnAttributeName.OptionsColumn.ReadOnly = True
        Me.columnAttributeName.OptionsFilter.AllowAutoFilter = False
        Me.columnAttributeName.OptionsFilter.AllowFilter = False
        Me.columnAttributeName.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.columnAttributeName.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.columnAttributeName.Visible = True
        Me.columnAttributeName.VisibleIndex = 1
        Me.columnAttributeName.Width = 250
        '
        'columnAttributeValue
        '
        Me.columnAttributeValue.AppearanceCell.ForeColor = System.Drawing.Color.Navy
        Me.columnAttributeValue.AppearanceCell.Options.UseForeColor = True
        Me.columnAttributeValue.AppearanceHeader.BorderColor = System.Drawing.Color.Transparent
        Me.columnAttributeValue.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.columnAttributeValue.AppearanceHeader.Options.UseBorderColor = True
        Me.columnAttributeValue.AppearanceHeader.Options.UseForeColor = True
        Me.columnAttributeValue.Caption = Localizator.SG.Get(1338, "Value")
        Me.columnAttributeValue.FieldName = "CurrentValue"
        Me.columnAttributeValue.Name = "columnAttributeValue"
        Me.columnAttributeValue.OptionsColumn.AllowEdit = False
        Me.columnAttributeValue.OptionsColumn.FixedWidth = True
        Me.columnAttributeValue.OptionsColumn.ReadOnly = True
        Me.columnAttributeValue.OptionsFilter.AllowAutoFilter = False
        Me.columnAttributeValue.OptionsFilter.AllowFilter = False
        Me.columnAttributeValue.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.columnAttributeValue.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.columnAttributeValue.Visible = True
        Me.columnAttributeValue.VisibleIndex = 2
        Me.columnAttributeValue.Width = 50
        '
        'columnAttributeWorst
        '
        Me.columnAttributeWorst.AppearanceCell.ForeColor = System.Drawing.Color.Navy
        Me.columnAttributeWorst.AppearanceCell.Options.UseForeColor = True
        Me.columnAttributeWorst.AppearanceHeader.BorderColor = System.Drawing.Color.Transparent
        Me.columnAttributeWorst.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.columnAttributeWorst.AppearanceHeader.Options.UseBorderColor = True
        Me.columnAttributeWorst.AppearanceHeader.Options.UseForeColor = True
        Me.columnAttributeWorst.Caption = Localizator.SG.Get(2577, "Worst")
        Me.columnAttributeWorst.FieldName = "WorstValue"
        Me.columnAttributeWorst.Name = "columnAttributeWorst"
        Me.columnAttributeWorst.OptionsColumn.AllowEdit = False
        Me.columnAttributeWorst.OptionsColumn.FixedWidth = True
        Me.columnAttributeWorst.OptionsColumn.ReadOnly = True
        Me.columnAttributeWorst.OptionsFilter.AllowAutoFilter = False
        Me.columnAttributeWorst.OptionsFilter.AllowFilter = False
        Me.columnAttributeWorst.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.columnAttributeWorst.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.columnAttributeWorst.Visible = True
        Me.columnAttributeWorst.VisibleIndex = 3
        '
        'columnAttributeThreshold
        '
        Me.columnAttributeThreshold.AppearanceCell.ForeColor = System.Drawing.Color.Navy
        Me.columnAttributeThreshold.AppearanceCell.Options.UseForeColor = True
        Me.columnAttributeThreshold.AppearanceHeader.BorderColor = System.Drawing.Color.Transparent
        Me.columnAttributeThreshold.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.columnAttributeThreshold.AppearanceHeader.Options.UseBorderColor = True
        Me.columnAttributeThreshold.AppearanceHeader.Options.UseForeColor = True
        Me.columnAttributeThreshold.Caption = Localizator.SG.Get(1339, "Threshold")
        Me.columnAttributeThreshold.FieldName = "Threshold"
        Me.columnAttributeThreshold.Name = "columnAttributeThreshold"
        Me.columnAttributeThreshold.OptionsColumn.AllowEdit = False
        Me.columnAttributeThreshold.OptionsColumn.FixedWidth = True
        Me.columnAttributeThreshold.OptionsColumn.ReadOnly = True
        Me.columnAttributeThreshold.OptionsFilter.AllowAutoFilter = False
        Me.columnAttributeThreshold.OptionsFilter.AllowFilter = False
        Me.columnAttributeThreshold.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.columnAttributeThreshold.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.columnAttributeThreshold.Visible = True
        Me.columnAttributeThreshold.VisibleIndex = 4
        '
        'columnAttributeStatus
        '
        Me.columnAttributeStatus.AppearanceCell.ForeColor = System.Drawing.Color.Navy
        Me.columnAttributeStatus.AppearanceCell.Options.UseForeColor = True
        Me.columnAttributeStatus.AppearanceHeader.BorderColor = System.Drawing.Color.Transparent
        Me.columnAttributeStatus.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.columnAttributeStatus.AppearanceHeader.Options.UseBorderColor = True
        Me.columnAttributeStatus.AppearanceHeader.Options.UseForeColor = True
        Me.columnAttributeStatus.Caption = Localizator.SG.Get(1320, "Status")
        Me.columnAttributeStatus.FieldName = "Status"
        Me.columnAttributeStatus.Name = Localizator.SG.Get(1320, "columnAttributeStatus")
        Me.columnAttributeStatus.OptionsColumn.AllowEdit = False
        Me.columnAttributeStatus.OptionsColumn.FixedWidth = True
        Me.columnAttributeStatus.OptionsColumn.ReadOnly = True
        Me.columnAttributeStatus.OptionsFilter.AllowAutoFilter = False
        Me.columnAttributeStatus.OptionsFilter.AllowFilter = False
        Me.columnAttributeStatus.OptionsFilter.ImmediateUpdateAutoFilter = False
        Me.columnAttributeStatus.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.columnAttributeStatus.Visible = True
        Me.columnAttributeStatus.VisibleIndex = 5
        '
        'columnAttributeValueIsMaximum
        '
        Me.columnAttributeValueIsMaximum.Caption = Localizator.SG.Get(1223, "ValueisMaximum")
        Me.columnAttributeValueIsMaximum.FieldName = "ValueisMaximum"
        Me.columnAttributeValueIsMaximum.Name = "columnAttributeValueIsMaximum"
        Me.columnAttributeValueIsMaximum.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        '
        'label29
        '
        Me.label29.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label29.AutoEllipsis = True
        Me.label29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.label29.Location = New System.Drawing.Point(3, 453)
        Me.label29.Name = "label29"
        Me.label29.Size = New System.Drawing.Size(850, 75)
        Me.label29.TabIndex = 35
        Me.label29.Text = Localizator.SG.Get(1340, "SMART Summary")
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.label2.Location = New System.Drawing.Point(555, 41)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(51, 13)
        Me.label2.TabIndex = 11
        Me.label2.Text = Localizator.SG.Get(1341, "Attributes")
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(180, 371)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(64, 17)
        Me.label4.TabIndex = 37
        Me.label4.Text = "Temperature"
        Me.label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'label3
        '
        Me.label3.Location = New System.Drawing.Point(30, 371)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(67, 17)
        Me.label3.TabIndex = 38
        Me.label3.Text = "Reliability"
        Me.label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SmartDetailPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label29)
        Me.Controls.Add(Me.smartAttributeGridControl)
        Me.Controls.Add(Me.label12)
        Me.Controls.Add(Me.label17)
        Me.Controls.Add(Me.textBox20)
        Me.Controls.Add(Me.label15)
        Me.Controls.Add(Me.textBox17)
        Me.Controls.Add(Me.label14)
        Me.Controls.Add(Me.textBox15)
        Me.Controls.Add(Me.label13)
        Me.Controls.Add(Me.textBox14)
        Me.Controls.Add(Me.label10)
        Me.Controls.Add(Me.textBox13)
        Me.Controls.Add(Me.label9)
        Me.Controls.Add(Me.textBox10)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.textBox9)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.textBox6)
        Me.Controls.Add(Me.label23)
        Me.Controls.Add(Me.textBox5)
        Me.Controls.Add(Me.label22)
        Me.Controls.Add(Me.textBox3)
        Me.Controls.Add(Me.label21)
        Me.Controls.Add(Me.textBox2)
        Me.Controls.Add(Me.label20)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.GaugeControlTemperature)
        Me.Controls.Add(Me.GaugeControlPerformance2)
        Me.Controls.Add(Me.GaugeControlPerformance)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.label4)
        Me.Name = "uc_SmartStatusControl"
        Me.Size = New System.Drawing.Size(856, 528)
        Me.Controls.SetChildIndex(Me.label4, 0)
        Me.Controls.SetChildIndex(Me.label3, 0)
        Me.Controls.SetChildIndex(Me.GaugeControlPerformance, 0)
        Me.Controls.SetChildIndex(Me.GaugeControlPerformance2, 0)
        Me.Controls.SetChildIndex(Me.GaugeControlTemperature, 0)
        Me.Controls.SetChildIndex(Me.textBox1, 0)
        Me.Controls.SetChildIndex(Me.label20, 0)
        Me.Controls.SetChildIndex(Me.textBox2, 0)
        Me.Controls.SetChildIndex(Me.label21, 0)
        Me.Controls.SetChildIndex(Me.textBox3, 0)
        Me.Controls.SetChildIndex(Me.label22, 0)
        Me.Controls.SetChildIndex(Me.textBox5, 0)
        Me.Controls.SetChildIndex(Me.label23, 0)
        Me.Controls.SetChildIndex(Me.textBox6, 0)
        Me.Controls.SetChildIndex(Me.label5, 0)
        Me.Controls.SetChildIndex(Me.textBox9, 0)
        Me.Controls.SetChildIndex(Me.label6, 0)
        Me.Controls.SetChildIndex(Me.textBox10, 0)
        Me.Controls.SetChildIndex(Me.label9, 0)
        Me.Controls.SetChildIndex(Me.textBox13, 0)
        Me.Controls.SetChildIndex(Me.label10, 0)
        Me.Controls.SetChildIndex(Me.textBox14, 0)
        Me.Controls.SetChildIndex(Me.label13, 0)
        Me.Controls.SetChildIndex(Me.textBox15, 0)
        Me.Controls.SetChildIndex(Me.label14, 0)
        Me.Controls.SetChildIndex(Me.textBox17, 0)
        Me.Controls.SetChildIndex(Me.label15, 0)
        Me.Controls.SetChildIndex(Me.textBox20, 0)
        Me.Controls.SetChildIndex(Me.label17, 0)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        Me.Controls.SetChildIndex(Me.label12, 0)
        Me.Controls.SetChildIndex(Me.smartAttributeGridControl, 0)
        Me.Controls.SetChildIndex(Me.label29, 0)
        Me.Controls.SetChildIndex(Me.label2, 0)
        Me.GaugeControlPerformance.ResumeLayout(False)
        Me.GaugeControlPerformance.PerformLayout()
        CType(Me.CircularGauge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleBackgroundLayerComponent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleComponent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleBackgroundLayerComponent2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleEffectLayerComponent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArcScaleNeedleComponent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinearGauge2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinearScaleBackgroundLayerComponent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinearScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinearScaleStateIndicatorComponent2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinearScaleStateIndicatorComponent3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinearScaleStateIndicatorComponent5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinearScaleStateIndicatorComponent6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinearScaleStateIndicatorComponent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinearScaleStateIndicatorComponent7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinearScaleStateIndicatorComponent8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinearScaleStateIndicatorComponent10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinearScaleStateIndicatorComponent11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinearScaleStateIndicatorComponent9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.linearGauge1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinearScaleBackgroundLayerComponent2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinearScaleComponent2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinearScaleLevelComponent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinearScaleComponent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.smartAttributeGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.smartAttributeGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private GaugeControlPerformance As DevExpress.XtraGauges.Win.GaugeControl
    Private CircularGauge As DevExpress.XtraGauges.Win.Gauges.Circular.CircularGauge
    Private ArcScaleBackgroundLayerComponent1 As DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent
    Private ArcScaleComponent As DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleComponent
    Private ArcScaleBackgroundLayerComponent2 As DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleBackgroundLayerComponent
    Private ArcScaleEffectLayerComponent1 As DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleEffectLayerComponent
    Private ArcScaleNeedleComponent As DevExpress.XtraGauges.Win.Gauges.Circular.ArcScaleNeedleComponent
    Private label12 As System.Windows.Forms.Label
    Private lblGeneralReadoutPerformance As System.Windows.Forms.Label
    Private label28 As System.Windows.Forms.Label
    Private label18 As System.Windows.Forms.Label
    Private GaugeControlPerformance2 As DevExpress.XtraGauges.Win.GaugeControl
    Private LinearGauge2 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearGauge
    Private LinearScaleBackgroundLayerComponent1 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleBackgroundLayerComponent
    Private LinearScale As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleComponent
    Private LinearScaleStateIndicatorComponent2 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
    Private LinearScaleStateIndicatorComponent3 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
    Private LinearScaleStateIndicatorComponent5 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
    Private LinearScaleStateIndicatorComponent6 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
    Private LinearScaleStateIndicatorComponent1 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
    Private LinearScaleStateIndicatorComponent7 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
    Private LinearScaleStateIndicatorComponent8 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
    Private LinearScaleStateIndicatorComponent10 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
    Private LinearScaleStateIndicatorComponent11 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
    Private LinearScaleStateIndicatorComponent9 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleStateIndicatorComponent
    Private GaugeControlTemperature As DevExpress.XtraGauges.Win.GaugeControl
    Private linearGauge1 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearGauge
    Private LinearScaleBackgroundLayerComponent2 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleBackgroundLayerComponent
    Private LinearScaleComponent2 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleComponent
    Private LinearScaleLevelComponent1 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleLevelComponent
    Private LinearScaleComponent1 As DevExpress.XtraGauges.Win.Gauges.Linear.LinearScaleComponent
    Private textBox1 As System.Windows.Forms.TextBox
    Private label20 As System.Windows.Forms.Label
    Private label21 As System.Windows.Forms.Label
    Private textBox2 As System.Windows.Forms.TextBox
    Private label22 As System.Windows.Forms.Label
    Private textBox3 As System.Windows.Forms.TextBox
    Private label23 As System.Windows.Forms.Label
    Private textBox5 As System.Windows.Forms.TextBox
    Private label5 As System.Windows.Forms.Label
    Private textBox6 As System.Windows.Forms.TextBox
    Private label6 As System.Windows.Forms.Label
    Private textBox9 As System.Windows.Forms.TextBox
    Private label9 As System.Windows.Forms.Label
    Private textBox10 As System.Windows.Forms.TextBox
    Private label10 As System.Windows.Forms.Label
    Private textBox13 As System.Windows.Forms.TextBox
    Private label13 As System.Windows.Forms.Label
    Private textBox14 As System.Windows.Forms.TextBox
    Private label14 As System.Windows.Forms.Label
    Private textBox15 As System.Windows.Forms.TextBox
    Private label15 As System.Windows.Forms.Label
    Private textBox17 As System.Windows.Forms.TextBox
    Private label17 As System.Windows.Forms.Label
    Private textBox20 As System.Windows.Forms.TextBox
    Private smartAttributeGridControl As DevExpress.XtraGrid.GridControl
    Private smartAttributeGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Private columnAttributeID As DevExpress.XtraGrid.Columns.GridColumn
    Private columnAttributeName As DevExpress.XtraGrid.Columns.GridColumn
    Private columnAttributeValue As DevExpress.XtraGrid.Columns.GridColumn
    Private columnAttributeWorst As DevExpress.XtraGrid.Columns.GridColumn
    Private columnAttributeThreshold As DevExpress.XtraGrid.Columns.GridColumn
    Private columnAttributeStatus As DevExpress.XtraGrid.Columns.GridColumn
    Private columnAttributeValueIsMaximum As DevExpress.XtraGrid.Columns.GridColumn
    Private label29 As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private label4 As System.Windows.Forms.Label
    Private label3 As System.Windows.Forms.Label
    Private Label19 As System.Windows.Forms.Label
End Class
