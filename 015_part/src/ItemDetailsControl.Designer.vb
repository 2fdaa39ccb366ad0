Imports DevExpress.XtraEditors

Partial Class ItemDetailsControl
    Inherits BaseForm2

    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Private tl As TableLayoutPanel
    Private lblLeft0 As Label
    Private lblLeft6 As Label
    Private lblLeft5 As Label
    Private lblLeft4 As Label
    Private lblLeft3 As Label
    Private lblLeft2 As Label
    Private lblLeft1 As Label
    Private txtInfo0 As TextEdit
    Private lblRow2 As Label
    Private lblPart3 As Label
    Private lblPart2 As Label
    Private lblPart1 As Label
    Private lblPart0 As Label
    Private lblRow0 As Label
    Private txtInfo1 As TextEdit
    Private txtInfo2 As TextEdit
    Private txtInfo3 As TextEdit
    Private txtInfo4 As TextEdit
    Private txtInfo5 As TextEdit
    Private txtInfo6 As TextEdit
    Private lblRow1 As Label
    Private lblRow3 As Label
    Private lblRow4 As Label
    Private lblRow5 As Label
    Private lblRow6 As Label
    Private txtPart0Row1 As TextEdit
    Private txtPart1Row1 As TextEdit
    Private txtPart2Row1 As TextEdit
    Private txtPart3Row1 As TextEdit
    Private txtPart0Row2 As TextEdit
    Private txtPart1Row2 As TextEdit
    Private txtPart2Row2 As TextEdit
    Private txtPart3Row2 As TextEdit
    Private txtPart0Row3 As TextEdit
    Private txtPart1Row3 As TextEdit
    Private txtPart2Row3 As TextEdit
    Private txtPart3Row3 As TextEdit
    Private txtPart0Row4 As TextEdit
    Private txtPart1Row4 As TextEdit
    Private txtPart2Row4 As TextEdit
    Private txtPart3Row4 As TextEdit
    Private txtPart0Row5 As TextEdit
    Private txtPart1Row5 As TextEdit
    Private txtPart2Row5 As TextEdit
    Private txtPart3Row5 As TextEdit
    Private txtPart0Row6 As TextEdit
    Private txtPart1Row6 As TextEdit
    Private txtPart2Row6 As TextEdit
    Private txtPart3Row6 As TextEdit
    Private txtPart3Row7 As TextEdit
    Private txtPart2Row7 As TextEdit
    Private txtPart0Row7 As TextEdit
    Private txtPart1Row7 As TextEdit
    Private lblRow7 As Label

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If

        MyBase.Dispose(disposing)
    End Sub

