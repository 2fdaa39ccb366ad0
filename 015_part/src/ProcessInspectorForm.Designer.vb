Partial Public Class ProcessInspectorForm
    Inherits System.Windows.Forms.Form

    Private closeButton As DevExpress.XtraEditors.SimpleButton
    Private unloadButton As DevExpress.XtraEditors.SimpleButton
    Private openLocationButton As DevExpress.XtraEditors.SimpleButton
    Private scanButton As DevExpress.XtraEditors.SimpleButton
    Private processComboBox As System.Windows.Forms.ComboBox
    Private scanMenu As System.Windows.Forms.ContextMenuStrip
    Private modulesMenu As System.Windows.Forms.ContextMenuStrip
    Private moduleCompanyColumn As System.Windows.Forms.ColumnHeader
    Private fileInfoValueColumn As System.Windows.Forms.ColumnHeader
    Private threadIdColumn As System.Windows.Forms.ColumnHeader
    Private threadStartTimeColumn As System.Windows.Forms.ColumnHeader
    Private threadStartAddressColumn As System.Windows.Forms.ColumnHeader
    Private threadStateColumn As System.Windows.Forms.ColumnHeader
    Private generalNameColumn As System.Windows.Forms.ColumnHeader
    Private moduleStatusColumn As System.Windows.Forms.ColumnHeader
    Private moduleNameColumn As System.Windows.Forms.ColumnHeader
    Private modulePathColumn As System.Windows.Forms.ColumnHeader
    Private generalValueColumn As System.Windows.Forms.ColumnHeader
    Private fileInfoNameColumn As System.Windows.Forms.ColumnHeader

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private defaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel

    Private processGroupBox As System.Windows.Forms.GroupBox
    Private statusLabel As System.Windows.Forms.Label
    Private fileInfoListView As System.Windows.Forms.ListView
    Private modulesListView As System.Windows.Forms.ListView
    Private generalListView As System.Windows.Forms.ListView
    Private threadsListView As System.Windows.Forms.ListView
    Private modulesScanAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private modulesScanSelectedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private mainPanel As System.Windows.Forms.Panel
    Private processPictureBox As System.Windows.Forms.PictureBox
    Private tabControl As DevExpress.XtraTab.XtraTabControl
    Private loadTimer As System.Windows.Forms.Timer
    Private separator1 As System.Windows.Forms.ToolStripSeparator
    Private separator2 As System.Windows.Forms.ToolStripSeparator
    Private separator3 As System.Windows.Forms.ToolStripSeparator
    Private fileInfoTabPage As DevExpress.XtraTab.XtraTabPage
    Private modulesTabPage As DevExpress.XtraTab.XtraTabPage
    Private generalTabPage As DevExpress.XtraTab.XtraTabPage
    Private threadsTabPage As DevExpress.XtraTab.XtraTabPage
    Private unloadMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private openLocationMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private scanAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private scanSelectedMenuItem As System.Windows.Forms.ToolStripMenuItem

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Me.components IsNot Nothing Then
                Me.components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.loadTimer = New System.Windows.Forms.Timer(Me.components)
        Me.mainPanel = New System.Windows.Forms.Panel
        Me.openLocationButton = New DevExpress.XtraEditors.SimpleButton
        Me.unloadButton = New DevExpress.XtraEditors.SimpleButton
        Me.scanButton = New DevExpress.XtraEditors.SimpleButton
        Me.statusLabel = New System.Windows.Forms.Label
        Me.processGroupBox = New System.Windows.Forms.GroupBox
        Me.processComboBox = New System.Windows.Forms.ComboBox
        Me.processPictureBox = New System.Windows.Forms.PictureBox
        Me.closeButton = New DevExpress.XtraEditors.SimpleButton
        Me.tabControl = New DevExpress.XtraTab.XtraTabControl
        Me.generalTabPage = New DevExpress.XtraTab.XtraTabPage
        Me.generalListView = New System.Windows.Forms.ListView
        Me.generalNameColumn = New System.Windows.Forms.ColumnHeader
        Me.generalValueColumn = New System.Windows.Forms.ColumnHeader
        Me.fileInfoTabPage = New DevExpress.XtraTab.XtraTabPage
        Me.fileInfoListView = New System.Windows.Forms.ListView
        Me.fileInfoNameColumn = New System.Windows.Forms.ColumnHeader
        Me.fileInfoValueColumn = New System.Windows.Forms.ColumnHeader
        Me.threadsTabPage = New DevExpress.XtraTab.XtraTabPage
        Me.threadsListView = New System.Windows.Forms.ListView
        Me.threadIdColumn = New System.Windows.Forms.ColumnHeader
        Me.threadStartTimeColumn = New System.Windows.Forms.ColumnHeader
        Me.threadStartAddressColumn = New System.Windows.Forms.ColumnHeader
        Me.threadStateColumn = New System.Windows.Forms.ColumnHeader
        Me.modulesTabPage = New DevExpress.XtraTab.XtraTabPage
        Me.modulesListView = New System.Windows.Forms.ListView
        Me.moduleNameColumn = New System.Windows.Forms.ColumnHeader
        Me.modulePathColumn = New System.Windows.Forms.ColumnHeader
        Me.moduleCompanyColumn = New System.Windows.Forms.ColumnHeader
        Me.moduleStatusColumn = New System.Windows.Forms.ColumnHeader
        Me.modulesMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.modulesScanAllMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.modulesScanSelectedMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.separator1 = New System.Windows.Forms.ToolStripSeparator
        Me.unloadMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.separator2 = New System.Windows.Forms.ToolStripSeparator
        Me.separator3 = New System.Windows.Forms.ToolStripSeparator
        Me.openLocationMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.scanMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.scanAllMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.scanSelectedMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.defaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.mainPanel.SuspendLayout()
        Me.processGroupBox.SuspendLayout()
        CType(Me.processPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabControl.SuspendLayout()
        Me.generalTabPage.SuspendLayout()
        Me.fileInfoTabPage.SuspendLayout()
        Me.threadsTabPage.SuspendLayout()
        Me.modulesTabPage.SuspendLayout()
        Me.scanMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'loadTimer
        '
        Me.loadTimer.Interval = 10
        AddHandler Me.loadTimer.Tick, New System.EventHandler(AddressOf LoadTimer_Tick)
        '
        'mainPanel
        '
        Me.mainPanel.Controls.Add(Me.openLocationButton)
        Me.mainPanel.Controls.Add(Me.unloadButton)
        Me.mainPanel.Controls.Add(Me.scanButton)
        Me.mainPanel.Controls.Add(Me.statusLabel)
        Me.mainPanel.Controls.Add(Me.processGroupBox)
        Me.mainPanel.Controls.Add(Me.closeButton)
        Me.mainPanel.Controls.Add(Me.tabControl)
        Me.mainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mainPanel.Location = New System.Drawing.Point(0, 0)
        Me.mainPanel.Name = Decode("", 9)
        Me.mainPanel.Size = New System.Drawing.Size(753, 569)
        Me.mainPanel.TabIndex = 0
        '
        'openLocationButton
        '
        Me.openLocationButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.openLocationButton.Enabled = False
        Me.openLocationButton.Location = New System.Drawing.Point(495, 535)
        Me.openLocationButton.Name = Decode("", 9)
        Me.openLocationButton.Size = New System.Drawing.Size(124, 28)
        Me.openLocationButton.TabIndex = 36
        Me.openLocationButton.Text = Translations.Tr(Translations.Tr(Decode("", 9), 1694), 1694)
        AddHandler Me.openLocationButton.Click, New System.EventHandler(AddressOf OpenLocationButton_Click)
        '
        'unloadButton
        '
        Me.unloadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.unloadButton.Enabled = False
        Me.unloadButton.Location = New System.Drawing.Point(235, 535)
        Me.unloadButton.Name = Decode("", 9)
        Me.unloadButton.Size = New System.Drawing.Size(124, 28)
        Me.unloadButton.TabIndex = 35
        Me.unloadButton.Text = Translations.Tr(Decode("", 9), 1695)
        Me.unloadButton.Visible = False
        AddHandler Me.unloadButton.Click, New System.EventHandler(AddressOf UnloadButton_Click)
        '
        'scanButton
        '
        Me.scanButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scanButton.Location = New System.Drawing.Point(355, 535)
        Me.scanButton.Name = Decode("", 9)
        Me.scanButton.Size = New System.Drawing.Size(134, 28)
        Me.scanButton.TabIndex = 34
        Me.scanButton.Text = Translations.Tr(Decode("", 9), 1696)
        AddHandler Me.scanButton.Click, New System.EventHandler(AddressOf ScanButton_Click)
        AddHandler Me.scanButton.MouseClick, New System.Windows.Forms.MouseEventHandler(AddressOf ScanButton_MouseClick)
        '
        'statusLabel
        '
        Me.statusLabel.AutoSize = True
        Me.statusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.statusLabel.Location = New System.Drawing.Point(13, 535)
        Me.statusLabel.Name = Decode("", 9)
        Me.statusLabel.Size = New System.Drawing.Size(0, 13)
        Me.statusLabel.TabIndex = 29
        Me.statusLabel.Visible = False
        '
        'processGroupBox
        '
        Me.processGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.processGroupBox.Controls.Add(Me.processComboBox)
        Me.processGroupBox.Controls.Add(Me.processPictureBox)
        Me.processGroupBox.Location = New System.Drawing.Point(16, 6)
        Me.processGroupBox.Name = Decode("", 9)
        Me.processGroupBox.Size = New System.Drawing.Size(730, 60)
        Me.processGroupBox.TabIndex = 23
        Me.processGroupBox.TabStop = False
        Me.processGroupBox.Text = Translations.Tr(Decode("", 9), 1697)
        '
        'processComboBox
        '
        Me.processComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.processComboBox.Location = New System.Drawing.Point(44, 19)
        Me.processComboBox.Name = Decode("", 9)
        Me.processComboBox.Size = New System.Drawing.Size(272, 21)
        Me.processComboBox.TabIndex = 23
        AddHandler Me.processComboBox.SelectedIndexChanged, New System.EventHandler(AddressOf ProcessComboBox_SelectedIndexChanged)
        '
        'processPictureBox
        '
        Me.processPictureBox.Location = New System.Drawing.Point(6, 19)
        Me.processPictureBox.Name = Decode("", 9)
        Me.processPictureBox.Size = New System.Drawing.Size(32, 31)
        Me.processPictureBox.TabIndex = 22
        Me.processPictureBox.TabStop = False
        '
        'closeButton
        '
        Me.closeButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.closeButton.Location = New System.Drawing.Point(625, 535)
        Me.closeButton.Name = Decode("", 9)
        Me.closeButton.Size = New System.Drawing.Size(124, 28)
        Me.closeButton.TabIndex = 22
        Me.closeButton.Text = Translations.Tr(Decode("", 9), 1011)
        AddHandler Me.closeButton.Click, New System.EventHandler(AddressOf CloseButton_Click)
        '
        'tabControl
        '
        Me.tabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabControl.Location = New System.Drawing.Point(13, 72)
        Me.tabControl.MultiLine = DevExpress.Utils.DefaultBoolean.True
        Me.tabControl.Name = Decode("", 9)
        Me.tabControl.SelectedTabPage = Me.generalTabPage
        Me.tabControl.Size = New System.Drawing.Size(737, 457)
        Me.tabControl.TabIndex = 21
        Me.tabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.generalTabPage, Me.fileInfoTabPage, Me.threadsTabPage, Me.modulesTabPage})
        AddHandler Me.tabControl.SelectedPageChanged, New DevExpress.XtraTab.TabPageChangedEventHandler(AddressOf TabControl_SelectedPageChanged)
        '
        'generalTabPage
        '
        Me.generalTabPage.Controls.Add(Me.generalListView)
        Me.generalTabPage.Name = Decode("", 9)
        Me.generalTabPage.Size = New System.Drawing.Size(730, 429)
        Me.generalTabPage.Text = Translations.Tr(Decode("", 9), 1698)
        '
        'generalListView
        '
        Me.generalListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.generalListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.generalNameColumn, Me.generalValueColumn})
        Me.generalListView.FullRowSelect = True
        Me.generalListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.generalListView.Location = New System.Drawing.Point(0, 0)
        Me.generalListView.Name = Decode("", 9)
        Me.generalListView.Size = New System.Drawing.Size(733, 427)
        Me.generalListView.TabIndex = 13
        Me.generalListView.UseCompatibleStateImageBehavior = False
        Me.generalListView.View = System.Windows.Forms.View.Details
        '
        'generalNameColumn
        '
        Me.generalNameColumn.Text = Translations.Tr(Translations.Tr(Decode("", 9), 1699), 1699)
        Me.generalNameColumn.Width = 178
        '
        'generalValueColumn
        '
        Me.generalValueColumn.Text = Translations.Tr(Translations.Tr(Decode("", 9), 1084), 1084)
        Me.generalValueColumn.Width = 288
        '
        'fileInfoTabPage
        '
        Me.fileInfoTabPage.Controls.Add(Me.fileInfoListView)
        Me.fileInfoTabPage.Name = Decode("", 9)
        Me.fileInfoTabPage.Size = New System.Drawing.Size(730, 429)
        Me.fileInfoTabPage.Text = Translations.Tr(Decode("", 9), 1700)
        '
        'fileInfoListView
        '
        Me.fileInfoListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.fileInfoListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.fileInfoNameColumn, Me.fileInfoValueColumn})
        Me.fileInfoListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fileInfoListView.FullRowSelect = True
        Me.fileInfoListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.fileInfoListView.Location = New System.Drawing.Point(0, 0)
        Me.fileInfoListView.Name = Decode("", 9)
        Me.fileInfoListView.Size = New System.Drawing.Size(730, 429)
        Me.fileInfoListView.TabIndex = 4
        Me.fileInfoListView.UseCompatibleStateImageBehavior = False
        Me.fileInfoListView.View = System.Windows.Forms.View.Details
        '
        'fileInfoNameColumn
        '
        Me.fileInfoNameColumn.Text = Translations.Tr(Translations.Tr(Decode("", 9), 1699), 1699)
        Me.fileInfoNameColumn.Width = 130
        '
        'fileInfoValueColumn
        '
        Me.fileInfoValueColumn.Text = Translations.Tr(Translations.Tr(Decode("", 9), 1084), 1084)
        Me.fileInfoValueColumn.Width = 333
        '
        'threadsTabPage
        '
        Me.threadsTabPage.Controls.Add(Me.threadsListView)
        Me.threadsTabPage.Name = Decode("", 9)
        Me.threadsTabPage.Size = New System.Drawing.Size(730, 429)
        Me.threadsTabPage.Text = Translations.Tr(Decode("", 9), 1701)
        '
        'threadsListView
        '
        Me.threadsListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.threadsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.threadIdColumn, Me.threadStartTimeColumn, Me.threadStartAddressColumn, Me.threadStateColumn})
        Me.threadsListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.threadsListView.FullRowSelect = True
        Me.threadsListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.threadsListView.HideSelection = False
        Me.threadsListView.Location = New System.Drawing.Point(0, 0)
        Me.threadsListView.Name = Decode("", 9)
        Me.threadsListView.Size = New System.Drawing.Size(730, 429)
        Me.threadsListView.TabIndex = 11
        Me.threadsListView.UseCompatibleStateImageBehavior = False
        Me.threadsListView.View = System.Windows.Forms.View.Details
        '
        'threadIdColumn
        '
        Me.threadIdColumn.Text = Translations.Tr(Decode("", 9), 1702)
        Me.threadIdColumn.Width = 113
        '
        'threadStartTimeColumn
        '
        Me.threadStartTimeColumn.Text = Translations.Tr(Decode("", 9), 1703)
        Me.threadStartTimeColumn.Width = 200
        '
        'threadStartAddressColumn
        '
        Me.threadStartAddressColumn.Text = Translations.Tr(Decode("", 9), 1704)
        Me.threadStartAddressColumn.Width = 200
        '
        'threadStateColumn
        '
        Me.threadStateColumn.Text = Translations.Tr(Decode("", 9), 1295)
        '
        'modulesTabPage
        '
        Me.modulesTabPage.Controls.Add(Me.modulesListView)
        Me.modulesTabPage.Name = Decode("", 9)
        Me.modulesTabPage.Size = New System.Drawing.Size(730, 429)
        Me.modulesTabPage.Text = Translations.Tr(Decode("", 9), 1705)
        '
        'modulesListView
        '
        Me.modulesListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.modulesListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.moduleNameColumn, Me.modulePathColumn, Me.moduleCompanyColumn, Me.moduleStatusColumn})
        Me.modulesListView.ContextMenuStrip = Me.modulesMenu
        Me.modulesListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.modulesListView.Font = New System.Drawing.Font(Decode("", 9), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.modulesListView.FullRowSelect = True
        Me.modulesListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.modulesListView.HideSelection = False
        Me.modulesListView.Location = New System.Drawing.Point(0, 0)
        Me.modulesListView.Name = Decode("", 9)
        Me.modulesListView.Size = New System.Drawing.Size(730, 429)
        Me.modulesListView.TabIndex = 9
        Me.modulesListView.UseCompatibleStateImageBehavior = False
        Me.modulesListView.View = System.Windows.Forms.View.Details
        AddHandler Me.modulesListView.ColumnClick, New System.Windows.Forms.ColumnClickEventHandler(AddressOf ModulesListView_ColumnClick)
        AddHandler Me.modulesListView.SelectedIndexChanged, New System.EventHandler(AddressOf ModulesListView_SelectedIndexChanged)
        '
        'moduleNameColumn
        '
        Me.moduleNameColumn.Text = Translations.Tr(Decode("", 9), 1706)
        Me.moduleNameColumn.Width = 126
        '
        'modulePathColumn
        '
        Me.modulePathColumn.Text = Translations.Tr(Translations.Tr(Decode("", 9), 1666), 1666)
        Me.modulePathColumn.Width = 280
        '
        'moduleCompanyColumn
        '
        Me.moduleCompanyColumn.Text = Translations.Tr(Decode("", 9), 1707)
        Me.moduleCompanyColumn.Width = 150
        '
        'moduleStatusColumn
        '
        Me.moduleStatusColumn.Text = Translations.Tr(Decode("", 9), 1708)
        Me.moduleStatusColumn.Width = 120
        '
        'modulesMenu
        '
        Me.modulesMenu.Name = Decode("", 9)
        Me.modulesMenu.Size = New System.Drawing.Size(61, 4)
        '
        'modulesScanAllMenuItem
        '
        Me.modulesScanAllMenuItem.Name = Decode("", 9)
        Me.modulesScanAllMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.modulesScanAllMenuItem.Text = Translations.Tr(Translations.Tr(Decode("", 9), 1709), 1709)
        AddHandler Me.modulesScanAllMenuItem.Click, New System.EventHandler(AddressOf ModulesScanAllMenuItem_Click)
        '
        'modulesScanSelectedMenuItem
        '
        Me.modulesScanSelectedMenuItem.Name = Decode("", 9)
        Me.modulesScanSelectedMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.modulesScanSelectedMenuItem.Text = Translations.Tr(Translations.Tr(Decode("", 9), 1710), 1710)
        AddHandler Me.modulesScanSelectedMenuItem.Click, New System.EventHandler(AddressOf ModulesScanSelectedMenuItem_Click)
        '
        'separator1
        '
        Me.separator1.Name = Decode("", 9)
        Me.separator1.Size = New System.Drawing.Size(159, 6)
        '
        'unloadMenuItem
        '
        Me.unloadMenuItem.Name = Decode("", 9)
        Me.unloadMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.unloadMenuItem.Text = Translations.Tr(Decode("", 9), 1695)
        AddHandler Me.unloadMenuItem.Click, New System.EventHandler(AddressOf UnloadMenuItem_Click)
        '
        'separator2
        '
        Me.separator2.Name = Decode("", 9)
        Me.separator2.Size = New System.Drawing.Size(159, 6)
        '
        'separator3
        '
        Me.separator3.Name = Decode("", 9)
        Me.separator3.Size = New System.Drawing.Size(159, 6)
        '
        'openLocationMenuItem
        '
        Me.openLocationMenuItem.Name = Decode("", 9)
        Me.openLocationMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.openLocationMenuItem.Text = Translations.Tr(Translations.Tr(Decode("", 9), 1694), 1694)
        AddHandler Me.openLocationMenuItem.Click, New System.EventHandler(AddressOf OpenLocationMenuItem_Click)
        '
        'scanMenu
        '
        Me.scanMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.scanAllMenuItem, Me.scanSelectedMenuItem})
        Me.scanMenu.Name = Decode("", 9)
        Me.scanMenu.Size = New System.Drawing.Size(133, 48)
        '
        'scanAllMenuItem
        '
        Me.scanAllMenuItem.Name = Decode("", 9)
        Me.scanAllMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.scanAllMenuItem.Text = Translations.Tr(Translations.Tr(Decode("", 9), 1709), 1709)
        AddHandler Me.scanAllMenuItem.Click, New System.EventHandler(AddressOf ScanAllMenuItem_Click)
        '
        'scanSelectedMenuItem
        '
        Me.scanSelectedMenuItem.Name = Decode("", 9)
        Me.scanSelectedMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.scanSelectedMenuItem.Text = Translations.Tr(Translations.Tr(Decode("", 9), 1710), 1710)
        AddHandler Me.scanSelectedMenuItem.Click, New System.EventHandler(AddressOf ScanSelectedMenuItem_Click)
        '
        'defaultLookAndFeel
        '
        Me.defaultLookAndFeel.LookAndFeel.SkinName = Decode("", 9)
        '
        'ProcessInspectorForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(753, 569)
        Me.Controls.Add(Me.mainPanel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = Decode("", 9)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Translations.Tr(Decode("", 9), 1711)
        Me.mainPanel.ResumeLayout(False)
        Me.mainPanel.PerformLayout()
        Me.processGroupBox.ResumeLayout(False)
        CType(Me.processPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabControl.ResumeLayout(False)
        Me.generalTabPage.ResumeLayout(False)
        Me.fileInfoTabPage.ResumeLayout(False)
        Me.threadsTabPage.ResumeLayout(False)
        Me.modulesTabPage.ResumeLayout(False)
        Me.scanMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
