Partial Class ProcessViewerForm
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Me.components IsNot Nothing Then
                Me.components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.StartTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MainPanel = New System.Windows.Forms.Panel
        Me.LocateModuleButton = New DevExpress.XtraEditors.SimpleButton
        Me.UnloadModuleButton = New DevExpress.XtraEditors.SimpleButton
        Me.CheckModulesButton = New DevExpress.XtraEditors.SimpleButton
        Me.ModuleCountLabel = New System.Windows.Forms.Label
        Me.ProcessGroupBox = New System.Windows.Forms.GroupBox
        Me.ProcessComboBox = New System.Windows.Forms.ComboBox
        Me.ProcessIconPictureBox = New System.Windows.Forms.PictureBox
        Me.CloseFormButton = New DevExpress.XtraEditors.SimpleButton
        Me.InfoTabControl = New DevExpress.XtraTab.XtraTabControl
        Me.GeneralTabPage = New DevExpress.XtraTab.XtraTabPage
        Me.GeneralListView = New System.Windows.Forms.ListView
        Me.GeneralPropertyColumn = New System.Windows.Forms.ColumnHeader
        Me.GeneralValueColumn = New System.Windows.Forms.ColumnHeader
        Me.FileTabPage = New DevExpress.XtraTab.XtraTabPage
        Me.FileInfoListView = New System.Windows.Forms.ListView
        Me.FilePropertyColumn = New System.Windows.Forms.ColumnHeader
        Me.FileValueColumn = New System.Windows.Forms.ColumnHeader
        Me.ThreadsTabPage = New DevExpress.XtraTab.XtraTabPage
        Me.ThreadsListView = New System.Windows.Forms.ListView
        Me.ThreadIdColumn = New System.Windows.Forms.ColumnHeader
        Me.ThreadStartTimeColumn = New System.Windows.Forms.ColumnHeader
        Me.ThreadStartAddressColumn = New System.Windows.Forms.ColumnHeader
        Me.ThreadStateColumn = New System.Windows.Forms.ColumnHeader
        Me.ModulesTabPage = New DevExpress.XtraTab.XtraTabPage
        Me.ModulesListView = New System.Windows.Forms.ListView
        Me.ModuleNameColumn = New System.Windows.Forms.ColumnHeader
        Me.ModulePathColumn = New System.Windows.Forms.ColumnHeader
        Me.ModuleCompanyColumn = New System.Windows.Forms.ColumnHeader
        Me.ModuleStatusColumn = New System.Windows.Forms.ColumnHeader
        Me.ModuleContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ModuleCheckAllMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ModuleCheckSelectedMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ModuleUnloadMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ModuleLocateMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CheckAllMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckSelectedMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SkinLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.MainPanel.SuspendLayout()
        Me.ProcessGroupBox.SuspendLayout()
        CType(Me.ProcessIconPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfoTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InfoTabControl.SuspendLayout()
        Me.GeneralTabPage.SuspendLayout()
        Me.FileTabPage.SuspendLayout()
        Me.ThreadsTabPage.SuspendLayout()
        Me.ModulesTabPage.SuspendLayout()
        Me.CheckMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'StartTimer
        '
        Me.StartTimer.Interval = 10
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.LocateModuleButton)
        Me.MainPanel.Controls.Add(Me.UnloadModuleButton)
        Me.MainPanel.Controls.Add(Me.CheckModulesButton)
        Me.MainPanel.Controls.Add(Me.ModuleCountLabel)
        Me.MainPanel.Controls.Add(Me.ProcessGroupBox)
        Me.MainPanel.Controls.Add(Me.CloseFormButton)
        Me.MainPanel.Controls.Add(Me.InfoTabControl)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainPanel.Name = Module1.DecodeString("", 4)
        Me.MainPanel.Size = New System.Drawing.Size(753, 569)
        Me.MainPanel.TabIndex = 0
        '
        'LocateModuleButton
        '
        Me.LocateModuleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LocateModuleButton.Enabled = False
        Me.LocateModuleButton.Location = New System.Drawing.Point(495, 535)
        Me.LocateModuleButton.Name = Module1.DecodeString("", 4)
        Me.LocateModuleButton.Size = New System.Drawing.Size(124, 28)
        Me.LocateModuleButton.TabIndex = 36
        Me.LocateModuleButton.Text = Localizator.SG.Get(1694, Localizator.SG.Get(1694, Module1.DecodeString("", 4)))
        '
        'UnloadModuleButton
        '
        Me.UnloadModuleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UnloadModuleButton.Enabled = False
        Me.UnloadModuleButton.Location = New System.Drawing.Point(235, 535)
        Me.UnloadModuleButton.Name = Module1.DecodeString("", 4)
        Me.UnloadModuleButton.Size = New System.Drawing.Size(124, 28)
        Me.UnloadModuleButton.TabIndex = 35
        Me.UnloadModuleButton.Text = Localizator.SG.Get(1695, Module1.DecodeString("", 4))
        Me.UnloadModuleButton.Visible = False
        '
        'CheckModulesButton
        '
        Me.CheckModulesButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckModulesButton.Location = New System.Drawing.Point(355, 535)
        Me.CheckModulesButton.Name = Module1.DecodeString("", 4)
        Me.CheckModulesButton.Size = New System.Drawing.Size(134, 28)
        Me.CheckModulesButton.TabIndex = 34
        Me.CheckModulesButton.Text = Localizator.SG.Get(1696, Module1.DecodeString("", 4))
        '
        'ModuleCountLabel
        '
        Me.ModuleCountLabel.AutoSize = True
        Me.ModuleCountLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ModuleCountLabel.Location = New System.Drawing.Point(13, 535)
        Me.ModuleCountLabel.Name = Module1.DecodeString("", 4)
        Me.ModuleCountLabel.Size = New System.Drawing.Size(0, 13)
        Me.ModuleCountLabel.TabIndex = 29
        Me.ModuleCountLabel.Visible = False
        '
        'ProcessGroupBox
        '
        Me.ProcessGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.ProcessGroupBox.Controls.Add(Me.ProcessComboBox)
        Me.ProcessGroupBox.Controls.Add(Me.ProcessIconPictureBox)
        Me.ProcessGroupBox.Location = New System.Drawing.Point(16, 6)
        Me.ProcessGroupBox.Name = Module1.DecodeString("", 4)
        Me.ProcessGroupBox.Size = New System.Drawing.Size(730, 60)
        Me.ProcessGroupBox.TabIndex = 23
        Me.ProcessGroupBox.TabStop = False
        Me.ProcessGroupBox.Text = Localizator.SG.Get(1697, Module1.DecodeString("", 4))
        '
        'ProcessComboBox
        '
        Me.ProcessComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProcessComboBox.Location = New System.Drawing.Point(44, 19)
        Me.ProcessComboBox.Name = Module1.DecodeString("", 4)
        Me.ProcessComboBox.Size = New System.Drawing.Size(272, 21)
        Me.ProcessComboBox.TabIndex = 23
        '
        'ProcessIconPictureBox
        '
        Me.ProcessIconPictureBox.Location = New System.Drawing.Point(6, 19)
        Me.ProcessIconPictureBox.Name = Module1.DecodeString("", 4)
        Me.ProcessIconPictureBox.Size = New System.Drawing.Size(32, 31)
        Me.ProcessIconPictureBox.TabIndex = 22
        Me.ProcessIconPictureBox.TabStop = False
        '
        'CloseFormButton
        '
        Me.CloseFormButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseFormButton.Location = New System.Drawing.Point(625, 535)
        Me.CloseFormButton.Name = Module1.DecodeString("", 4)
        Me.CloseFormButton.Size = New System.Drawing.Size(124, 28)
        Me.CloseFormButton.TabIndex = 22
        Me.CloseFormButton.Text = Localizator.SG.Get(1011, Module1.DecodeString("", 4))
        '
        'InfoTabControl
        '
        Me.InfoTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoTabControl.Location = New System.Drawing.Point(13, 72)
        Me.InfoTabControl.MultiLine = DevExpress.Utils.DefaultBoolean.[True]
        Me.InfoTabControl.Name = Module1.DecodeString("", 4)
        Me.InfoTabControl.SelectedTabPage = Me.GeneralTabPage
        Me.InfoTabControl.Size = New System.Drawing.Size(737, 457)
        Me.InfoTabControl.TabIndex = 21
        Me.InfoTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.GeneralTabPage, Me.FileTabPage, Me.ThreadsTabPage, Me.ModulesTabPage})
        '
        'GeneralTabPage
        '
        Me.GeneralTabPage.Controls.Add(Me.GeneralListView)
        Me.GeneralTabPage.Name = Module1.DecodeString("", 4)
        Me.GeneralTabPage.Size = New System.Drawing.Size(730, 429)
        Me.GeneralTabPage.Text = Localizator.SG.Get(1698, Module1.DecodeString("", 4))
        '
        'GeneralListView
        '
        Me.GeneralListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GeneralListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.GeneralPropertyColumn, Me.GeneralValueColumn})
        Me.GeneralListView.FullRowSelect = True
        Me.GeneralListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.GeneralListView.Location = New System.Drawing.Point(0, 0)
        Me.GeneralListView.Name = Module1.DecodeString("", 4)
        Me.GeneralListView.Size = New System.Drawing.Size(733, 427)
        Me.GeneralListView.TabIndex = 13
        Me.GeneralListView.UseCompatibleStateImageBehavior = False
        Me.GeneralListView.View = System.Windows.Forms.View.Details
        '
        'GeneralPropertyColumn
        '
        Me.GeneralPropertyColumn.Text = Localizator.SG.Get(1699, Localizator.SG.Get(1699, Module1.DecodeString("", 4)))
        Me.GeneralPropertyColumn.Width = 178
        '
        'GeneralValueColumn
        '
        Me.GeneralValueColumn.Text = Localizator.SG.Get(1084, Localizator.SG.Get(1084, Module1.DecodeString("", 4)))
        Me.GeneralValueColumn.Width = 288
        '
        'FileTabPage
        '
        Me.FileTabPage.Controls.Add(Me.FileInfoListView)
        Me.FileTabPage.Name = Module1.DecodeString("", 4)
        Me.FileTabPage.Size = New System.Drawing.Size(730, 429)
        Me.FileTabPage.Text = Localizator.SG.Get(1700, Module1.DecodeString("", 4))
        '
        'FileInfoListView
        '
        Me.FileInfoListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FileInfoListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.FilePropertyColumn, Me.FileValueColumn})
        Me.FileInfoListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FileInfoListView.FullRowSelect = True
        Me.FileInfoListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.FileInfoListView.Location = New System.Drawing.Point(0, 0)
        Me.FileInfoListView.Name = Module1.DecodeString("", 4)
        Me.FileInfoListView.Size = New System.Drawing.Size(730, 429)
        Me.FileInfoListView.TabIndex = 4
        Me.FileInfoListView.UseCompatibleStateImageBehavior = False
        Me.FileInfoListView.View = System.Windows.Forms.View.Details
        '
        'FilePropertyColumn
        '
        Me.FilePropertyColumn.Text = Localizator.SG.Get(1699, Localizator.SG.Get(1699, Module1.DecodeString("", 4)))
        Me.FilePropertyColumn.Width = 130
        '
        'FileValueColumn
        '
        Me.FileValueColumn.Text = Localizator.SG.Get(1084, Localizator.SG.Get(1084, Module1.DecodeString("", 4)))
        Me.FileValueColumn.Width = 333
        '
        'ThreadsTabPage
        '
        Me.ThreadsTabPage.Controls.Add(Me.ThreadsListView)
        Me.ThreadsTabPage.Name = Module1.DecodeString("", 4)
        Me.ThreadsTabPage.Size = New System.Drawing.Size(730, 429)
        Me.ThreadsTabPage.Text = Localizator.SG.Get(1701, Module1.DecodeString("", 4))
        '
        'ThreadsListView
        '
        Me.ThreadsListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ThreadsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ThreadIdColumn, Me.ThreadStartTimeColumn, Me.ThreadStartAddressColumn, Me.ThreadStateColumn})
        Me.ThreadsListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThreadsListView.FullRowSelect = True
        Me.ThreadsListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ThreadsListView.HideSelection = False
        Me.ThreadsListView.Location = New System.Drawing.Point(0, 0)
        Me.ThreadsListView.Name = Module1.DecodeString("", 4)
        Me.ThreadsListView.Size = New System.Drawing.Size(730, 429)
        Me.ThreadsListView.TabIndex = 11
        Me.ThreadsListView.UseCompatibleStateImageBehavior = False
        Me.ThreadsListView.View = System.Windows.Forms.View.Details
        '
        'ThreadIdColumn
        '
        Me.ThreadIdColumn.Text = Localizator.SG.Get(1702, Module1.DecodeString("", 4))
        Me.ThreadIdColumn.Width = 113
        '
        'ThreadStartTimeColumn
        '
        Me.ThreadStartTimeColumn.Text = Localizator.SG.Get(1703, Module1.DecodeString("", 4))
        Me.ThreadStartTimeColumn.Width = 200
        '
        'ThreadStartAddressColumn
        '
        Me.ThreadStartAddressColumn.Text = Localizator.SG.Get(1704, Module1.DecodeString("", 4))
        Me.ThreadStartAddressColumn.Width = 200
        '
        'ThreadStateColumn
        '
        Me.ThreadStateColumn.Text = Localizator.SG.Get(1295, Module1.DecodeString("", 4))
        '
        'ModulesTabPage
        '
        Me.ModulesTabPage.Controls.Add(Me.ModulesListView)
        Me.ModulesTabPage.Name = Module1.DecodeString("", 4)
        Me.ModulesTabPage.Size = New System.Drawing.Size(730, 429)
        Me.ModulesTabPage.Text = Localizator.SG.Get(1705, Module1.DecodeString("", 4))
        '
        'ModulesListView
        '
        Me.ModulesListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ModulesListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ModuleNameColumn, Me.ModulePathColumn, Me.ModuleCompanyColumn, Me.ModuleStatusColumn})
        Me.ModulesListView.ContextMenuStrip = Me.ModuleContextMenu
        Me.ModulesListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ModulesListView.Font = New System.Drawing.Font(Module1.DecodeString("", 4), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModulesListView.FullRowSelect = True
        Me.ModulesListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ModulesListView.HideSelection = False
        Me.ModulesListView.Location = New System.Drawing.Point(0, 0)
        Me.ModulesListView.Name = Module1.DecodeString("", 4)
        Me.ModulesListView.Size = New System.Drawing.Size(730, 429)
        Me.ModulesListView.TabIndex = 9
        Me.ModulesListView.UseCompatibleStateImageBehavior = False
        Me.ModulesListView.View = System.Windows.Forms.View.Details
        '
        'ModuleNameColumn
        '
        Me.ModuleNameColumn.Text = Localizator.SG.Get(1706, Module1.DecodeString("", 4))
        Me.ModuleNameColumn.Width = 126
        '
        'ModulePathColumn
        '
        Me.ModulePathColumn.Text = Localizator.SG.Get(1666, Localizator.SG.Get(1666, Module1.DecodeString("", 4)))
        Me.ModulePathColumn.Width = 280
        '
        'ModuleCompanyColumn
        '
        Me.ModuleCompanyColumn.Text = Localizator.SG.Get(1707, Module1.DecodeString("", 4))
        Me.ModuleCompanyColumn.Width = 150
        '
        'ModuleStatusColumn
        '
        Me.ModuleStatusColumn.Text = Localizator.SG.Get(1708, Module1.DecodeString("", 4))
        Me.ModuleStatusColumn.Width = 120
        '
        'ModuleContextMenu
        '
        Me.ModuleContextMenu.Name = Module1.DecodeString("", 4)
        Me.ModuleContextMenu.Size = New System.Drawing.Size(61, 4)
        '
        'ModuleCheckAllMenuItem
        '
        Me.ModuleCheckAllMenuItem.Name = Module1.DecodeString("", 4)
        Me.ModuleCheckAllMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ModuleCheckAllMenuItem.Text = Localizator.SG.Get(1709, Localizator.SG.Get(1709, Module1.DecodeString("", 4)))
        '
        'ModuleCheckSelectedMenuItem
        '
        Me.ModuleCheckSelectedMenuItem.Name = Module1.DecodeString("", 4)
        Me.ModuleCheckSelectedMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ModuleCheckSelectedMenuItem.Text = Localizator.SG.Get(1710, Localizator.SG.Get(1710, Module1.DecodeString("", 4)))
        '
        'MenuSeparator1
        '
        Me.MenuSeparator1.Name = Module1.DecodeString("", 4)
        Me.MenuSeparator1.Size = New System.Drawing.Size(159, 6)
        '
        'ModuleUnloadMenuItem
        '
        Me.ModuleUnloadMenuItem.Name = Module1.DecodeString("", 4)
        Me.ModuleUnloadMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.ModuleUnloadMenuItem.Text = Localizator.SG.Get(1695, Module1.DecodeString("", 4))
        '
        'MenuSeparator2
        '
        Me.MenuSeparator2.Name = Module1.DecodeString("", 4)
        Me.MenuSeparator2.Size = New System.Drawing.Size(159, 6)
        '
        'MenuSeparator3
        '
        Me.MenuSeparator3.Name = Module1.DecodeString("", 4)
        Me.MenuSeparator3.Size = New System.Drawing.Size(159, 6)
        '
        'ModuleLocateMenuItem
        '
        Me.ModuleLocateMenuItem.Name = Module1.DecodeString("", 4)
        Me.ModuleLocateMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.ModuleLocateMenuItem.Text = Localizator.SG.Get(1694, Localizator.SG.Get(1694, Module1.DecodeString("", 4)))
        '
        'CheckMenu
        '
        Me.CheckMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckAllMenuItem, Me.CheckSelectedMenuItem})
        Me.CheckMenu.Name = Module1.DecodeString("", 4)
        Me.CheckMenu.Size = New System.Drawing.Size(133, 48)
        '
        'CheckAllMenuItem
        '
        Me.CheckAllMenuItem.Name = Module1.DecodeString("", 4)
        Me.CheckAllMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.CheckAllMenuItem.Text = Localizator.SG.Get(1709, Localizator.SG.Get(1709, Module1.DecodeString("", 4)))
        '
        'CheckSelectedMenuItem
        '
        Me.CheckSelectedMenuItem.Name = Module1.DecodeString("", 4)
        Me.CheckSelectedMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.CheckSelectedMenuItem.Text = Localizator.SG.Get(1710, Localizator.SG.Get(1710, Module1.DecodeString("", 4)))
        '
        'SkinLookAndFeel
        '
        Me.SkinLookAndFeel.LookAndFeel.SkinName = Module1.DecodeString("", 4)
        '
        'ProcessViewerForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(753, 569)
        Me.Controls.Add(Me.MainPanel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = Module1.DecodeString("", 4)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Localizator.SG.Get(1711, Module1.DecodeString("", 4))
        Me.MainPanel.ResumeLayout(False)
        Me.MainPanel.PerformLayout()
        Me.ProcessGroupBox.ResumeLayout(False)
        CType(Me.ProcessIconPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfoTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InfoTabControl.ResumeLayout(False)
        Me.GeneralTabPage.ResumeLayout(False)
        Me.FileTabPage.ResumeLayout(False)
        Me.ThreadsTabPage.ResumeLayout(False)
        Me.ModulesTabPage.ResumeLayout(False)
        Me.CheckMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents CloseFormButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents UnloadModuleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents LocateModuleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents CheckModulesButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents ProcessComboBox As System.Windows.Forms.ComboBox
    Private WithEvents CheckMenu As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ModuleContextMenu As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ModuleCompanyColumn As System.Windows.Forms.ColumnHeader
    Private WithEvents FileValueColumn As System.Windows.Forms.ColumnHeader
    Private WithEvents ThreadIdColumn As System.Windows.Forms.ColumnHeader
    Private WithEvents ThreadStartTimeColumn As System.Windows.Forms.ColumnHeader
    Private WithEvents ThreadStartAddressColumn As System.Windows.Forms.ColumnHeader
    Private WithEvents ThreadStateColumn As System.Windows.Forms.ColumnHeader
    Private WithEvents GeneralPropertyColumn As System.Windows.Forms.ColumnHeader
    Private WithEvents ModuleStatusColumn As System.Windows.Forms.ColumnHeader
    Private WithEvents ModuleNameColumn As System.Windows.Forms.ColumnHeader
    Private WithEvents ModulePathColumn As System.Windows.Forms.ColumnHeader
    Private WithEvents GeneralValueColumn As System.Windows.Forms.ColumnHeader
    Private WithEvents FilePropertyColumn As System.Windows.Forms.ColumnHeader
    Private WithEvents SkinLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Private WithEvents ProcessGroupBox As System.Windows.Forms.GroupBox
    Private WithEvents ModuleCountLabel As System.Windows.Forms.Label
    Private WithEvents FileInfoListView As System.Windows.Forms.ListView
    Private WithEvents ModulesListView As System.Windows.Forms.ListView
    Private WithEvents GeneralListView As System.Windows.Forms.ListView
    Private WithEvents ThreadsListView As System.Windows.Forms.ListView
    Private WithEvents ModuleCheckAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ModuleCheckSelectedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MainPanel As System.Windows.Forms.Panel
    Private WithEvents ProcessIconPictureBox As System.Windows.Forms.PictureBox
    Private WithEvents InfoTabControl As DevExpress.XtraTab.XtraTabControl
    Private WithEvents StartTimer As System.Windows.Forms.Timer
    Private WithEvents MenuSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents MenuSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents MenuSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents FileTabPage As DevExpress.XtraTab.XtraTabPage
    Private WithEvents ModulesTabPage As DevExpress.XtraTab.XtraTabPage
    Private WithEvents GeneralTabPage As DevExpress.XtraTab.XtraTabPage
    Private WithEvents ThreadsTabPage As DevExpress.XtraTab.XtraTabPage
    Private WithEvents ModuleUnloadMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ModuleLocateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CheckAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CheckSelectedMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
