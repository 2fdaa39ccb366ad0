Partial Class RecordDetailPanel
    Inherits CollapsiblePanel

    'Control overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    Private Sub InitializeComponent()
        Me.tableLayout = New System.Windows.Forms.TableLayoutPanel
        Me.txtColumn1Row1 = New DevExpress.XtraEditors.TextEdit
        Me.lblDetail2 = New System.Windows.Forms.Label
        Me.lblColumn4 = New System.Windows.Forms.Label
        Me.lblColumn3 = New System.Windows.Forms.Label
        Me.lblColumn2 = New System.Windows.Forms.Label
        Me.lblColumn1 = New System.Windows.Forms.Label
        Me.lblDetailHeader = New System.Windows.Forms.Label
        Me.lblRow6 = New System.Windows.Forms.Label
        Me.lblRow5 = New System.Windows.Forms.Label
        Me.lblRow4 = New System.Windows.Forms.Label
        Me.lblRow3 = New System.Windows.Forms.Label
        Me.lblRow2 = New System.Windows.Forms.Label
        Me.lblRow1 = New System.Windows.Forms.Label
        Me.txtRow0 = New DevExpress.XtraEditors.TextEdit
        Me.lblRow0 = New System.Windows.Forms.Label
        Me.txtRow1 = New DevExpress.XtraEditors.TextEdit
        Me.txtRow2 = New DevExpress.XtraEditors.TextEdit
        Me.txtRow3 = New DevExpress.XtraEditors.TextEdit
        Me.txtRow4 = New DevExpress.XtraEditors.TextEdit
        Me.txtRow5 = New DevExpress.XtraEditors.TextEdit
        Me.txtRow6 = New DevExpress.XtraEditors.TextEdit
        Me.lblDetail1 = New System.Windows.Forms.Label
        Me.lblDetail3 = New System.Windows.Forms.Label
        Me.lblDetail4 = New System.Windows.Forms.Label
        Me.lblDetail5 = New System.Windows.Forms.Label
        Me.lblDetail6 = New System.Windows.Forms.Label
        Me.txtColumn2Row1 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn3Row1 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn4Row1 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn1Row2 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn2Row2 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn3Row2 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn4Row2 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn1Row3 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn2Row3 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn3Row3 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn4Row3 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn1Row4 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn2Row4 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn3Row4 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn4Row4 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn1Row5 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn2Row5 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn3Row5 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn4Row5 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn1Row6 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn2Row6 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn3Row6 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn4Row6 = New DevExpress.XtraEditors.TextEdit
        Me.lblDetail7 = New System.Windows.Forms.Label
        Me.txtColumn2Row7 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn1Row7 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn3Row7 = New DevExpress.XtraEditors.TextEdit
        Me.txtColumn4Row7 = New DevExpress.XtraEditors.TextEdit
        Me.tableLayout.SuspendLayout()
        CType(Me.txtColumn1Row1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRow0.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRow1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRow2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRow3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRow4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRow5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRow6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn2Row1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn3Row1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn4Row1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn1Row2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn2Row2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn3Row2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn4Row2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn1Row3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn2Row3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn3Row3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn4Row3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn1Row4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn2Row4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn3Row4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn4Row4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn1Row5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn2Row5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn3Row5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn4Row5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn1Row6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn2Row6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn3Row6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn4Row6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn2Row7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn1Row7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn3Row7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtColumn4Row7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Size = New System.Drawing.Size(815, 18)
        Me.TitleLabel.Text = ""
        '
        'tableLayout
        '
        Me.tableLayout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tableLayout.BackColor = System.Drawing.Color.Transparent
        Me.tableLayout.ColumnCount = 8
        Me.tableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5057!))
        Me.tableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.52406!))
        Me.tableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 2.472188!))
        Me.tableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.32757!))
        Me.tableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.50946!))
        Me.tableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.50946!))
        Me.tableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.50946!))
        Me.tableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.50946!))
        Me.tableLayout.Controls.Add(Me.txtColumn4Row7, 7, 7)
        Me.tableLayout.Controls.Add(Me.txtColumn3Row7, 6, 7)
        Me.tableLayout.Controls.Add(Me.txtColumn1Row7, 4, 7)
        Me.tableLayout.Controls.Add(Me.txtColumn2Row7, 5, 7)
        Me.tableLayout.Controls.Add(Me.lblDetail7, 3, 7)
        Me.tableLayout.Controls.Add(Me.txtColumn1Row1, 4, 1)
        Me.tableLayout.Controls.Add(Me.lblDetail2, 3, 2)
        Me.tableLayout.Controls.Add(Me.lblColumn4, 7, 0)
        Me.tableLayout.Controls.Add(Me.lblColumn3, 6, 0)
        Me.tableLayout.Controls.Add(Me.lblColumn2, 5, 0)
        Me.tableLayout.Controls.Add(Me.lblColumn1, 4, 0)
        Me.tableLayout.Controls.Add(Me.lblDetailHeader, 3, 0)
        Me.tableLayout.Controls.Add(Me.lblRow6, 0, 6)
        Me.tableLayout.Controls.Add(Me.lblRow5, 0, 5)
        Me.tableLayout.Controls.Add(Me.lblRow4, 0, 4)
        Me.tableLayout.Controls.Add(Me.lblRow3, 0, 3)
        Me.tableLayout.Controls.Add(Me.lblRow2, 0, 2)
        Me.tableLayout.Controls.Add(Me.lblRow1, 0, 1)
        Me.tableLayout.Controls.Add(Me.txtRow0, 1, 0)
        Me.tableLayout.Controls.Add(Me.lblRow0, 0, 0)
        Me.tableLayout.Controls.Add(Me.txtRow1, 1, 1)
        Me.tableLayout.Controls.Add(Me.txtRow2, 1, 2)
        Me.tableLayout.Controls.Add(Me.txtRow3, 1, 3)
        Me.tableLayout.Controls.Add(Me.txtRow4, 1, 4)
        Me.tableLayout.Controls.Add(Me.txtRow5, 1, 5)
        Me.tableLayout.Controls.Add(Me.txtRow6, 1, 6)
        Me.tableLayout.Controls.Add(Me.lblDetail1, 3, 1)
        Me.tableLayout.Controls.Add(Me.lblDetail3, 3, 3)
        Me.tableLayout.Controls.Add(Me.lblDetail4, 3, 4)
        Me.tableLayout.Controls.Add(Me.lblDetail5, 3, 5)
        Me.tableLayout.Controls.Add(Me.lblDetail6, 3, 6)
        Me.tableLayout.Controls.Add(Me.txtColumn2Row1, 5, 1)
        Me.tableLayout.Controls.Add(Me.txtColumn3Row1, 6, 1)
        Me.tableLayout.Controls.Add(Me.txtColumn4Row1, 7, 1)
        Me.tableLayout.Controls.Add(Me.txtColumn1Row2, 4, 2)
        Me.tableLayout.Controls.Add(Me.txtColumn2Row2, 5, 2)
        Me.tableLayout.Controls.Add(Me.txtColumn3Row2, 6, 2)
        Me.tableLayout.Controls.Add(Me.txtColumn4Row2, 7, 2)
        Me.tableLayout.Controls.Add(Me.txtColumn1Row3, 4, 3)
        Me.tableLayout.Controls.Add(Me.txtColumn2Row3, 5, 3)
        Me.tableLayout.Controls.Add(Me.txtColumn3Row3, 6, 3)
        Me.tableLayout.Controls.Add(Me.txtColumn4Row3, 7, 3)
        Me.tableLayout.Controls.Add(Me.txtColumn1Row4, 4, 4)
        Me.tableLayout.Controls.Add(Me.txtColumn2Row4, 5, 4)
        Me.tableLayout.Controls.Add(Me.txtColumn3Row4, 6, 4)
        Me.tableLayout.Controls.Add(Me.txtColumn4Row4, 7, 4)
        Me.tableLayout.Controls.Add(Me.txtColumn1Row5, 4, 5)
        Me.tableLayout.Controls.Add(Me.txtColumn2Row5, 5, 5)
        Me.tableLayout.Controls.Add(Me.txtColumn3Row5, 6, 5)
        Me.tableLayout.Controls.Add(Me.txtColumn4Row5, 7, 5)
        Me.tableLayout.Controls.Add(Me.txtColumn1Row6, 4, 6)
        Me.tableLayout.Controls.Add(Me.txtColumn2Row6, 5, 6)
        Me.tableLayout.Controls.Add(Me.txtColumn3Row6, 6, 6)
        Me.tableLayout.Controls.Add(Me.txtColumn4Row6, 7, 6)
        Me.tableLayout.Location = New System.Drawing.Point(3, 21)
        Me.tableLayout.Name = ""
        Me.tableLayout.RowCount = 8
        Me.tableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tableLayout.Size = New System.Drawing.Size(809, 180)
        Me.tableLayout.TabIndex = 0
        '
        'txtColumn1Row1
        '
        Me.txtColumn1Row1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn1Row1.Enabled = False
        Me.txtColumn1Row1.Location = New System.Drawing.Point(406, 25)
        Me.txtColumn1Row1.Name = ""
        Me.txtColumn1Row1.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn1Row1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn1Row1.Properties.ReadOnly = True
        Me.txtColumn1Row1.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn1Row1.TabIndex = 40
        '
        'lblDetail2
        '
        Me.lblDetail2.AutoSize = True
        Me.lblDetail2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDetail2.Location = New System.Drawing.Point(282, 44)
        Me.lblDetail2.Name = ""
        Me.lblDetail2.Size = New System.Drawing.Size(118, 22)
        Me.lblDetail2.TabIndex = 8
        Me.lblDetail2.Text = Localizator.SG.[Get](1473, "")
        Me.lblDetail2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblColumn4
        '
        Me.lblColumn4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblColumn4.Location = New System.Drawing.Point(709, 0)
        Me.lblColumn4.Name = ""
        Me.lblColumn4.Size = New System.Drawing.Size(97, 22)
        Me.lblColumn4.TabIndex = 49
        Me.lblColumn4.Text = ""
        Me.lblColumn4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColumn3
        '
        Me.lblColumn3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblColumn3.Location = New System.Drawing.Point(608, 0)
        Me.lblColumn3.Name = ""
        Me.lblColumn3.Size = New System.Drawing.Size(95, 22)
        Me.lblColumn3.TabIndex = 48
        Me.lblColumn3.Text = ""
        Me.lblColumn3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColumn2
        '
        Me.lblColumn2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblColumn2.Location = New System.Drawing.Point(507, 0)
        Me.lblColumn2.Name = ""
        Me.lblColumn2.Size = New System.Drawing.Size(95, 22)
        Me.lblColumn2.TabIndex = 47
        Me.lblColumn2.Text = ""
        Me.lblColumn2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblColumn1
        '
        Me.lblColumn1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblColumn1.Location = New System.Drawing.Point(406, 0)
        Me.lblColumn1.Name = ""
        Me.lblColumn1.Size = New System.Drawing.Size(95, 22)
        Me.lblColumn1.TabIndex = 46
        Me.lblColumn1.Text = ""
        Me.lblColumn1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDetailHeader
        '
        Me.lblDetailHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDetailHeader.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblDetailHeader.Location = New System.Drawing.Point(282, 0)
        Me.lblDetailHeader.Name = ""
        Me.lblDetailHeader.Size = New System.Drawing.Size(118, 22)
        Me.lblDetailHeader.TabIndex = 44
        Me.lblDetailHeader.Text = Localizator.SG.[Get](1474, "")
        Me.lblDetailHeader.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRow6
        '
        Me.lblRow6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRow6.Location = New System.Drawing.Point(3, 132)
        Me.lblRow6.Name = ""
        Me.lblRow6.Size = New System.Drawing.Size(95, 22)
        Me.lblRow6.TabIndex = 37
        Me.lblRow6.Text = Localizator.SG.[Get](1475, "")
        Me.lblRow6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRow5
        '
        Me.lblRow5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRow5.Location = New System.Drawing.Point(3, 110)
        Me.lblRow5.Name = ""
        Me.lblRow5.Size = New System.Drawing.Size(95, 22)
        Me.lblRow5.TabIndex = 36
        Me.lblRow5.Text = Localizator.SG.[Get](1330, "")
        Me.lblRow5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRow4
        '
        Me.lblRow4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRow4.Location = New System.Drawing.Point(3, 88)
        Me.lblRow4.Name = ""
        Me.lblRow4.Size = New System.Drawing.Size(95, 22)
        Me.lblRow4.TabIndex = 35
        Me.lblRow4.Text = Localizator.SG.[Get](1476, "")
        Me.lblRow4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRow3
        '
        Me.lblRow3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRow3.Location = New System.Drawing.Point(3, 66)
        Me.lblRow3.Name = ""
        Me.lblRow3.Size = New System.Drawing.Size(95, 22)
        Me.lblRow3.TabIndex = 34
        Me.lblRow3.Text = Localizator.SG.[Get](1326, "")
        Me.lblRow3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRow2
        '
        Me.lblRow2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRow2.Location = New System.Drawing.Point(3, 44)
        Me.lblRow2.Name = ""
        Me.lblRow2.Size = New System.Drawing.Size(95, 22)
        Me.lblRow2.TabIndex = 33
        Me.lblRow2.Text = Localizator.SG.[Get](1477, "")
        Me.lblRow2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRow1
        '
        Me.lblRow1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRow1.Location = New System.Drawing.Point(3, 22)
        Me.lblRow1.Name = ""
        Me.lblRow1.Size = New System.Drawing.Size(95, 22)
        Me.lblRow1.TabIndex = 32
        Me.lblRow1.Text = Localizator.SG.[Get](1303, "")
        Me.lblRow1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRow0
        '
        Me.txtRow0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtRow0.Location = New System.Drawing.Point(104, 3)
        Me.txtRow0.Name = ""
        Me.txtRow0.Properties.Appearance.Options.UseTextOptions = True
        Me.txtRow0.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtRow0.Properties.ReadOnly = True
        Me.txtRow0.Size = New System.Drawing.Size(152, 20)
        Me.txtRow0.TabIndex = 31
        '
        'lblRow0
        '
        Me.lblRow0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRow0.Location = New System.Drawing.Point(3, 0)
        Me.lblRow0.Name = ""
        Me.lblRow0.Size = New System.Drawing.Size(95, 22)
        Me.lblRow0.TabIndex = 0
        Me.lblRow0.Text = Localizator.SG.[Get](1301, "")
        Me.lblRow0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRow1
        '
        Me.txtRow1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtRow1.Location = New System.Drawing.Point(104, 25)
        Me.txtRow1.Name = ""
        Me.txtRow1.Properties.Appearance.Options.UseTextOptions = True
        Me.txtRow1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtRow1.Properties.ReadOnly = True
        Me.txtRow1.Size = New System.Drawing.Size(152, 20)
        Me.txtRow1.TabIndex = 38
        '
        'txtRow2
        '
        Me.txtRow2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtRow2.Location = New System.Drawing.Point(104, 47)
        Me.txtRow2.Name = ""
        Me.txtRow2.Properties.Appearance.Options.UseTextOptions = True
        Me.txtRow2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtRow2.Properties.ReadOnly = True
        Me.txtRow2.Size = New System.Drawing.Size(152, 20)
        Me.txtRow2.TabIndex = 39
        '
        'txtRow3
        '
        Me.txtRow3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtRow3.Location = New System.Drawing.Point(104, 69)
        Me.txtRow3.Name = ""
        Me.txtRow3.Properties.Appearance.Options.UseTextOptions = True
        Me.txtRow3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtRow3.Properties.ReadOnly = True
        Me.txtRow3.Size = New System.Drawing.Size(152, 20)
        Me.txtRow3.TabIndex = 40
        '
        'txtRow4
        '
        Me.txtRow4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtRow4.Location = New System.Drawing.Point(104, 91)
        Me.txtRow4.Name = ""
        Me.txtRow4.Properties.Appearance.Options.UseTextOptions = True
        Me.txtRow4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtRow4.Properties.ReadOnly = True
        Me.txtRow4.Size = New System.Drawing.Size(152, 20)
        Me.txtRow4.TabIndex = 41
        '
        'txtRow5
        '
        Me.txtRow5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtRow5.Location = New System.Drawing.Point(104, 113)
        Me.txtRow5.Name = ""
        Me.txtRow5.Properties.Appearance.Options.UseTextOptions = True
        Me.txtRow5.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtRow5.Properties.ReadOnly = True
        Me.txtRow5.Size = New System.Drawing.Size(152, 20)
        Me.txtRow5.TabIndex = 42
        '
        'txtRow6
        '
        Me.txtRow6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtRow6.Location = New System.Drawing.Point(104, 135)
        Me.txtRow6.Name = ""
        Me.txtRow6.Properties.Appearance.Options.UseTextOptions = True
        Me.txtRow6.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtRow6.Properties.ReadOnly = True
        Me.txtRow6.Size = New System.Drawing.Size(152, 20)
        Me.txtRow6.TabIndex = 43
        '
        'lblDetail1
        '
        Me.lblDetail1.AutoSize = True
        Me.lblDetail1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDetail1.Location = New System.Drawing.Point(282, 22)
        Me.lblDetail1.Name = ""
        Me.lblDetail1.Size = New System.Drawing.Size(118, 22)
        Me.lblDetail1.TabIndex = 7
        Me.lblDetail1.Text = Localizator.SG.[Get](1478, "")
        Me.lblDetail1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDetail3
        '
        Me.lblDetail3.AutoSize = True
        Me.lblDetail3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDetail3.Location = New System.Drawing.Point(282, 66)
        Me.lblDetail3.Name = ""
        Me.lblDetail3.Size = New System.Drawing.Size(118, 22)
        Me.lblDetail3.TabIndex = 50
        Me.lblDetail3.Text = Localizator.SG.[Get](1479, "")
        Me.lblDetail3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDetail4
        '
        Me.lblDetail4.AutoSize = True
        Me.lblDetail4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDetail4.Location = New System.Drawing.Point(282, 88)
        Me.lblDetail4.Name = ""
        Me.lblDetail4.Size = New System.Drawing.Size(118, 22)
        Me.lblDetail4.TabIndex = 51
        Me.lblDetail4.Text = ""
        Me.lblDetail4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDetail5
        '
        Me.lblDetail5.AutoSize = True
        Me.lblDetail5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDetail5.Location = New System.Drawing.Point(282, 110)
        Me.lblDetail5.Name = ""
        Me.lblDetail5.Size = New System.Drawing.Size(118, 22)
        Me.lblDetail5.TabIndex = 52
        Me.lblDetail5.Text = ""
        Me.lblDetail5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDetail6
        '
        Me.lblDetail6.AutoSize = True
        Me.lblDetail6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDetail6.Location = New System.Drawing.Point(282, 132)
        Me.lblDetail6.Name = ""
        Me.lblDetail6.Size = New System.Drawing.Size(118, 22)
        Me.lblDetail6.TabIndex = 53
        Me.lblDetail6.Text = ""
        Me.lblDetail6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColumn2Row1
        '
        Me.txtColumn2Row1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn2Row1.Enabled = False
        Me.txtColumn2Row1.Location = New System.Drawing.Point(507, 25)
        Me.txtColumn2Row1.Name = ""
        Me.txtColumn2Row1.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn2Row1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn2Row1.Properties.ReadOnly = True
        Me.txtColumn2Row1.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn2Row1.TabIndex = 54
        '
        'txtColumn3Row1
        '
        Me.txtColumn3Row1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn3Row1.Enabled = False
        Me.txtColumn3Row1.Location = New System.Drawing.Point(608, 25)
        Me.txtColumn3Row1.Name = ""
        Me.txtColumn3Row1.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn3Row1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn3Row1.Properties.ReadOnly = True
        Me.txtColumn3Row1.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn3Row1.TabIndex = 55
        '
        'txtColumn4Row1
        '
        Me.txtColumn4Row1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn4Row1.Enabled = False
        Me.txtColumn4Row1.Location = New System.Drawing.Point(709, 25)
        Me.txtColumn4Row1.Name = ""
        Me.txtColumn4Row1.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn4Row1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn4Row1.Properties.ReadOnly = True
        Me.txtColumn4Row1.Size = New System.Drawing.Size(97, 20)
        Me.txtColumn4Row1.TabIndex = 56
        '
        'txtColumn1Row2
        '
        Me.txtColumn1Row2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn1Row2.Enabled = False
        Me.txtColumn1Row2.Location = New System.Drawing.Point(406, 47)
        Me.txtColumn1Row2.Name = ""
        Me.txtColumn1Row2.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn1Row2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn1Row2.Properties.ReadOnly = True
        Me.txtColumn1Row2.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn1Row2.TabIndex = 57
        '
        'txtColumn2Row2
        '
        Me.txtColumn2Row2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn2Row2.Enabled = False
        Me.txtColumn2Row2.Location = New System.Drawing.Point(507, 47)
        Me.txtColumn2Row2.Name = ""
        Me.txtColumn2Row2.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn2Row2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn2Row2.Properties.ReadOnly = True
        Me.txtColumn2Row2.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn2Row2.TabIndex = 58
        '
        'txtColumn3Row2
        '
        Me.txtColumn3Row2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn3Row2.Enabled = False
        Me.txtColumn3Row2.Location = New System.Drawing.Point(608, 47)
        Me.txtColumn3Row2.Name = ""
        Me.txtColumn3Row2.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn3Row2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn3Row2.Properties.ReadOnly = True
        Me.txtColumn3Row2.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn3Row2.TabIndex = 59
        '
        'txtColumn4Row2
        '
        Me.txtColumn4Row2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn4Row2.Enabled = False
        Me.txtColumn4Row2.Location = New System.Drawing.Point(709, 47)
        Me.txtColumn4Row2.Name = ""
        Me.txtColumn4Row2.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn4Row2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn4Row2.Properties.ReadOnly = True
        Me.txtColumn4Row2.Size = New System.Drawing.Size(97, 20)
        Me.txtColumn4Row2.TabIndex = 60
        '
        'txtColumn1Row3
        '
        Me.txtColumn1Row3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn1Row3.Enabled = False
        Me.txtColumn1Row3.Location = New System.Drawing.Point(406, 69)
        Me.txtColumn1Row3.Name = ""
        Me.txtColumn1Row3.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn1Row3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn1Row3.Properties.ReadOnly = True
        Me.txtColumn1Row3.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn1Row3.TabIndex = 61
        '
        'txtColumn2Row3
        '
        Me.txtColumn2Row3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn2Row3.Enabled = False
        Me.txtColumn2Row3.Location = New System.Drawing.Point(507, 69)
        Me.txtColumn2Row3.Name = ""
        Me.txtColumn2Row3.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn2Row3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn2Row3.Properties.ReadOnly = True
        Me.txtColumn2Row3.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn2Row3.TabIndex = 62
        '
        'txtColumn3Row3
        '
        Me.txtColumn3Row3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn3Row3.Enabled = False
        Me.txtColumn3Row3.Location = New System.Drawing.Point(608, 69)
        Me.txtColumn3Row3.Name = ""
        Me.txtColumn3Row3.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn3Row3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn3Row3.Properties.ReadOnly = True
        Me.txtColumn3Row3.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn3Row3.TabIndex = 63
        '
        'txtColumn4Row3
        '
        Me.txtColumn4Row3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn4Row3.Enabled = False
        Me.txtColumn4Row3.Location = New System.Drawing.Point(709, 69)
        Me.txtColumn4Row3.Name = ""
        Me.txtColumn4Row3.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn4Row3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn4Row3.Properties.ReadOnly = True
        Me.txtColumn4Row3.Size = New System.Drawing.Size(97, 20)
        Me.txtColumn4Row3.TabIndex = 64
        '
        'txtColumn1Row4
        '
        Me.txtColumn1Row4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn1Row4.Enabled = False
        Me.txtColumn1Row4.Location = New System.Drawing.Point(406, 91)
        Me.txtColumn1Row4.Name = ""
        Me.txtColumn1Row4.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn1Row4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn1Row4.Properties.ReadOnly = True
        Me.txtColumn1Row4.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn1Row4.TabIndex = 65
        '
        'txtColumn2Row4
        '
        Me.txtColumn2Row4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn2Row4.Enabled = False
        Me.txtColumn2Row4.Location = New System.Drawing.Point(507, 91)
        Me.txtColumn2Row4.Name = ""
        Me.txtColumn2Row4.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn2Row4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn2Row4.Properties.ReadOnly = True
        Me.txtColumn2Row4.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn2Row4.TabIndex = 66
        '
        'txtColumn3Row4
        '
        Me.txtColumn3Row4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn3Row4.Enabled = False
        Me.txtColumn3Row4.Location = New System.Drawing.Point(608, 91)
        Me.txtColumn3Row4.Name = ""
        Me.txtColumn3Row4.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn3Row4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn3Row4.Properties.ReadOnly = True
        Me.txtColumn3Row4.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn3Row4.TabIndex = 67
        '
        'txtColumn4Row4
        '
        Me.txtColumn4Row4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn4Row4.Enabled = False
        Me.txtColumn4Row4.Location = New System.Drawing.Point(709, 91)
        Me.txtColumn4Row4.Name = ""
        Me.txtColumn4Row4.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn4Row4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn4Row4.Properties.ReadOnly = True
        Me.txtColumn4Row4.Size = New System.Drawing.Size(97, 20)
        Me.txtColumn4Row4.TabIndex = 68
        '
        'txtColumn1Row5
        '
        Me.txtColumn1Row5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn1Row5.Enabled = False
        Me.txtColumn1Row5.Location = New System.Drawing.Point(406, 113)
        Me.txtColumn1Row5.Name = ""
        Me.txtColumn1Row5.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn1Row5.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn1Row5.Properties.ReadOnly = True
        Me.txtColumn1Row5.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn1Row5.TabIndex = 69
        '
        'txtColumn2Row5
        '
        Me.txtColumn2Row5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn2Row5.Enabled = False
        Me.txtColumn2Row5.Location = New System.Drawing.Point(507, 113)
        Me.txtColumn2Row5.Name = ""
        Me.txtColumn2Row5.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn2Row5.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn2Row5.Properties.ReadOnly = True
        Me.txtColumn2Row5.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn2Row5.TabIndex = 70
        '
        'txtColumn3Row5
        '
        Me.txtColumn3Row5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn3Row5.Enabled = False
        Me.txtColumn3Row5.Location = New System.Drawing.Point(608, 113)
        Me.txtColumn3Row5.Name = ""
        Me.txtColumn3Row5.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn3Row5.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn3Row5.Properties.ReadOnly = True
        Me.txtColumn3Row5.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn3Row5.TabIndex = 71
        '
        'txtColumn4Row5
        '
        Me.txtColumn4Row5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn4Row5.Enabled = False
        Me.txtColumn4Row5.Location = New System.Drawing.Point(709, 113)
        Me.txtColumn4Row5.Name = ""
        Me.txtColumn4Row5.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn4Row5.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn4Row5.Properties.ReadOnly = True
        Me.txtColumn4Row5.Size = New System.Drawing.Size(97, 20)
        Me.txtColumn4Row5.TabIndex = 72
        '
        'txtColumn1Row6
        '
        Me.txtColumn1Row6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn1Row6.Enabled = False
        Me.txtColumn1Row6.Location = New System.Drawing.Point(406, 135)
        Me.txtColumn1Row6.Name = ""
        Me.txtColumn1Row6.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn1Row6.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn1Row6.Properties.ReadOnly = True
        Me.txtColumn1Row6.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn1Row6.TabIndex = 73
        '
        'txtColumn2Row6
        '
        Me.txtColumn2Row6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn2Row6.Enabled = False
        Me.txtColumn2Row6.Location = New System.Drawing.Point(507, 135)
        Me.txtColumn2Row6.Name = ""
        Me.txtColumn2Row6.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn2Row6.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn2Row6.Properties.ReadOnly = True
        Me.txtColumn2Row6.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn2Row6.TabIndex = 74
        AddHandler Me.txtColumn2Row6.EditValueChanged, AddressOf Me.txtColumn2Row6_EditValueChanged
        '
        'txtColumn3Row6
        '
        Me.txtColumn3Row6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn3Row6.Enabled = False
        Me.txtColumn3Row6.Location = New System.Drawing.Point(608, 135)
        Me.txtColumn3Row6.Name = ""
        Me.txtColumn3Row6.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn3Row6.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn3Row6.Properties.ReadOnly = True
        Me.txtColumn3Row6.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn3Row6.TabIndex = 75
        '
        'txtColumn4Row6
        '
        Me.txtColumn4Row6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn4Row6.Enabled = False
        Me.txtColumn4Row6.Location = New System.Drawing.Point(709, 135)
        Me.txtColumn4Row6.Name = ""
        Me.txtColumn4Row6.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn4Row6.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn4Row6.Properties.ReadOnly = True
        Me.txtColumn4Row6.Size = New System.Drawing.Size(97, 20)
        Me.txtColumn4Row6.TabIndex = 76
        '
        'lblDetail7
        '
        Me.lblDetail7.AutoSize = True
        Me.lblDetail7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDetail7.Location = New System.Drawing.Point(282, 154)
        Me.lblDetail7.Name = ""
        Me.lblDetail7.Size = New System.Drawing.Size(118, 26)
        Me.lblDetail7.TabIndex = 77
        Me.lblDetail7.Text = Localizator.SG.[Get](1480, "")
        Me.lblDetail7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColumn2Row7
        '
        Me.txtColumn2Row7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn2Row7.Enabled = False
        Me.txtColumn2Row7.Location = New System.Drawing.Point(507, 157)
        Me.txtColumn2Row7.Name = ""
        Me.txtColumn2Row7.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn2Row7.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn2Row7.Properties.ReadOnly = True
        Me.txtColumn2Row7.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn2Row7.TabIndex = 78
        '
        'txtColumn1Row7
        '
        Me.txtColumn1Row7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn1Row7.Enabled = False
        Me.txtColumn1Row7.Location = New System.Drawing.Point(406, 157)
        Me.txtColumn1Row7.Name = ""
        Me.txtColumn1Row7.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn1Row7.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn1Row7.Properties.ReadOnly = True
        Me.txtColumn1Row7.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn1Row7.TabIndex = 79
        '
        'txtColumn3Row7
        '
        Me.txtColumn3Row7.AllowDrop = True
        Me.txtColumn3Row7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn3Row7.Enabled = False
        Me.txtColumn3Row7.Location = New System.Drawing.Point(608, 157)
        Me.txtColumn3Row7.Name = ""
        Me.txtColumn3Row7.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn3Row7.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn3Row7.Properties.ReadOnly = True
        Me.txtColumn3Row7.Size = New System.Drawing.Size(95, 20)
        Me.txtColumn3Row7.TabIndex = 80
        AddHandler Me.txtColumn3Row7.EditValueChanged, AddressOf Me.txtColumn3Row7_EditValueChanged
        '
        'txtColumn4Row7
        '
        Me.txtColumn4Row7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtColumn4Row7.Enabled = False
        Me.txtColumn4Row7.Location = New System.Drawing.Point(709, 157)
        Me.txtColumn4Row7.Name = ""
        Me.txtColumn4Row7.Properties.Appearance.Options.UseTextOptions = True
        Me.txtColumn4Row7.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtColumn4Row7.Properties.ReadOnly = True
        Me.txtColumn4Row7.Size = New System.Drawing.Size(97, 20)
        Me.txtColumn4Row7.TabIndex = 81
        '
        'RecordDetailPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.SetTitle("")
        Me.Controls.Add(Me.tableLayout)
        Me.Name = ""
        Me.Size = New System.Drawing.Size(815, 205)
        Me.Controls.SetChildIndex(Me.tableLayout, 0)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        Me.tableLayout.ResumeLayout(False)
        Me.tableLayout.PerformLayout()
        CType(Me.txtColumn1Row1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRow0.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRow1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRow2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRow3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRow4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRow5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRow6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn2Row1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn3Row1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn4Row1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn1Row2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn2Row2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn3Row2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn4Row2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn1Row3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn2Row3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn3Row3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn4Row3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn1Row4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn2Row4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn3Row4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn4Row4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn1Row5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn2Row5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn3Row5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn4Row5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn1Row6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn2Row6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn3Row6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn4Row6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn2Row7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn1Row7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn3Row7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtColumn4Row7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private tableLayout As System.Windows.Forms.TableLayoutPanel
    Private lblRow0 As System.Windows.Forms.Label
    Private lblRow6 As System.Windows.Forms.Label
    Private lblRow5 As System.Windows.Forms.Label
    Private lblRow4 As System.Windows.Forms.Label
    Private lblRow3 As System.Windows.Forms.Label
    Private lblRow2 As System.Windows.Forms.Label
    Private lblRow1 As System.Windows.Forms.Label
    Private txtRow0 As DevExpress.XtraEditors.TextEdit
    Private lblDetail2 As System.Windows.Forms.Label
    Private lblColumn4 As System.Windows.Forms.Label
    Private lblColumn3 As System.Windows.Forms.Label
    Private lblColumn2 As System.Windows.Forms.Label
    Private lblColumn1 As System.Windows.Forms.Label
    Private lblDetailHeader As System.Windows.Forms.Label
    Private txtRow1 As DevExpress.XtraEditors.TextEdit
    Private txtRow2 As DevExpress.XtraEditors.TextEdit
    Private txtRow3 As DevExpress.XtraEditors.TextEdit
    Private txtRow4 As DevExpress.XtraEditors.TextEdit
    Private txtRow5 As DevExpress.XtraEditors.TextEdit
    Private txtRow6 As DevExpress.XtraEditors.TextEdit
    Private lblDetail1 As System.Windows.Forms.Label
    Private lblDetail3 As System.Windows.Forms.Label
    Private lblDetail4 As System.Windows.Forms.Label
    Private lblDetail5 As System.Windows.Forms.Label
    Private lblDetail6 As System.Windows.Forms.Label
    Private txtColumn1Row1 As DevExpress.XtraEditors.TextEdit
    Private txtColumn2Row1 As DevExpress.XtraEditors.TextEdit
    Private txtColumn3Row1 As DevExpress.XtraEditors.TextEdit
    Private txtColumn4Row1 As DevExpress.XtraEditors.TextEdit
    Private txtColumn1Row2 As DevExpress.XtraEditors.TextEdit
    Private txtColumn2Row2 As DevExpress.XtraEditors.TextEdit
    Private txtColumn3Row2 As DevExpress.XtraEditors.TextEdit
    Private txtColumn4Row2 As DevExpress.XtraEditors.TextEdit
    Private txtColumn1Row3 As DevExpress.XtraEditors.TextEdit
    Private txtColumn2Row3 As DevExpress.XtraEditors.TextEdit
    Private txtColumn3Row3 As DevExpress.XtraEditors.TextEdit
    Private txtColumn4Row3 As DevExpress.XtraEditors.TextEdit
    Private txtColumn1Row4 As DevExpress.XtraEditors.TextEdit
    Private txtColumn2Row4 As DevExpress.XtraEditors.TextEdit
    Private txtColumn3Row4 As DevExpress.XtraEditors.TextEdit
    Private txtColumn4Row4 As DevExpress.XtraEditors.TextEdit
    Private txtColumn1Row5 As DevExpress.XtraEditors.TextEdit
    Private txtColumn2Row5 As DevExpress.XtraEditors.TextEdit
    Private txtColumn3Row5 As DevExpress.XtraEditors.TextEdit
    Private txtColumn4Row5 As DevExpress.XtraEditors.TextEdit
    Private txtColumn1Row6 As DevExpress.XtraEditors.TextEdit
    Private txtColumn2Row6 As DevExpress.XtraEditors.TextEdit
    Private txtColumn3Row6 As DevExpress.XtraEditors.TextEdit
    Private txtColumn4Row6 As DevExpress.XtraEditors.TextEdit
    Private txtColumn4Row7 As DevExpress.XtraEditors.TextEdit
    Private txtColumn3Row7 As DevExpress.XtraEditors.TextEdit
    Private txtColumn1Row7 As DevExpress.XtraEditors.TextEdit
    Private txtColumn2Row7 As DevExpress.XtraEditors.TextEdit
    Private lblDetail7 As System.Windows.Forms.Label
End Class
