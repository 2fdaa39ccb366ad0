Partial Class CleanerPanel
    Inherits CollapsiblePanel

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.realPlayerFileMenuButton = New ProgramsLauncherButton
        Me.recentDocumentListButton = New ProgramsLauncherButton
        Me.tempFileMenuButton = New ProgramsLauncherButton
        Me.winZipFileMenuButton = New ProgramsLauncherButton
        Me.recycleBinButton = New ProgramsLauncherButton
        Me.daFileMenuButton = New ProgramsLauncherButton
        Me.ieWebAddressesButton = New ProgramsLauncherButton
        Me.mpFileMenuButton = New ProgramsLauncherButton
        Me.runMenuItemsButton = New ProgramsLauncherButton
        Me.winZipSendToButton = New ProgramsLauncherButton
        Me.wordPadFileMenuButton = New ProgramsLauncherButton
        Me.cleanAllButton = New ProgramsLauncherButton
        Me.tableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.tableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Size = New System.Drawing.Size(940, 18)
        Me.TitleLabel.Text = Localizator.SG.Get(1118, Localizator.SG.Get(1118, "Art,40", New Object() {}), New Object() {})
        '
        'realPlayerFileMenuButton
        '
        Me.realPlayerFileMenuButton.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.realPlayerFileMenuButton.Appearance.Options.UseForeColor = True
        Me.realPlayerFileMenuButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.realPlayerFileMenuButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.realPlayerFileMenuButton.Icon = Nothing
        Me.realPlayerFileMenuButton.Location = New System.Drawing.Point(3, 32)
        Me.realPlayerFileMenuButton.LookAndFeel.SkinName = "Art,40"
        Me.realPlayerFileMenuButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me.realPlayerFileMenuButton.Name = "Art,40"
        Me.realPlayerFileMenuButton.Size = New System.Drawing.Size(456, 23)
        Me.realPlayerFileMenuButton.TabIndex = 1
        Me.realPlayerFileMenuButton.TabStop = False
        Me.realPlayerFileMenuButton.Text = "Art,40"
        Me.realPlayerFileMenuButton.Launcher = Nothing
        '
        'recentDocumentListButton
        '
        Me.recentDocumentListButton.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.recentDocumentListButton.Appearance.Options.UseForeColor = True
        Me.recentDocumentListButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.recentDocumentListButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.recentDocumentListButton.Icon = Nothing
        Me.recentDocumentListButton.Location = New System.Drawing.Point(3, 61)
        Me.recentDocumentListButton.LookAndFeel.SkinName = "Art,40"
        Me.recentDocumentListButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me.recentDocumentListButton.Name = "Art,40"
        Me.recentDocumentListButton.Size = New System.Drawing.Size(456, 23)
        Me.recentDocumentListButton.TabIndex = 2
        Me.recentDocumentListButton.TabStop = False
        Me.recentDocumentListButton.Text = "Art,40"
        Me.recentDocumentListButton.Launcher = Nothing
        '
        'tempFileMenuButton
        '
        Me.tempFileMenuButton.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.tempFileMenuButton.Appearance.Options.UseForeColor = True
        Me.tempFileMenuButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.tempFileMenuButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tempFileMenuButton.Icon = Nothing
        Me.tempFileMenuButton.Location = New System.Drawing.Point(3, 90)
        Me.tempFileMenuButton.LookAndFeel.SkinName = "Art,40"
        Me.tempFileMenuButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me.tempFileMenuButton.Name = "Art,40"
        Me.tempFileMenuButton.Size = New System.Drawing.Size(456, 23)
        Me.tempFileMenuButton.TabIndex = 3
        Me.tempFileMenuButton.TabStop = False
        Me.tempFileMenuButton.Text = "Art,40"
        Me.tempFileMenuButton.Launcher = Nothing
        '
        'winZipFileMenuButton
        '
        Me.winZipFileMenuButton.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.winZipFileMenuButton.Appearance.Options.UseForeColor = True
        Me.winZipFileMenuButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.winZipFileMenuButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.winZipFileMenuButton.Icon = Nothing
        Me.winZipFileMenuButton.Location = New System.Drawing.Point(3, 119)
        Me.winZipFileMenuButton.LookAndFeel.SkinName = "Art,40"
        Me.winZipFileMenuButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me.winZipFileMenuButton.Name = "Art,40"
        Me.winZipFileMenuButton.Size = New System.Drawing.Size(456, 23)
        Me.winZipFileMenuButton.TabIndex = 4
        Me.winZipFileMenuButton.TabStop = False
        Me.winZipFileMenuButton.Text = "Art,40"
        Me.winZipFileMenuButton.Launcher = Nothing
        '
        'recycleBinButton
        '
        Me.recycleBinButton.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.recycleBinButton.Appearance.Options.UseForeColor = True
        Me.recycleBinButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.recycleBinButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.recycleBinButton.Icon = Nothing
        Me.recycleBinButton.Location = New System.Drawing.Point(3, 148)
        Me.recycleBinButton.LookAndFeel.SkinName = "Art,40"
        Me.recycleBinButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me.recycleBinButton.Name = "Art,40"
        Me.recycleBinButton.Size = New System.Drawing.Size(456, 23)
        Me.recycleBinButton.TabIndex = 5
        Me.recycleBinButton.TabStop = False
        Me.recycleBinButton.Text = "Art,40"
        Me.recycleBinButton.Launcher = Nothing
        '
        'daFileMenuButton
        '
        Me.daFileMenuButton.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.daFileMenuButton.Appearance.Options.UseForeColor = True
        Me.daFileMenuButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.daFileMenuButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.daFileMenuButton.Icon = Nothing
        Me.daFileMenuButton.Location = New System.Drawing.Point(3, 177)
        Me.daFileMenuButton.LookAndFeel.SkinName = "Art,40"
        Me.daFileMenuButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me.daFileMenuButton.Name = "Art,40"
        Me.daFileMenuButton.Size = New System.Drawing.Size(456, 27)
        Me.daFileMenuButton.TabIndex = 6
        Me.daFileMenuButton.TabStop = False
        Me.daFileMenuButton.Text = "Art,40"
        Me.daFileMenuButton.Launcher = Nothing
        '
        'ieWebAddressesButton
        '
        Me.ieWebAddressesButton.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.ieWebAddressesButton.Appearance.Options.UseForeColor = True
        Me.ieWebAddressesButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ieWebAddressesButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ieWebAddressesButton.Icon = Nothing
        Me.ieWebAddressesButton.Location = New System.Drawing.Point(465, 148)
        Me.ieWebAddressesButton.LookAndFeel.SkinName = "Art,40"
        Me.ieWebAddressesButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ieWebAddressesButton.Name = "Art,40"
        Me.ieWebAddressesButton.Size = New System.Drawing.Size(457, 23)
        Me.ieWebAddressesButton.TabIndex = 11
        Me.ieWebAddressesButton.TabStop = False
        Me.ieWebAddressesButton.Text = "Art,40"
        Me.ieWebAddressesButton.Launcher = Nothing
        '
        'mpFileMenuButton
        '
        Me.mpFileMenuButton.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.mpFileMenuButton.Appearance.Options.UseForeColor = True
        Me.mpFileMenuButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.mpFileMenuButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mpFileMenuButton.Icon = Nothing
        Me.mpFileMenuButton.Location = New System.Drawing.Point(465, 90)
        Me.mpFileMenuButton.LookAndFeel.SkinName = "Art,40"
        Me.mpFileMenuButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me.mpFileMenuButton.Name = "Art,40"
        Me.mpFileMenuButton.Size = New System.Drawing.Size(457, 23)
        Me.mpFileMenuButton.TabIndex = 9
        Me.mpFileMenuButton.TabStop = False
        Me.mpFileMenuButton.Text = "Art,40"
        Me.mpFileMenuButton.Launcher = Nothing
        '
        'runMenuItemsButton
        '
        Me.runMenuItemsButton.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.runMenuItemsButton.Appearance.Options.UseForeColor = True
        Me.runMenuItemsButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.runMenuItemsButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.runMenuItemsButton.Icon = Nothing
        Me.runMenuItemsButton.Location = New System.Drawing.Point(465, 119)
        Me.runMenuItemsButton.LookAndFeel.SkinName = "Art,40"
        Me.runMenuItemsButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me.runMenuItemsButton.Name = "Art,40"
        Me.runMenuItemsButton.Size = New System.Drawing.Size(457, 23)
        Me.runMenuItemsButton.TabIndex = 10
        Me.runMenuItemsButton.TabStop = False
        Me.runMenuItemsButton.Text = "Art,40"
        Me.runMenuItemsButton.Launcher = Nothing
        '
        'winZipSendToButton
        '
        Me.winZipSendToButton.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.winZipSendToButton.Appearance.Options.UseForeColor = True
        Me.winZipSendToButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.winZipSendToButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.winZipSendToButton.Icon = Nothing
        Me.winZipSendToButton.Location = New System.Drawing.Point(465, 32)
        Me.winZipSendToButton.LookAndFeel.SkinName = "Art,40"
        Me.winZipSendToButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me.winZipSendToButton.Name = "Art,40"
        Me.winZipSendToButton.Size = New System.Drawing.Size(457, 23)
        Me.winZipSendToButton.TabIndex = 7
        Me.winZipSendToButton.TabStop = False
        Me.winZipSendToButton.Text = "Art,40"
        Me.winZipSendToButton.Launcher = Nothing
        '
        'wordPadFileMenuButton
        '
        Me.wordPadFileMenuButton.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.wordPadFileMenuButton.Appearance.Options.UseForeColor = True
        Me.wordPadFileMenuButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.wordPadFileMenuButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wordPadFileMenuButton.Icon = Nothing
        Me.wordPadFileMenuButton.Location = New System.Drawing.Point(465, 61)
        Me.wordPadFileMenuButton.LookAndFeel.SkinName = "Art,40"
        Me.wordPadFileMenuButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me.wordPadFileMenuButton.Name = "Art,40"
        Me.wordPadFileMenuButton.Size = New System.Drawing.Size(457, 23)
        Me.wordPadFileMenuButton.TabIndex = 8
        Me.wordPadFileMenuButton.TabStop = False
        Me.wordPadFileMenuButton.Text = "Art,40"
        Me.wordPadFileMenuButton.Launcher = Nothing
        '
        'cleanAllButton
        '
        Me.cleanAllButton.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.cleanAllButton.Appearance.Options.UseForeColor = True
        Me.cleanAllButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.cleanAllButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cleanAllButton.Icon = Nothing
        Me.cleanAllButton.Location = New System.Drawing.Point(3, 3)
        Me.cleanAllButton.LookAndFeel.SkinName = "Art,40"
        Me.cleanAllButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cleanAllButton.Name = "Art,40"
        Me.cleanAllButton.Size = New System.Drawing.Size(456, 23)
        Me.cleanAllButton.TabIndex = 12
        Me.cleanAllButton.TabStop = False
        Me.cleanAllButton.Text = "Art,40"
        Me.cleanAllButton.Launcher = Nothing
        '
        'tableLayoutPanel2
        '
        Me.tableLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tableLayoutPanel2.ColumnCount = 2
        Me.tableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tableLayoutPanel2.Controls.Add(Me.cleanAllButton, 0, 0)
        Me.tableLayoutPanel2.Controls.Add(Me.ieWebAddressesButton, 1, 5)
        Me.tableLayoutPanel2.Controls.Add(Me.realPlayerFileMenuButton, 0, 1)
        Me.tableLayoutPanel2.Controls.Add(Me.runMenuItemsButton, 1, 4)
        Me.tableLayoutPanel2.Controls.Add(Me.mpFileMenuButton, 1, 3)
        Me.tableLayoutPanel2.Controls.Add(Me.recentDocumentListButton, 0, 2)
        Me.tableLayoutPanel2.Controls.Add(Me.tempFileMenuButton, 0, 3)
        Me.tableLayoutPanel2.Controls.Add(Me.wordPadFileMenuButton, 1, 2)
        Me.tableLayoutPanel2.Controls.Add(Me.winZipSendToButton, 1, 1)
        Me.tableLayoutPanel2.Controls.Add(Me.winZipFileMenuButton, 0, 4)
        Me.tableLayoutPanel2.Controls.Add(Me.recycleBinButton, 0, 5)
        Me.tableLayoutPanel2.Controls.Add(Me.daFileMenuButton, 0, 6)
        Me.tableLayoutPanel2.Location = New System.Drawing.Point(3, 21)
        Me.tableLayoutPanel2.Name = "tableLayoutPanel2"
        Me.tableLayoutPanel2.RowCount = 7
        Me.tableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.tableLayoutPanel2.Size = New System.Drawing.Size(925, 207)
        Me.tableLayoutPanel2.TabIndex = 13
        '
        'CleanerPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle(Localizator.SG.Get(1118, Localizator.SG.Get(1118, "Art,40", New Object() {}), New Object() {}))
        Me.Controls.Add(Me.tableLayoutPanel2)
        Me.Name = "Art,40"
        Me.Size = New System.Drawing.Size(940, 388)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        Me.Controls.SetChildIndex(Me.tableLayoutPanel2, 0)
        Me.tableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private realPlayerFileMenuButton As ProgramsLauncherButton
    Private recentDocumentListButton As ProgramsLauncherButton
    Private tempFileMenuButton As ProgramsLauncherButton
    Private winZipFileMenuButton As ProgramsLauncherButton
    Private recycleBinButton As ProgramsLauncherButton
    Private daFileMenuButton As ProgramsLauncherButton
    Private ieWebAddressesButton As ProgramsLauncherButton
    Private mpFileMenuButton As ProgramsLauncherButton
    Private runMenuItemsButton As ProgramsLauncherButton
    Private winZipSendToButton As ProgramsLauncherButton
    Private wordPadFileMenuButton As ProgramsLauncherButton
    Private cleanAllButton As ProgramsLauncherButton
    Private tableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
End Class
