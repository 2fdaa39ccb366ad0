Partial Class AboutForm
    Inherits CollapsiblePanel
    Private components As System.ComponentModel.IContainer
    Private editionLabel As System.Windows.Forms.Label
    Private copyrightLabel As System.Windows.Forms.Label
    Private productLink As System.Windows.Forms.LinkLabel
    Private websiteLink As System.Windows.Forms.LinkLabel
    Private websiteLabel As System.Windows.Forms.Label
    Private supportLink As System.Windows.Forms.LinkLabel
    Private supportLabel As System.Windows.Forms.Label
    Private licenseCaptionLabel As System.Windows.Forms.Label
    Private licenseLabel As System.Windows.Forms.Label
    Private changePasswordLink As System.Windows.Forms.LinkLabel
    Private logoPictureBox As System.Windows.Forms.PictureBox
    Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private Sub InitializeComponent()
        Me.editionLabel = New System.Windows.Forms.Label
        Me.copyrightLabel = New System.Windows.Forms.Label
        Me.productLink = New System.Windows.Forms.LinkLabel
        Me.websiteLink = New System.Windows.Forms.LinkLabel
        Me.websiteLabel = New System.Windows.Forms.Label
        Me.supportLink = New System.Windows.Forms.LinkLabel
        Me.supportLabel = New System.Windows.Forms.Label
        Me.licenseCaptionLabel = New System.Windows.Forms.Label
        Me.licenseLabel = New System.Windows.Forms.Label
        Me.changePasswordLink = New System.Windows.Forms.LinkLabel
        Me.logoPictureBox = New System.Windows.Forms.PictureBox
        CType(Me.logoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Size = New System.Drawing.Size(495, 18)
        Me.TitleLabel.Text = ""
        '
        'editionLabel
        '
        Me.editionLabel.AutoSize = True
        Me.editionLabel.Location = New System.Drawing.Point(198, 30)
        Me.editionLabel.Name = ""
        Me.editionLabel.Size = New System.Drawing.Size(294, 13)
        Me.editionLabel.TabIndex = 7
        Me.editionLabel.Text = ""
        '
        'copyrightLabel
        '
        Me.copyrightLabel.AutoSize = True
        Me.copyrightLabel.Location = New System.Drawing.Point(15, 110)
        Me.copyrightLabel.Name = ""
        Me.copyrightLabel.Size = New System.Drawing.Size(224, 13)
        Me.copyrightLabel.TabIndex = 9
        Me.copyrightLabel.Text = ""
        '
        'productLink
        '
        Me.productLink.AutoSize = True
        Me.productLink.Location = New System.Drawing.Point(15, 30)
        Me.productLink.Name = ""
        Me.productLink.Size = New System.Drawing.Size(72, 13)
        Me.productLink.TabIndex = 10
        Me.productLink.TabStop = True
        Me.productLink.Text = ""
        '
        'websiteLink
        '
        Me.websiteLink.AutoSize = True
        Me.websiteLink.Location = New System.Drawing.Point(15, 50)
        Me.websiteLink.Name = ""
        Me.websiteLink.Size = New System.Drawing.Size(89, 13)
        Me.websiteLink.TabIndex = 11
        Me.websiteLink.TabStop = True
        Me.websiteLink.Text = ""
        '
        'websiteLabel
        '
        Me.websiteLabel.AutoSize = True
        Me.websiteLabel.Location = New System.Drawing.Point(198, 50)
        Me.websiteLabel.Name = ""
        Me.websiteLabel.Size = New System.Drawing.Size(85, 13)
        Me.websiteLabel.TabIndex = 12
        Me.websiteLabel.Text = ""
        '
        'supportLink
        '
        Me.supportLink.AutoSize = True
        Me.supportLink.Location = New System.Drawing.Point(15, 70)
        Me.supportLink.Name = ""
        Me.supportLink.Size = New System.Drawing.Size(72, 13)
        Me.supportLink.TabIndex = 13
        Me.supportLink.TabStop = True
        Me.supportLink.Text = ""
        '
        'supportLabel
        '
        Me.supportLabel.AutoSize = True
        Me.supportLabel.Location = New System.Drawing.Point(198, 70)
        Me.supportLabel.Name = ""
        Me.supportLabel.Size = New System.Drawing.Size(120, 13)
        Me.supportLabel.TabIndex = 14
        Me.supportLabel.Text = ""
        '
        'licenseCaptionLabel
        '
        Me.licenseCaptionLabel.AutoSize = True
        Me.licenseCaptionLabel.Location = New System.Drawing.Point(15, 90)
        Me.licenseCaptionLabel.Name = ""
        Me.licenseCaptionLabel.Size = New System.Drawing.Size(73, 13)
        Me.licenseCaptionLabel.TabIndex = 15
        Me.licenseCaptionLabel.Text = ""
        '
        'licenseLabel
        '
        Me.licenseLabel.AutoSize = True
        Me.licenseLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.licenseLabel.Location = New System.Drawing.Point(198, 90)
        Me.licenseLabel.Name = ""
        Me.licenseLabel.Size = New System.Drawing.Size(65, 13)
        Me.licenseLabel.TabIndex = 16
        Me.licenseLabel.Text = ""
        '
        'changePasswordLink
        '
        Me.changePasswordLink.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.changePasswordLink.AutoSize = True
        Me.changePasswordLink.LinkColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.changePasswordLink.Location = New System.Drawing.Point(198, 90)
        Me.changePasswordLink.Name = ""
        Me.changePasswordLink.Size = New System.Drawing.Size(46, 13)
        Me.changePasswordLink.TabIndex = 17
        Me.changePasswordLink.TabStop = True
        Me.changePasswordLink.Text = ""
        AddHandler Me.changePasswordLink.LinkClicked, AddressOf Me.ChangePasswordLink_LinkClicked
        '
        'logoPictureBox
        '
        Me.logoPictureBox.Location = New System.Drawing.Point(290, 90)
        Me.logoPictureBox.Name = ""
        Me.logoPictureBox.Size = New System.Drawing.Size(132, 33)
        Me.logoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.logoPictureBox.TabIndex = 18
        Me.logoPictureBox.TabStop = False
        Me.logoPictureBox.Visible = False
        '
        'AboutForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle("")
        Me.Controls.Add(Me.productLink)
        Me.Controls.Add(Me.logoPictureBox)
        Me.Controls.Add(Me.editionLabel)
        Me.Controls.Add(Me.changePasswordLink)
        Me.Controls.Add(Me.licenseCaptionLabel)
        Me.Controls.Add(Me.licenseLabel)
        Me.Controls.Add(Me.supportLabel)
        Me.Controls.Add(Me.supportLink)
        Me.Controls.Add(Me.websiteLink)
        Me.Controls.Add(Me.websiteLabel)
        Me.Controls.Add(Me.copyrightLabel)
        Me.Name = ""
        Me.Size = New System.Drawing.Size(495, 132)
        AddHandler Me.Load, AddressOf Me.AboutForm_Load
        Me.Controls.SetChildIndex(Me.copyrightLabel, 0)
        Me.Controls.SetChildIndex(Me.websiteLabel, 0)
        Me.Controls.SetChildIndex(Me.websiteLink, 0)
        Me.Controls.SetChildIndex(Me.supportLink, 0)
        Me.Controls.SetChildIndex(Me.supportLabel, 0)
        Me.Controls.SetChildIndex(Me.licenseLabel, 0)
        Me.Controls.SetChildIndex(Me.licenseCaptionLabel, 0)
        Me.Controls.SetChildIndex(Me.changePasswordLink, 0)
        Me.Controls.SetChildIndex(Me.editionLabel, 0)
        Me.Controls.SetChildIndex(Me.logoPictureBox, 0)
        Me.Controls.SetChildIndex(Me.productLink, 0)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        CType(Me.logoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
