Partial Class InfoBanner
    ''' &lt;summary>
    ''' Required designer variable.
    ''' &lt;/summary>
    Private components As System.ComponentModel.IContainer

    ''' &lt;summary>
    ''' Clean up any resources being used.
    ''' &lt;/summary>
    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Component Designer generated code"

    ''' &lt;summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' &lt;/summary>
    Private Sub InitializeComponent()
        Me.btnExpand = New DevExpress.XtraEditors.SimpleButton()
        Me.btn1 = New DevExpress.XtraEditors.SimpleButton()
        Me.gr = New DevExpress.XtraEditors.GroupControl()
        Me.lblText = New System.Windows.Forms.Label()
        CType(Me.gr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gr.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExpand
        '
        Me.btnExpand.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExpand.Location = New System.Drawing.Point(632, 2)
        Me.btnExpand.LookAndFeel.SkinName = "Blue"
        Me.btnExpand.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnExpand.Name = "btnExpand"
        Me.btnExpand.Size = New System.Drawing.Size(15, 15)
        Me.btnExpand.TabIndex = 0
        Me.btnExpand.ToolTip = "Показать детали"
        AddHandler Me.btnExpand.Click, New System.EventHandler(AddressOf Me.btnExpand_Click)
        '
        'btn1
        '
        Me.btn1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn1.Location = New System.Drawing.Point(471, 40)
        Me.btn1.LookAndFeel.SkinName = "Blue"
        Me.btn1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(176, 23)
        Me.btn1.TabIndex = 1
        Me.btn1.Text = "btn1:TODO"
        AddHandler Me.btn1.Click, New System.EventHandler(AddressOf Me.btn1_Click)
        '
        'gr
        '
        Me.gr.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.gr.Appearance.Options.UseForeColor = True
        Me.gr.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gr.AppearanceCaption.ForeColor = System.Drawing.Color.Navy
        Me.gr.AppearanceCaption.Options.UseFont = True
        Me.gr.AppearanceCaption.Options.UseForeColor = True
        Me.gr.Controls.Add(Me.btn1)
        Me.gr.Controls.Add(Me.lblText)
        Me.gr.Controls.Add(Me.btnExpand)
        Me.gr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gr.Location = New System.Drawing.Point(0, 0)
        Me.gr.LookAndFeel.SkinName = "Blue"
        Me.gr.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gr.Name = "gr"
        Me.gr.Size = New System.Drawing.Size(652, 65)
        Me.gr.TabIndex = 4
        Me.gr.Text = "Donate"
        AddHandler Me.gr.MouseMove, New System.Windows.Forms.MouseEventHandler(AddressOf Me.InfoBanner_MouseMove)
        '
        'lblText
        '
        Me.lblText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblText.Location = New System.Drawing.Point(3, 24)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(462, 39)
        Me.lblText.TabIndex = 2
        Me.lblText.Text = "Text"
        '
        'InfoBanner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Controls.Add(Me.gr)
        Me.ForeColor = System.Drawing.SystemColors.ActiveBorder
        Me.Name = "fl"
        Me.Size = New System.Drawing.Size(652, 65)
        AddHandler Me.Click, New System.EventHandler(AddressOf Me.InfoBanner_Click)
        CType(Me.gr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gr.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Private btnExpand As DevExpress.XtraEditors.SimpleButton
    Private btn1 As DevExpress.XtraEditors.SimpleButton
    Private gr As DevExpress.XtraEditors.GroupControl
    Private lblText As System.Windows.Forms.Label

End Class
