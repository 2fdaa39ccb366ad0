<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LinkListPanel
    Inherits CollapsiblePanel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private linkLabel1 As LinkLabel
    Private aboutLinkLabel As LinkLabel
    Private downloadLinkLabel As LinkLabel
    Private listBox1 As ListBox
    Private Sub InitializeComponent()
        Me.linkLabel1 = New System.Windows.Forms.LinkLabel
        Me.aboutLinkLabel = New System.Windows.Forms.LinkLabel
        Me.downloadLinkLabel = New System.Windows.Forms.LinkLabel
        Me.listBox1 = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Size = New System.Drawing.Size(528, 18)
        Me.TitleLabel.Text = Translations.Tr(Translations.Tr("System Automation Settings", 1751), 1751)
        '
        'linkLabel1
        '
        Me.linkLabel1.AutoSize = True
        Me.linkLabel1.Location = New System.Drawing.Point(18, 33)
        Me.linkLabel1.Name = "linkLabel1"
        Me.linkLabel1.Size = New System.Drawing.Size(41, 13)
        Me.linkLabel1.TabIndex = 6
        Me.linkLabel1.TabStop = True
        Me.linkLabel1.Text = Translations.Tr("Home", 1589)
        '
        'aboutLinkLabel
        '
        Me.aboutLinkLabel.AutoSize = True
        Me.aboutLinkLabel.Location = New System.Drawing.Point(107, 33)
        Me.aboutLinkLabel.Name = "aboutLinkLabel"
        Me.aboutLinkLabel.Size = New System.Drawing.Size(43, 13)
        Me.aboutLinkLabel.TabIndex = 7
        Me.aboutLinkLabel.TabStop = True
        Me.aboutLinkLabel.Text = Translations.Tr("About", 1298)
        '
        'downloadLinkLabel
        '
        Me.downloadLinkLabel.AutoSize = True
        Me.downloadLinkLabel.Location = New System.Drawing.Point(396, 33)
        Me.downloadLinkLabel.Name = "downloadLinkLabel"
        Me.downloadLinkLabel.Size = New System.Drawing.Size(55, 13)
        Me.downloadLinkLabel.TabIndex = 8
        Me.downloadLinkLabel.TabStop = True
        Me.downloadLinkLabel.Text = "Download"
        '
        'listBox1
        '
        Me.listBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.listBox1.FormattingEnabled = True
        Me.listBox1.Items.AddRange(New Object() {"DocumentsFolder", "DesktopFolder", "FavoritesFolder", "LocalApplicationFolder", "StartMenuFolder", "ApplicationDataFolder", "TemplatesFolder", "CommonStartMenuFolder", "CommonDocumentsFolder", "CommonFavoritesFolder", "CommonApplicationDataFolder", "CommonTemplatesFolder", "MyMusicFolder", "MyPicturesFolder", "MyVideosFolder", "SettingsFolder"})
        Me.listBox1.Location = New System.Drawing.Point(151, 177)
        Me.listBox1.Name = "listBox1"
        Me.listBox1.Size = New System.Drawing.Size(120, 95)
        Me.listBox1.TabIndex = 9
        '
        'LinkListPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Text = Translations.Tr(Translations.Tr("System Automation Settings", 1751), 1751)
        Me.Controls.Add(Me.listBox1)
        Me.Controls.Add(Me.linkLabel1)
        Me.Controls.Add(Me.downloadLinkLabel)
        Me.Controls.Add(Me.aboutLinkLabel)
        Me.Name = "System Automation Settings"
        Me.Size = New System.Drawing.Size(526, 397)
        Me.Controls.SetChildIndex(Me.aboutLinkLabel, 0)
        Me.Controls.SetChildIndex(Me.downloadLinkLabel, 0)
        Me.Controls.SetChildIndex(Me.linkLabel1, 0)
        Me.Controls.SetChildIndex(Me.listBox1, 0)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
