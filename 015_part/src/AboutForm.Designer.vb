Partial Class AboutForm
    Inherits BaseForm2

#Region " Windows Form Designer generated code "

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me._caption2 = New System.Windows.Forms.Label
        Me._caption3 = New System.Windows.Forms.Label
        Me._statusLink = New System.Windows.Forms.LinkLabel
        Me._tutorialsLink = New System.Windows.Forms.LinkLabel
        Me._contactLabel = New System.Windows.Forms.Label
        Me._historyLink = New System.Windows.Forms.LinkLabel
        Me._websiteLabel = New System.Windows.Forms.Label
        Me._updatesLabel = New System.Windows.Forms.Label
        Me._updatesValueLabel = New System.Windows.Forms.Label
        Me._registerLink = New System.Windows.Forms.LinkLabel
        Me._statusPicture = New System.Windows.Forms.PictureBox
        CType(Me._statusPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_titleLabel
        '
        Me._titleLabel.Location = New System.Drawing.Point(0, 0)
        Me._titleLabel.Size = New System.Drawing.Size(495, 18)
        Me._titleLabel.Text = "ComputerStatus"
        '
        '_caption2
        '
        Me._caption2.AutoSize = True
        Me._caption2.Location = New System.Drawing.Point(198, 30)
        Me._caption2.Name = "_caption2"
        Me._caption2.Size = New System.Drawing.Size(294, 13)
        Me._caption2.TabIndex = 7
        Me._caption2.Text = "caption2"
        '
        '_caption3
        '
        Me._caption3.AutoSize = True
        Me._caption3.Location = New System.Drawing.Point(15, 110)
        Me._caption3.Name = "_caption3"
        Me._caption3.Size = New System.Drawing.Size(224, 13)
        Me._caption3.TabIndex = 9
        Me._caption3.Text = "caption3"
        '
        '_statusLink
        '
        Me._statusLink.AutoSize = True
        Me._statusLink.Location = New System.Drawing.Point(15, 30)
        Me._statusLink.Name = "al"
        Me._statusLink.Size = New System.Drawing.Size(72, 13)
        Me._statusLink.TabIndex = 10
        Me._statusLink.TabStop = True
        Me._statusLink.Text = "CompStatus"
        '
        '_tutorialsLink
        '
        Me._tutorialsLink.AutoSize = True
        Me._tutorialsLink.Location = New System.Drawing.Point(15, 50)
        Me._tutorialsLink.Name = "am"
        Me._tutorialsLink.Size = New System.Drawing.Size(89, 13)
        Me._tutorialsLink.TabIndex = 11
        Me._tutorialsLink.TabStop = True
        Me._tutorialsLink.Text = "FileTutorials"
        '
        '_contactLabel
        '
        Me._contactLabel.AutoSize = True
        Me._contactLabel.Location = New System.Drawing.Point(198, 50)
        Me._contactLabel.Name = "as"
        Me._contactLabel.Size = New System.Drawing.Size(85, 13)
        Me._contactLabel.TabIndex = 12
        Me._contactLabel.Text = "contact@zennemex"
        '
        '_historyLink
        '
        Me._historyLink.AutoSize = True
        Me._historyLink.Location = New System.Drawing.Point(15, 70)
        Me._historyLink.Name = "au"
        Me._historyLink.Size = New System.Drawing.Size(72, 13)
        Me._historyLink.TabIndex = 13
        Me._historyLink.TabStop = True
        Me._historyLink.Text = "GetHelp"
        '
        '_websiteLabel
        '
        Me._websiteLabel.AutoSize = True
        Me._websiteLabel.Location = New System.Drawing.Point(198, 70)
        Me._websiteLabel.Name = "aw"
        Me._websiteLabel.Size = New System.Drawing.Size(120, 13)
        Me._websiteLabel.TabIndex = 14
        Me._websiteLabel.Text = "http://shatter.net"
        '
        '_updatesLabel
        '
        Me._updatesLabel.AutoSize = True
        Me._updatesLabel.Location = New System.Drawing.Point(15, 90)
        Me._updatesLabel.Name = "ay"
        Me._updatesLabel.Size = New System.Drawing.Size(73, 13)
        Me._updatesLabel.TabIndex = 15
        Me._updatesLabel.Text = "UpdateDate"
        '
        '_updatesValueLabel
        '
        Me._updatesValueLabel.AutoSize = True
        Me._updatesValueLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(30, Byte), Integer))
        Me._updatesValueLabel.Location = New System.Drawing.Point(198, 90)
        Me._updatesValueLabel.Name = "az"
        Me._updatesValueLabel.Size = New System.Drawing.Size(65, 13)
        Me._updatesValueLabel.TabIndex = 16
        Me._updatesValueLabel.Text = "date check"
        '
        '_registerLink
        '
        Me._registerLink.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(30, Byte), Integer))
        Me._registerLink.AutoSize = True
        Me._registerLink.LinkColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(30, Byte), Integer))
        Me._registerLink.Location = New System.Drawing.Point(198, 90)
        Me._registerLink.Name = "aB"
        Me._registerLink.Size = New System.Drawing.Size(46, 13)
        Me._registerLink.TabIndex = 17
        Me._registerLink.TabStop = True
        Me._registerLink.Text = "invalid"
        AddHandler Me._registerLink.LinkClicked, AddressOf Me.RegisterLink_LinkClicked
        '
        '_statusPicture
        '
        Me._statusPicture.Location = New System.Drawing.Point(290, 90)
        Me._statusPicture.Name = "aC"
        Me._statusPicture.Size = New System.Drawing.Size(132, 33)
        Me._statusPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._statusPicture.TabIndex = 18
        Me._statusPicture.TabStop = False
        Me._statusPicture.Visible = False
        '
        'AboutForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.c("header")
        Me.Controls.Add(Me._statusLink)
        Me.Controls.Add(Me._statusPicture)
        Me.Controls.Add(Me._caption2)
        Me.Controls.Add(Me._registerLink)
        Me.Controls.Add(Me._updatesLabel)
        Me.Controls.Add(Me._updatesValueLabel)
        Me.Controls.Add(Me._websiteLabel)
        Me.Controls.Add(Me._historyLink)
        Me.Controls.Add(Me._tutorialsLink)
        Me.Controls.Add(Me._contactLabel)
        Me.Controls.Add(Me._caption3)
        Me.Name = "SpoiledGrape"
        Me.Size = New System.Drawing.Size(495, 132)
        AddHandler Me.Load, AddressOf Me.AboutForm_Load
        Me.Controls.SetChildIndex(Me._caption3, 0)
        Me.Controls.SetChildIndex(Me._contactLabel, 0)
        Me.Controls.SetChildIndex(Me._tutorialsLink, 0)
        Me.Controls.SetChildIndex(Me._historyLink, 0)
        Me.Controls.SetChildIndex(Me._websiteLabel, 0)
        Me.Controls.SetChildIndex(Me._updatesValueLabel, 0)
        Me.Controls.SetChildIndex(Me._updatesLabel, 0)
        Me.Controls.SetChildIndex(Me._registerLink, 0)
        Me.Controls.SetChildIndex(Me._caption2, 0)
        Me.Controls.SetChildIndex(Me._statusPicture, 0)
        Me.Controls.SetChildIndex(Me._statusLink, 0)
        Me.Controls.SetChildIndex(Me._titleLabel, 0)
        CType(Me._statusPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

#Region "Members "
    Private _caption2 As System.Windows.Forms.Label
    Private _caption3 As System.Windows.Forms.Label
    Private _statusLink As System.Windows.Forms.LinkLabel
    Private _tutorialsLink As System.Windows.Forms.LinkLabel
    Private _contactLabel As System.Windows.Forms.Label
    Private _historyLink As System.Windows.Forms.LinkLabel
    Private _websiteLabel As System.Windows.Forms.Label
    Private _updatesLabel As System.Windows.Forms.Label
    Private _updatesValueLabel As System.Windows.Forms.Label
    Private _registerLink As System.Windows.Forms.LinkLabel
    Private _statusPicture As System.Windows.Forms.PictureBox

#End Region

End Class