#Region "Designer"

    Private Sub InitializeComponent()
        Me.tl = New System.Windows.Forms.TableLayoutPanel()
        Me.txtPart0Row1 = New DevExpress.XtraEditors.TextEdit()
        Me.lblRow2 = New System.Windows.Forms.Label()
        Me.lblPart3 = New System.Windows.Forms.Label()
        Me.lblPart2 = New System.Windows.Forms.Label()
        Me.lblPart1 = New System.Windows.Forms.Label()
        Me.lblPart0 = New System.Windows.Forms.Label()
        Me.lblRow0 = New System.Windows.Forms.Label()
        Me.lblLeft6 = New System.Windows.Forms.Label()
        Me.lblLeft5 = New System.Windows.Forms.Label()
        Me.lblLeft4 = New System.Windows.Forms.Label()
        Me.lblLeft3 = New System.Windows.Forms.Label()
        Me.lblLeft2 = New System.Windows.Forms.Label()
        Me.lblLeft1 = New System.Windows.Forms.Label()
        Me.txtInfo0 = New DevExpress.XtraEditors.TextEdit()
        Me.lblLeft0 = New System.Windows.Forms.Label()
        Me.txtInfo1 = New DevExpress.XtraEditors.TextEdit()
        Me.txtInfo2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtInfo3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtInfo4 = New DevExpress.XtraEditors.TextEdit()
        Me.txtInfo5 = New DevExpress.XtraEditors.TextEdit()
        Me.txtInfo6 = New DevExpress.XtraEditors.TextEdit()
        Me.lblRow1 = New System.Windows.Forms.Label()
        Me.lblRow3 = New System.Windows.Forms.Label()
        Me.lblRow4 = New System.Windows.Forms.Label()
        Me.lblRow5 = New System.Windows.Forms.Label()
        Me.lblRow6 = New System.Windows.Forms.Label()
        Me.txtPart1Row1 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart2Row1 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart3Row1 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart0Row2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart1Row2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart2Row2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart3Row2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart0Row3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart1Row3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart2Row3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart3Row3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart0Row4 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart1Row4 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart2Row4 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart3Row4 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart0Row5 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart1Row5 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart2Row5 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart3Row5 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart0Row6 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart1Row6 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart2Row6 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart3Row6 = New DevExpress.XtraEditors.TextEdit()
        Me.lblRow7 = New System.Windows.Forms.Label()
        Me.txtPart1Row7 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart0Row7 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart2Row7 = New DevExpress.XtraEditors.TextEdit()
        Me.txtPart3Row7 = New DevExpress.XtraEditors.TextEdit()
        Me.tl.SuspendLayout()
        CType(Me.txtPart0Row1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInfo0.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInfo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInfo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInfo3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInfo4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInfo5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInfo6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart1Row1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart2Row1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart3Row1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart0Row2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart1Row2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart2Row2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart3Row2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart0Row3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart1Row3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart2Row3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart3Row3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart0Row4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart1Row4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart2Row4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart3Row4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart0Row5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart1Row5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart2Row5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart3Row5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart0Row6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart1Row6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart2Row6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart3Row6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart1Row7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart0Row7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart2Row7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPart3Row7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_titleLabel
        '
        Me._titleLabel.Location = New System.Drawing.Point(0, 0)
        Me._titleLabel.Size = New System.Drawing.Size(815, 18)
        Me._titleLabel.Text = ""
        '
        'tl
        '
        Me.tl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tl.BackColor = System.Drawing.Color.Transparent
        Me.tl.ColumnCount = 8
        Me.tl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5057!))
        Me.tl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.52406!))
        Me.tl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 2.472188!))
        Me.tl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.32757!))
        Me.tl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.50946!))
        Me.tl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.50946!))
        Me.tl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.50946!))
        Me.tl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.50946!))
        Me.tl.Controls.Add(Me.txtPart3Row7, 7, 7)
        Me.tl.Controls.Add(Me.txtPart2Row7, 6, 7)
        Me.tl.Controls.Add(Me.txtPart0Row7, 4, 7)
        Me.tl.Controls.Add(Me.txtPart1Row7, 5, 7)
        Me.tl.Controls.Add(Me.lblRow7, 3, 7)
        Me.tl.Controls.Add(Me.txtPart0Row1, 4, 1)
        Me.tl.Controls.Add(Me.lblRow2, 3, 2)
        Me.tl.Controls.Add(Me.lblPart3, 7, 0)
        Me.tl.Controls.Add(Me.lblPart2, 6, 0)
        Me.tl.Controls.Add(Me.lblPart1, 5, 0)
        Me.tl.Controls.Add(Me.lblPart0, 4, 0)
        Me.tl.Controls.Add(Me.lblRow0, 3, 0)
        Me.tl.Controls.Add(Me.lblLeft6, 0, 6)
        Me.tl.Controls.Add(Me.lblLeft5, 0, 5)
        Me.tl.Controls.Add(Me.lblLeft4, 0, 4)
        Me.tl.Controls.Add(Me.lblLeft3, 0, 3)
        Me.tl.Controls.Add(Me.lblLeft2, 0, 2)
        Me.tl.Controls.Add(Me.lblLeft1, 0, 1)
        Me.tl.Controls.Add(Me.txtInfo0, 1, 0)
        Me.tl.Controls.Add(Me.lblLeft0, 0, 0)
        Me.tl.Controls.Add(Me.txtInfo1, 1, 1)
        Me.tl.Controls.Add(Me.txtInfo2, 1, 2)
        Me.tl.Controls.Add(Me.txtInfo3, 1, 3)
        Me.tl.Controls.Add(Me.txtInfo4, 1, 4)
        Me.tl.Controls.Add(Me.txtInfo5, 1, 5)
        Me.tl.Controls.Add(Me.txtInfo6, 1, 6)
        Me.tl.Controls.Add(Me.lblRow1, 3, 1)
        Me.tl.Controls.Add(Me.lblRow3, 3, 3)
        Me.tl.Controls.Add(Me.lblRow4, 3, 4)
        Me.tl.Controls.Add(Me.lblRow5, 3, 5)
        Me.tl.Controls.Add(Me.lblRow6, 3, 6)
        Me.tl.Controls.Add(Me.txtPart1Row1, 5, 1)
        Me.tl.Controls.Add(Me.txtPart2Row1, 6, 1)
        Me.tl.Controls.Add(Me.txtPart3Row1, 7, 1)
        Me.tl.Controls.Add(Me.txtPart0Row2, 4, 2)
        Me.tl.Controls.Add(Me.txtPart1Row2, 5, 2)
        Me.tl.Controls.Add(Me.txtPart2Row2, 6, 2)
        Me.tl.Controls.Add(Me.txtPart3Row2, 7, 2)
        Me.tl.Controls.Add(Me.txtPart0Row3, 4, 3)
        Me.tl.Controls.Add(Me.txtPart1Row3, 5, 3)
        Me.tl.Controls.Add(Me.txtPart2Row3, 6, 3)
        Me.tl.Controls.Add(Me.txtPart3Row3, 7, 3)
        Me.tl.Controls.Add(Me.txtPart0Row4, 4, 4)
        Me.tl.Controls.Add(Me.txtPart1Row4, 5, 4)
        Me.tl.Controls.Add(Me.txtPart2Row4, 6, 4)
        Me.tl.Controls.Add(Me.txtPart3Row4, 7, 4)
        Me.tl.Controls.Add(Me.txtPart0Row5, 4, 5)
        Me.tl.Controls.Add(Me.txtPart1Row5, 5, 5)
        Me.tl.Controls.Add(Me.txtPart2Row5, 6, 5)
        Me.tl.Controls.Add(Me.txtPart3Row5, 7, 5)
        Me.tl.Controls.Add(Me.txtPart0Row6, 4, 6)
        Me.tl.Controls.Add(Me.txtPart1Row6, 5, 6)
        Me.tl.Controls.Add(Me.txtPart2Row6, 6, 6)
        Me.tl.Controls.Add(Me.txtPart3Row6, 7, 6)
        Me.tl.Location = New System.Drawing.Point(3, 21)
        Me.tl.Name = ""
        Me.tl.RowCount = 8
        Me.tl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tl.Size = New System.Drawing.Size(809, 180)
        Me.tl.TabIndex = 0
        '
        'txtPart0Row1
        '
        Me.txtPart0Row1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart0Row1.Enabled = False
        Me.txtPart0Row1.Location = New System.Drawing.Point(406, 25)
        Me.txtPart0Row1.Name = ""
        Me.txtPart0Row1.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart0Row1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart0Row1.Properties.[ReadOnly] = True
        Me.txtPart0Row1.Size = New System.Drawing.Size(95, 20)
        Me.txtPart0Row1.TabIndex = 40
        '
        'lblRow2
        '
        Me.lblRow2.AutoSize = True
        Me.lblRow2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRow2.Location = New System.Drawing.Point(282, 44)
        Me.lblRow2.Name = ""
        Me.lblRow2.Size = New System.Drawing.Size(118, 22)
        Me.lblRow2.TabIndex = 8
        Me.lblRow2.Text = Translations.Tr("", 1473, New Object() {})
        Me.lblRow2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPart3
        '
        Me.lblPart3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPart3.Location = New System.Drawing.Point(709, 0)
        Me.lblPart3.Name = ""
        Me.lblPart3.Size = New System.Drawing.Size(97, 22)
        Me.lblPart3.TabIndex = 49
        Me.lblPart3.Text = ""
        Me.lblPart3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPart2
        '
        Me.lblPart2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPart2.Location = New System.Drawing.Point(608, 0)
        Me.lblPart2.Name = ""
        Me.lblPart2.Size = New System.Drawing.Size(95, 22)
        Me.lblPart2.TabIndex = 48
        Me.lblPart2.Text = ""
        Me.lblPart2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPart1
        '
        Me.lblPart1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPart1.Location = New System.Drawing.Point(507, 0)
        Me.lblPart1.Name = ""
        Me.lblPart1.Size = New System.Drawing.Size(95, 22)
        Me.lblPart1.TabIndex = 47
        Me.lblPart1.Text = ""
        Me.lblPart1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPart0
        '
        Me.lblPart0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPart0.Location = New System.Drawing.Point(406, 0)
        Me.lblPart0.Name = ""
        Me.lblPart0.Size = New System.Drawing.Size(95, 22)
        Me.lblPart0.TabIndex = 46
        Me.lblPart0.Text = ""
        Me.lblPart0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRow0
        '
        Me.lblRow0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRow0.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblRow0.Location = New System.Drawing.Point(282, 0)
        Me.lblRow0.Name = ""
        Me.lblRow0.Size = New System.Drawing.Size(118, 22)
        Me.lblRow0.TabIndex = 44
        Me.lblRow0.Text = Translations.Tr("", 1474, New Object() {})
        Me.lblRow0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLeft6
        '
        Me.lblLeft6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLeft6.Location = New System.Drawing.Point(3, 132)
        Me.lblLeft6.Name = ""
        Me.lblLeft6.Size = New System.Drawing.Size(95, 22)
        Me.lblLeft6.TabIndex = 37
        Me.lblLeft6.Text = Translations.Tr("", 1475, New Object() {})
        Me.lblLeft6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLeft5
        '
        Me.lblLeft5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLeft5.Location = New System.Drawing.Point(3, 110)
        Me.lblLeft5.Name = ""
        Me.lblLeft5.Size = New System.Drawing.Size(95, 22)
        Me.lblLeft5.TabIndex = 36
        Me.lblLeft5.Text = Translations.Tr("", 1330, New Object() {})
        Me.lblLeft5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLeft4
        '
        Me.lblLeft4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLeft4.Location = New System.Drawing.Point(3, 88)
        Me.lblLeft4.Name = ""
        Me.lblLeft4.Size = New System.Drawing.Size(95, 22)
        Me.lblLeft4.TabIndex = 35
        Me.lblLeft4.Text = Translations.Tr("", 1476, New Object() {})
        Me.lblLeft4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLeft3
        '
        Me.lblLeft3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLeft3.Location = New System.Drawing.Point(3, 66)
        Me.lblLeft3.Name = ""
        Me.lblLeft3.Size = New System.Drawing.Size(95, 22)
        Me.lblLeft3.TabIndex = 34
        Me.lblLeft3.Text = Translations.Tr("", 1326, New Object() {})
        Me.lblLeft3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLeft2
        '
        Me.lblLeft2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLeft2.Location = New System.Drawing.Point(3, 44)
        Me.lblLeft2.Name = ""
        Me.lblLeft2.Size = New System.Drawing.Size(95, 22)
        Me.lblLeft2.TabIndex = 33
        Me.lblLeft2.Text = Translations.Tr("", 1477, New Object() {})
        Me.lblLeft2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLeft1
        '
        Me.lblLeft1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLeft1.Location = New System.Drawing.Point(3, 22)
        Me.lblLeft1.Name = ""
        Me.lblLeft1.Size = New System.Drawing.Size(95, 22)
        Me.lblLeft1.TabIndex = 32
        Me.lblLeft1.Text = Translations.Tr("", 1303, New Object() {})
        Me.lblLeft1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInfo0
        '
        Me.txtInfo0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInfo0.Location = New System.Drawing.Point(104, 3)
        Me.txtInfo0.Name = ""
        Me.txtInfo0.Properties.Appearance.Options.UseTextOptions = True
        Me.txtInfo0.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtInfo0.Properties.[ReadOnly] = True
        Me.txtInfo0.Size = New System.Drawing.Size(152, 20)
        Me.txtInfo0.TabIndex = 31
        '
        'lblLeft0
        '
        Me.lblLeft0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLeft0.Location = New System.Drawing.Point(3, 0)
        Me.lblLeft0.Name = ""
        Me.lblLeft0.Size = New System.Drawing.Size(95, 22)
        Me.lblLeft0.TabIndex = 0
        Me.lblLeft0.Text = Translations.Tr("", 1301, New Object() {})
        Me.lblLeft0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInfo1
        '
        Me.txtInfo1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInfo1.Location = New System.Drawing.Point(104, 25)
        Me.txtInfo1.Name = ""
        Me.txtInfo1.Properties.Appearance.Options.UseTextOptions = True
        Me.txtInfo1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtInfo1.Properties.[ReadOnly] = True
        Me.txtInfo1.Size = New System.Drawing.Size(152, 20)
        Me.txtInfo1.TabIndex = 38
        '
        'txtInfo2
        '
        Me.txtInfo2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInfo2.Location = New System.Drawing.Point(104, 47)
        Me.txtInfo2.Name = ""
        Me.txtInfo2.Properties.Appearance.Options.UseTextOptions = True
        Me.txtInfo2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtInfo2.Properties.[ReadOnly] = True
        Me.txtInfo2.Size = New System.Drawing.Size(152, 20)
        Me.txtInfo2.TabIndex = 39
        '
        'txtInfo3
        '
        Me.txtInfo3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInfo3.Location = New System.Drawing.Point(104, 69)
        Me.txtInfo3.Name = ""
        Me.txtInfo3.Properties.Appearance.Options.UseTextOptions = True
        Me.txtInfo3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtInfo3.Properties.[ReadOnly] = True
        Me.txtInfo3.Size = New System.Drawing.Size(152, 20)
        Me.txtInfo3.TabIndex = 40
        '
        'txtInfo4
        '
        Me.txtInfo4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInfo4.Location = New System.Drawing.Point(104, 91)
        Me.txtInfo4.Name = ""
        Me.txtInfo4.Properties.Appearance.Options.UseTextOptions = True
        Me.txtInfo4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtInfo4.Properties.[ReadOnly] = True
        Me.txtInfo4.Size = New System.Drawing.Size(152, 20)
        Me.txtInfo4.TabIndex = 41
        '
        'txtInfo5
        '
        Me.txtInfo5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInfo5.Location = New System.Drawing.Point(104, 113)
        Me.txtInfo5.Name = ""
        Me.txtInfo5.Properties.Appearance.Options.UseTextOptions = True
        Me.txtInfo5.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtInfo5.Properties.[ReadOnly] = True
        Me.txtInfo5.Size = New System.Drawing.Size(152, 20)
        Me.txtInfo5.TabIndex = 42
        '
        'txtInfo6
        '
        Me.txtInfo6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInfo6.Location = New System.Drawing.Point(104, 135)
        Me.txtInfo6.Name = ""
        Me.txtInfo6.Properties.Appearance.Options.UseTextOptions = True
        Me.txtInfo6.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtInfo6.Properties.[ReadOnly] = True
        Me.txtInfo6.Size = New System.Drawing.Size(152, 20)
        Me.txtInfo6.TabIndex = 43
        '
        'lblRow1
        '
        Me.lblRow1.AutoSize = True
        Me.lblRow1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRow1.Location = New System.Drawing.Point(282, 22)
        Me.lblRow1.Name = ""
        Me.lblRow1.Size = New System.Drawing.Size(118, 22)
        Me.lblRow1.TabIndex = 7
        Me.lblRow1.Text = Translations.Tr("", 1478, New Object() {})
        Me.lblRow1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRow3
        '
        Me.lblRow3.AutoSize = True
        Me.lblRow3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRow3.Location = New System.Drawing.Point(282, 66)
        Me.lblRow3.Name = ""
        Me.lblRow3.Size = New System.Drawing.Size(118, 22)
        Me.lblRow3.TabIndex = 50
        Me.lblRow3.Text = Translations.Tr("", 1479, New Object() {})
        Me.lblRow3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRow4
        '
        Me.lblRow4.AutoSize = True
        Me.lblRow4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRow4.Location = New System.Drawing.Point(282, 88)
        Me.lblRow4.Name = ""
        Me.lblRow4.Size = New System.Drawing.Size(118, 22)
        Me.lblRow4.TabIndex = 51
        Me.lblRow4.Text = ""
        Me.lblRow4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRow5
        '
        Me.lblRow5.AutoSize = True
        Me.lblRow5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRow5.Location = New System.Drawing.Point(282, 110)
        Me.lblRow5.Name = ""
        Me.lblRow5.Size = New System.Drawing.Size(118, 22)
        Me.lblRow5.TabIndex = 52
        Me.lblRow5.Text = ""
        Me.lblRow5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRow6
        '
        Me.lblRow6.AutoSize = True
        Me.lblRow6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRow6.Location = New System.Drawing.Point(282, 132)
        Me.lblRow6.Name = ""
        Me.lblRow6.Size = New System.Drawing.Size(118, 22)
        Me.lblRow6.TabIndex = 53
        Me.lblRow6.Text = ""
        Me.lblRow6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPart1Row1
        '
        Me.txtPart1Row1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart1Row1.Enabled = False
        Me.txtPart1Row1.Location = New System.Drawing.Point(507, 25)
        Me.txtPart1Row1.Name = ""
        Me.txtPart1Row1.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart1Row1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart1Row1.Properties.[ReadOnly] = True
        Me.txtPart1Row1.Size = New System.Drawing.Size(95, 20)
        Me.txtPart1Row1.TabIndex = 54
        '
        'txtPart2Row1
        '
        Me.txtPart2Row1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart2Row1.Enabled = False
        Me.txtPart2Row1.Location = New System.Drawing.Point(608, 25)
        Me.txtPart2Row1.Name = ""
        Me.txtPart2Row1.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart2Row1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart2Row1.Properties.[ReadOnly] = True
        Me.txtPart2Row1.Size = New System.Drawing.Size(95, 20)
        Me.txtPart2Row1.TabIndex = 55
        '
        'txtPart3Row1
        '
        Me.txtPart3Row1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart3Row1.Enabled = False
        Me.txtPart3Row1.Location = New System.Drawing.Point(709, 25)
        Me.txtPart3Row1.Name = ""
        Me.txtPart3Row1.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart3Row1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart3Row1.Properties.[ReadOnly] = True
        Me.txtPart3Row1.Size = New System.Drawing.Size(97, 20)
        Me.txtPart3Row1.TabIndex = 56
        '
        'txtPart0Row2
        '
        Me.txtPart0Row2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart0Row2.Enabled = False
        Me.txtPart0Row2.Location = New System.Drawing.Point(406, 47)
        Me.txtPart0Row2.Name = ""
        Me.txtPart0Row2.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart0Row2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart0Row2.Properties.[ReadOnly] = True
        Me.txtPart0Row2.Size = New System.Drawing.Size(95, 20)
        Me.txtPart0Row2.TabIndex = 57
        '
        'txtPart1Row2
        '
        Me.txtPart1Row2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart1Row2.Enabled = False
        Me.txtPart1Row2.Location = New System.Drawing.Point(507, 47)
        Me.txtPart1Row2.Name = ""
        Me.txtPart1Row2.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart1Row2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart1Row2.Properties.[ReadOnly] = True
        Me.txtPart1Row2.Size = New System.Drawing.Size(95, 20)
        Me.txtPart1Row2.TabIndex = 58
        '
        'txtPart2Row2
        '
        Me.txtPart2Row2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart2Row2.Enabled = False
        Me.txtPart2Row2.Location = New System.Drawing.Point(608, 47)
        Me.txtPart2Row2.Name = ""
        Me.txtPart2Row2.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart2Row2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart2Row2.Properties.[ReadOnly] = True
        Me.txtPart2Row2.Size = New System.Drawing.Size(95, 20)
        Me.txtPart2Row2.TabIndex = 59
        '
        'txtPart3Row2
        '
        Me.txtPart3Row2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart3Row2.Enabled = False
        Me.txtPart3Row2.Location = New System.Drawing.Point(709, 47)
        Me.txtPart3Row2.Name = ""
        Me.txtPart3Row2.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart3Row2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart3Row2.Properties.[ReadOnly] = True
        Me.txtPart3Row2.Size = New System.Drawing.Size(97, 20)
        Me.txtPart3Row2.TabIndex = 60
        '
        'txtPart0Row3
        '
        Me.txtPart0Row3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart0Row3.Enabled = False
        Me.txtPart0Row3.Location = New System.Drawing.Point(406, 69)
        Me.txtPart0Row3.Name = ""
        Me.txtPart0Row3.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart0Row3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart0Row3.Properties.[ReadOnly] = True
        Me.txtPart0Row3.Size = New System.Drawing.Size(95, 20)
        Me.txtPart0Row3.TabIndex = 61
        '
        'txtPart1Row3
        '
        Me.txtPart1Row3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart1Row3.Enabled = False
        Me.txtPart1Row3.Location = New System.Drawing.Point(507, 69)
        Me.txtPart1Row3.Name = ""
        Me.txtPart1Row3.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart1Row3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart1Row3.Properties.[ReadOnly] = True
        Me.txtPart1Row3.Size = New System.Drawing.Size(95, 20)
        Me.txtPart1Row3.TabIndex = 62
        '
        'txtPart2Row3
        '
        Me.txtPart2Row3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart2Row3.Enabled = False
        Me.txtPart2Row3.Location = New System.Drawing.Point(608, 69)
        Me.txtPart2Row3.Name = ""
        Me.txtPart2Row3.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart2Row3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart2Row3.Properties.[ReadOnly] = True
        Me.txtPart2Row3.Size = New System.Drawing.Size(95, 20)
        Me.txtPart2Row3.TabIndex = 63
        '
        'txtPart3Row3
        '
        Me.txtPart3Row3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart3Row3.Enabled = False
        Me.txtPart3Row3.Location = New System.Drawing.Point(709, 69)
        Me.txtPart3Row3.Name = ""
        Me.txtPart3Row3.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart3Row3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart3Row3.Properties.[ReadOnly] = True
        Me.txtPart3Row3.Size = New System.Drawing.Size(97, 20)
        Me.txtPart3Row3.TabIndex = 64
        '
        'txtPart0Row4
        '
        Me.txtPart0Row4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart0Row4.Enabled = False
        Me.txtPart0Row4.Location = New System.Drawing.Point(406, 91)
        Me.txtPart0Row4.Name = ""
        Me.txtPart0Row4.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart0Row4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart0Row4.Properties.[ReadOnly] = True
        Me.txtPart0Row4.Size = New System.Drawing.Size(95, 20)
        Me.txtPart0Row4.TabIndex = 65
        '
        'txtPart1Row4
        '
        Me.txtPart1Row4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart1Row4.Enabled = False
        Me.txtPart1Row4.Location = New System.Drawing.Point(507, 91)
        Me.txtPart1Row4.Name = ""
        Me.txtPart1Row4.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart1Row4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart1Row4.Properties.[ReadOnly] = True
        Me.txtPart1Row4.Size = New System.Drawing.Size(95, 20)
        Me.txtPart1Row4.TabIndex = 66
        '
        'txtPart2Row4
        '
        Me.txtPart2Row4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart2Row4.Enabled = False
        Me.txtPart2Row4.Location = New System.Drawing.Point(608, 91)
        Me.txtPart2Row4.Name = ""
        Me.txtPart2Row4.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart2Row4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart2Row4.Properties.[ReadOnly] = True
        Me.txtPart2Row4.Size = New System.Drawing.Size(95, 20)
        Me.txtPart2Row4.TabIndex = 67
        '
        'txtPart3Row4
        '
        Me.txtPart3Row4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart3Row4.Enabled = False
        Me.txtPart3Row4.Location = New System.Drawing.Point(709, 91)
        Me.txtPart3Row4.Name = ""
        Me.txtPart3Row4.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart3Row4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart3Row4.Properties.[ReadOnly] = True
        Me.txtPart3Row4.Size = New System.Drawing.Size(97, 20)
        Me.txtPart3Row4.TabIndex = 68
        '
        'txtPart0Row5
        '
        Me.txtPart0Row5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart0Row5.Enabled = False
        Me.txtPart0Row5.Location = New System.Drawing.Point(406, 113)
        Me.txtPart0Row5.Name = ""
        Me.txtPart0Row5.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart0Row5.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart0Row5.Properties.[ReadOnly] = True
        Me.txtPart0Row5.Size = New System.Drawing.Size(95, 20)
        Me.txtPart0Row5.TabIndex = 69
        '
        'txtPart1Row5
        '
        Me.txtPart1Row5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart1Row5.Enabled = False
        Me.txtPart1Row5.Location = New System.Drawing.Point(507, 113)
        Me.txtPart1Row5.Name = ""
        Me.txtPart1Row5.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart1Row5.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart1Row5.Properties.[ReadOnly] = True
        Me.txtPart1Row5.Size = New System.Drawing.Size(95, 20)
        Me.txtPart1Row5.TabIndex = 70
        '
        'txtPart2Row5
        '
        Me.txtPart2Row5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart2Row5.Enabled = False
        Me.txtPart2Row5.Location = New System.Drawing.Point(608, 113)
        Me.txtPart2Row5.Name = ""
        Me.txtPart2Row5.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart2Row5.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart2Row5.Properties.[ReadOnly] = True
        Me.txtPart2Row5.Size = New System.Drawing.Size(95, 20)
        Me.txtPart2Row5.TabIndex = 71
        '
        'txtPart3Row5
        '
        Me.txtPart3Row5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart3Row5.Enabled = False
        Me.txtPart3Row5.Location = New System.Drawing.Point(709, 113)
        Me.txtPart3Row5.Name = ""
        Me.txtPart3Row5.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart3Row5.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart3Row5.Properties.[ReadOnly] = True
        Me.txtPart3Row5.Size = New System.Drawing.Size(97, 20)
        Me.txtPart3Row5.TabIndex = 72
        '
        'txtPart0Row6
        '
        Me.txtPart0Row6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart0Row6.Enabled = False
        Me.txtPart0Row6.Location = New System.Drawing.Point(406, 135)
        Me.txtPart0Row6.Name = ""
        Me.txtPart0Row6.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart0Row6.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart0Row6.Properties.[ReadOnly] = True
        Me.txtPart0Row6.Size = New System.Drawing.Size(95, 20)
        Me.txtPart0Row6.TabIndex = 73
        '
        'txtPart1Row6
        '
        Me.txtPart1Row6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart1Row6.Enabled = False
        Me.txtPart1Row6.Location = New System.Drawing.Point(507, 135)
        Me.txtPart1Row6.Name = ""
        Me.txtPart1Row6.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart1Row6.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart1Row6.Properties.[ReadOnly] = True
        Me.txtPart1Row6.Size = New System.Drawing.Size(95, 20)
        Me.txtPart1Row6.TabIndex = 74
        AddHandler Me.txtPart1Row6.EditValueChanged, AddressOf Me.txtPart1Row6_EditValueChanged
        '
        'txtPart2Row6
        '
        Me.txtPart2Row6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart2Row6.Enabled = False
        Me.txtPart2Row6.Location = New System.Drawing.Point(608, 135)
        Me.txtPart2Row6.Name = ""
        Me.txtPart2Row6.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart2Row6.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart2Row6.Properties.[ReadOnly] = True
        Me.txtPart2Row6.Size = New System.Drawing.Size(95, 20)
        Me.txtPart2Row6.TabIndex = 75
        '
        'txtPart3Row6
        '
        Me.txtPart3Row6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart3Row6.Enabled = False
        Me.txtPart3Row6.Location = New System.Drawing.Point(709, 135)
        Me.txtPart3Row6.Name = ""
        Me.txtPart3Row6.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart3Row6.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart3Row6.Properties.[ReadOnly] = True
        Me.txtPart3Row6.Size = New System.Drawing.Size(97, 20)
        Me.txtPart3Row6.TabIndex = 76
        '
        'lblRow7
        '
        Me.lblRow7.AutoSize = True
        Me.lblRow7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRow7.Location = New System.Drawing.Point(282, 154)
        Me.lblRow7.Name = ""
        Me.lblRow7.Size = New System.Drawing.Size(118, 26)
        Me.lblRow7.TabIndex = 77
        Me.lblRow7.Text = Translations.Tr("", 1480, New Object() {})
        Me.lblRow7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPart1Row7
        '
        Me.txtPart1Row7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart1Row7.Enabled = False
        Me.txtPart1Row7.Location = New System.Drawing.Point(507, 157)
        Me.txtPart1Row7.Name = ""
        Me.txtPart1Row7.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart1Row7.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart1Row7.Properties.[ReadOnly] = True
        Me.txtPart1Row7.Size = New System.Drawing.Size(95, 20)
        Me.txtPart1Row7.TabIndex = 78
        '
        'txtPart0Row7
        '
        Me.txtPart0Row7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart0Row7.Enabled = False
        Me.txtPart0Row7.Location = New System.Drawing.Point(406, 157)
        Me.txtPart0Row7.Name = ""
        Me.txtPart0Row7.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart0Row7.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart0Row7.Properties.[ReadOnly] = True
        Me.txtPart0Row7.Size = New System.Drawing.Size(95, 20)
        Me.txtPart0Row7.TabIndex = 79
        '
        'txtPart2Row7
        '
        Me.txtPart2Row7.AllowDrop = True
        Me.txtPart2Row7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart2Row7.Enabled = False
        Me.txtPart2Row7.Location = New System.Drawing.Point(608, 157)
        Me.txtPart2Row7.Name = ""
        Me.txtPart2Row7.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart2Row7.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart2Row7.Properties.[ReadOnly] = True
        Me.txtPart2Row7.Size = New System.Drawing.Size(95, 20)
        Me.txtPart2Row7.TabIndex = 80
        AddHandler Me.txtPart2Row7.EditValueChanged, AddressOf Me.txtPart2Row7_EditValueChanged
        '
        'txtPart3Row7
        '
        Me.txtPart3Row7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPart3Row7.Enabled = False
        Me.txtPart3Row7.Location = New System.Drawing.Point(709, 157)
        Me.txtPart3Row7.Name = ""
        Me.txtPart3Row7.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPart3Row7.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPart3Row7.Properties.[ReadOnly] = True
        Me.txtPart3Row7.Size = New System.Drawing.Size(97, 20)
        Me.txtPart3Row7.TabIndex = 81
        '
        'ItemDetailsControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.c("")
        Me.Controls.Add(Me.tl)
        Me.Name = ""
        Me.Size = New System.Drawing.Size(815, 205)
        Me.Controls.SetChildIndex(Me.tl, 0)
        Me.Controls.SetChildIndex(Me._titleLabel, 0)
        Me.tl.ResumeLayout(False)
        Me.tl.PerformLayout()
        CType(Me.txtPart0Row1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInfo0.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInfo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInfo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInfo3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInfo4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInfo5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInfo6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart1Row1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart2Row1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart3Row1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart0Row2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart1Row2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart2Row2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart3Row2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart0Row3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart1Row3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart2Row3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart3Row3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart0Row4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart1Row4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart2Row4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart3Row4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart0Row5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart1Row5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart2Row5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart3Row5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart0Row6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart1Row6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart2Row6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart3Row6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart1Row7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart0Row7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart2Row7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPart3Row7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
