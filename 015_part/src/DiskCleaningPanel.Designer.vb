Partial Public Class DiskCleaningPanel
    Inherits CleaningPanelBase(Of CleanupItem)

    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem10 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem11 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem12 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem13 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Me.buttonAddTweaks = New DevExpress.XtraEditors.SimpleButton
        Me.buttonShowHistory = New DevExpress.XtraEditors.SimpleButton
        Me.btnExecute = New DevExpress.XtraEditors.SimpleButton
        Me.grpTweaks = New EmbeddedControlListView
        Me.HeaderColumn = New System.Windows.Forms.ColumnHeader
        Me.NameColumn = New System.Windows.Forms.ColumnHeader
        Me.LanguageColumn = New System.Windows.Forms.ColumnHeader
        Me.SizeColumn = New System.Windows.Forms.ColumnHeader
        Me.PathColumn = New System.Windows.Forms.ColumnHeader
        Me.labelTweaks = New DevExpress.XtraEditors.LabelControl
        Me.grpTweaksHistory = New EmbeddedControlListView
        Me.mCol1 = New System.Windows.Forms.ColumnHeader
        Me.mCol2 = New System.Windows.Forms.ColumnHeader
        Me.NameHistoryColumn = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.PathHistoryColumn = New System.Windows.Forms.ColumnHeader
        Me.SizeHistoryColumn = New System.Windows.Forms.ColumnHeader
        Me.DateHistoryColumn = New System.Windows.Forms.ColumnHeader
        Me.btnDismiss = New ProgramLauncherButton
        Me.SuspendLayout()
        '
        'groupTweaks
        '
        Me.groupTweaks.Location = New System.Drawing.Point(0, 0)
        Me.groupTweaks.Size = New System.Drawing.Size(863, 18)
        Me.groupTweaks.Text = Translations.Tr(Translations.Tr("Tweaks", 1092), 1092)
        '
        'buttonAddTweaks
        '
        Me.buttonAddTweaks.Location = New System.Drawing.Point(6, 30)
        Me.buttonAddTweaks.LookAndFeel.SkinName = "Blue"
        Me.buttonAddTweaks.LookAndFeel.UseDefaultLookAndFeel = False
        Me.buttonAddTweaks.Name = "buttonAddTweaks"
        Me.buttonAddTweaks.Size = New System.Drawing.Size(157, 31)
        Me.buttonAddTweaks.TabIndex = 30
        Me.buttonAddTweaks.Text = Translations.Tr("Add Tweaks", 1297)
        '
        'buttonShowHistory
        '
        Me.buttonShowHistory.Location = New System.Drawing.Point(208, 30)
        Me.buttonShowHistory.LookAndFeel.SkinName = "Blue"
        Me.buttonShowHistory.LookAndFeel.UseDefaultLookAndFeel = False
        Me.buttonShowHistory.Name = "buttonShowHistory"
        Me.buttonShowHistory.Size = New System.Drawing.Size(168, 31)
        Me.buttonShowHistory.TabIndex = 31
        Me.buttonShowHistory.Text = Translations.Tr("Cleaning History", 1298)
        '
        'btnExecute
        '
        Me.btnExecute.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExecute.Enabled = False
        Me.btnExecute.Location = New System.Drawing.Point(701, 30)
        Me.btnExecute.LookAndFeel.SkinName = "Blue"
        Me.btnExecute.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.Size = New System.Drawing.Size(157, 31)
        Me.btnExecute.TabIndex = 32
        Me.btnExecute.Text = Translations.Tr("Execute", 1299)
        '
        'grpTweaks
        '
        Me.grpTweaks.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTweaks.BackColor = System.Drawing.SystemColors.Window
        Me.grpTweaks.CheckBoxes = True
        Me.grpTweaks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.HeaderColumn, Me.NameColumn, Me.LanguageColumn, Me.SizeColumn, Me.PathColumn})
        Me.grpTweaks.FullRowSelect = True
        Me.grpTweaks.SetHighlightColor(System.Drawing.SystemColors.Highlight)
        Me.grpTweaks.SetHighlightTextColor(System.Drawing.SystemColors.HighlightText)
        Me.grpTweaks.Location = New System.Drawing.Point(6, 315)
        Me.grpTweaks.Name = "grpTweaks"
        Me.grpTweaks.Size = New System.Drawing.Size(852, 175)
        Me.grpTweaks.TabIndex = 67
        Me.grpTweaks.SetInactiveBackColor(System.Drawing.SystemColors.Control)
        Me.grpTweaks.UseCompatibleStateImageBehavior = False
        AddHandler Me.grpTweaks.Resize, AddressOf Me.grpTweaks_Resize
        AddHandler Me.grpTweaks.ColumnClick, AddressOf Me.List_ColumnClick
        '
        'HeaderColumn
        '
        Me.HeaderColumn.Text = ""
        Me.HeaderColumn.Width = 24
        '
        'NameColumn
        '
        Me.NameColumn.Text = Translations.Tr("Name", 1251)
        Me.NameColumn.Width = 291
        '
        'LanguageColumn
        '
        Me.LanguageColumn.Text = Translations.Tr("Language", 1300)
        Me.LanguageColumn.Width = 71
        '
        'SizeColumn
        '
        Me.SizeColumn.Text = Translations.Tr("Size (KB)", 1301)
        Me.SizeColumn.Width = 116
        '
        'PathColumn
        '
        Me.PathColumn.Text = Translations.Tr("Path", 1302)
        Me.PathColumn.Width = 307
        '
        'labelTweaks
        '
        Me.labelTweaks.Location = New System.Drawing.Point(19, 296)
        Me.labelTweaks.Name = "labelTweaks"
        Me.labelTweaks.Size = New System.Drawing.Size(32, 13)
        Me.labelTweaks.TabIndex = 66
        Me.labelTweaks.Text = Translations.Tr("Tweaks", 1236)
        '
        'grpTweaksHistory
        '
        Me.grpTweaksHistory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTweaksHistory.BackColor = System.Drawing.SystemColors.Window
        Me.grpTweaksHistory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.mCol1, Me.mCol2, Me.NameHistoryColumn, Me.ColumnHeader7, Me.ColumnHeader8, Me.PathHistoryColumn, Me.SizeHistoryColumn, Me.DateHistoryColumn})
        Me.grpTweaksHistory.FullRowSelect = True
        Me.grpTweaksHistory.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.grpTweaksHistory.SetHighlightColor(System.Drawing.SystemColors.Highlight)
        Me.grpTweaksHistory.SetHighlightTextColor(System.Drawing.SystemColors.HighlightText)
        Me.grpTweaksHistory.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem7, ListViewItem8, ListViewItem9, ListViewItem10, ListViewItem11, ListViewItem12, ListViewItem13})
        Me.grpTweaksHistory.Location = New System.Drawing.Point(6, 64)
        Me.grpTweaksHistory.Name = "grpTweaksHistory"
        Me.grpTweaksHistory.SetRowHeight(25)
        Me.grpTweaksHistory.Size = New System.Drawing.Size(852, 218)
        Me.grpTweaksHistory.TabIndex = 65
        Me.grpTweaksHistory.SetInactiveBackColor(System.Drawing.SystemColors.Control)
        Me.grpTweaksHistory.UseCompatibleStateImageBehavior = False
        AddHandler Me.grpTweaksHistory.Resize, AddressOf Me.mlist_Resize
        '
        'mCol1
        '
        Me.mCol1.Text = Translations.Tr("Checked", 1291)
        Me.mCol1.Width = 76
        '
        'mCol2
        '
        Me.mCol2.Text = Translations.Tr("Type", 1129)
        Me.mCol2.Width = 92
        '
        'NameHistoryColumn
        '
        Me.NameHistoryColumn.Text = Translations.Tr("Href Language", 1303)
        Me.NameHistoryColumn.Width = 76
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = Translations.Tr("Name", 1304)
        Me.ColumnHeader7.Width = 295
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = Translations.Tr("Language", 1305)
        Me.ColumnHeader8.Width = 70
        '
        'PathHistoryColumn
        '
        Me.PathHistoryColumn.Text = Translations.Tr("Size (KB)", 1306)
        Me.PathHistoryColumn.Width = 80
        '
        'SizeHistoryColumn
        '
        Me.SizeHistoryColumn.Text = Translations.Tr("Path", 1307)
        Me.SizeHistoryColumn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SizeHistoryColumn.Width = 72
        '
        'DateHistoryColumn
        '
        Me.DateHistoryColumn.Text = Translations.Tr("Cleaned at", 1308)
        Me.DateHistoryColumn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.DateHistoryColumn.Width = 70
        '
        'btnDismiss
        '
        Me.btnDismiss.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDismiss.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDismiss.SetIcon(Nothing)
        Me.btnDismiss.Location = New System.Drawing.Point(701, 283)
        Me.btnDismiss.LookAndFeel.SkinName = "Blue"
        Me.btnDismiss.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnDismiss.Name = "btnDismiss"
        Me.btnDismiss.Size = New System.Drawing.Size(157, 31)
        Me.btnDismiss.TabIndex = 68
        Me.btnDismiss.Text = Translations.Tr("Dismiss", 1309)
        Me.btnDismiss.SetLauncher(Nothing)
        '
        'tren
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetFormText(Translations.Tr(Translations.Tr("Tweaks", 1092), 1092))
        Me.Controls.Add(Me.btnDismiss)
        Me.Controls.Add(Me.grpTweaks)
        Me.Controls.Add(Me.labelTweaks)
        Me.Controls.Add(Me.grpTweaksHistory)
        Me.Controls.Add(Me.buttonAddTweaks)
        Me.Controls.Add(Me.buttonShowHistory)
        Me.Controls.Add(Me.btnExecute)
        Me.Name = "tren"
        Me.Size = New System.Drawing.Size(863, 493)
        Me.Controls.SetChildIndex(Me.btnExecute, 0)
        Me.Controls.SetChildIndex(Me.buttonShowHistory, 0)
        Me.Controls.SetChildIndex(Me.buttonAddTweaks, 0)
        Me.Controls.SetChildIndex(Me.groupTweaks, 0)
        Me.Controls.SetChildIndex(Me.grpTweaksHistory, 0)
        Me.Controls.SetChildIndex(Me.labelTweaks, 0)
        Me.Controls.SetChildIndex(Me.grpTweaks, 0)
        Me.Controls.SetChildIndex(Me.btnDismiss, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private buttonAddTweaks As DevExpress.XtraEditors.SimpleButton
    Private buttonShowHistory As DevExpress.XtraEditors.SimpleButton
    Private btnExecute As DevExpress.XtraEditors.SimpleButton
    Private grpTweaks As EmbeddedControlListView
    Private HeaderColumn As System.Windows.Forms.ColumnHeader
    Private NameColumn As System.Windows.Forms.ColumnHeader
    Private LanguageColumn As System.Windows.Forms.ColumnHeader
    Private SizeColumn As System.Windows.Forms.ColumnHeader
    Private PathColumn As System.Windows.Forms.ColumnHeader
    Private labelTweaks As DevExpress.XtraEditors.LabelControl
    Private grpTweaksHistory As EmbeddedControlListView
    Private mCol1 As System.Windows.Forms.ColumnHeader
    Private mCol2 As System.Windows.Forms.ColumnHeader
    Private NameHistoryColumn As System.Windows.Forms.ColumnHeader
    Private ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Private ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Private PathHistoryColumn As System.Windows.Forms.ColumnHeader
    Private SizeHistoryColumn As System.Windows.Forms.ColumnHeader
    Private DateHistoryColumn As System.Windows.Forms.ColumnHeader
    Private btnDismiss As ProgramLauncherButton
End Class
