Partial Class AboutForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Private WithEvents Button1 As System.Windows.Forms.Button
    Private WithEvents LabelProgramDescription As System.Windows.Forms.Label
    Private WithEvents LabelProductName As System.Windows.Forms.Label
    Private WithEvents LabelCopyright As System.Windows.Forms.Label
    Private WithEvents m_ctlHomePage As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm))
        Me.Button1 = New System.Windows.Forms.Button
        Me.LabelProgramDescription = New System.Windows.Forms.Label
        Me.LabelProductName = New System.Windows.Forms.Label
        Me.LabelCopyright = New System.Windows.Forms.Label
        Me.m_ctlHomePage = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.Location = New System.Drawing.Point(349, 241)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(200, 33)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = Localizator.SG.Get(1026, "Почему нет?", New Object() {})
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LabelProgramDescription
        '
        Me.LabelProgramDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelProgramDescription.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LabelProgramDescription.Location = New System.Drawing.Point(215, 9)
        Me.LabelProgramDescription.Name = "LabelProgramDescription"
        Me.LabelProgramDescription.Size = New System.Drawing.Size(513, 66)
        Me.LabelProgramDescription.TabIndex = 1
        Me.LabelProgramDescription.Text = Localizator.SG.Get(1027, "Надеюсь Вам понравилось", New Object() {})
        '
        'LabelProductName
        '
        Me.LabelProductName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelProductName.AutoSize = True
        Me.LabelProductName.BackColor = System.Drawing.Color.White
        Me.LabelProductName.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LabelProductName.ForeColor = System.Drawing.Color.Blue
        Me.LabelProductName.Location = New System.Drawing.Point(225, 75)
        Me.LabelProductName.Name = "LabelProductName"
        Me.LabelProductName.Size = New System.Drawing.Size(177, 20)
        Me.LabelProductName.TabIndex = 2
        Me.LabelProductName.Text = Localizator.SG.Get(1028, "ENHANCE MY VISTA", New Object() {})
        '
        'LabelCopyright
        '
        Me.LabelCopyright.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCopyright.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LabelCopyright.Location = New System.Drawing.Point(212, 115)
        Me.LabelCopyright.Name = "LabelCopyright"
        Me.LabelCopyright.Size = New System.Drawing.Size(516, 123)
        Me.LabelCopyright.TabIndex = 3
        Me.LabelCopyright.Text = "label4"
        '
        'm_ctlHomePage
        '
        Me.m_ctlHomePage.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.m_ctlHomePage.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.m_ctlHomePage.Location = New System.Drawing.Point(571, 241)
        Me.m_ctlHomePage.Name = "m_ctlHomePage"
        Me.m_ctlHomePage.Size = New System.Drawing.Size(157, 33)
        Me.m_ctlHomePage.TabIndex = 0
        Me.m_ctlHomePage.Text = Localizator.SG.Get(1029, "General Settings", New Object() {})
        Me.m_ctlHomePage.UseVisualStyleBackColor = True
        '
        'AboutForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(740, 286)
        Me.Controls.Add(Me.m_ctlHomePage)
        Me.Controls.Add(Me.LabelCopyright)
        Me.Controls.Add(Me.LabelProductName)
        Me.Controls.Add(Me.LabelProgramDescription)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = Localizator.SG.Get(1030, "Thanks you", New Object() {})
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
