Imports Localizator

Partial Class CacheCleanupForm

    Private components As System.ComponentModel.IContainer

    Private _groupsPanel As System.Windows.Forms.Panel
    Private _driveLabel As System.Windows.Forms.Label
    Private _driveBox As System.Windows.Forms.ComboBox
    Private _scanButton As DevExpress.XtraEditors.SimpleButton
    Private _applyButton As DevExpress.XtraEditors.SimpleButton
    Private _showAllButton As ProgramsLauncherButton
    Private _list As EmbeddedControlListView
    Private _fileColumn As System.Windows.Forms.ColumnHeader
    Private _sizeColumn As System.Windows.Forms.ColumnHeader
    Private _typeColumn As System.Windows.Forms.ColumnHeader

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me._groupsPanel = New System.Windows.Forms.Panel()
        Me._driveLabel = New System.Windows.Forms.Label()
        Me._driveBox = New System.Windows.Forms.ComboBox()
        Me._scanButton = New DevExpress.XtraEditors.SimpleButton()
        Me._applyButton = New DevExpress.XtraEditors.SimpleButton()
        Me._showAllButton = New ProgramsLauncherButton()
        Me._list = New EmbeddedControlListView()
        Me._fileColumn = New System.Windows.Forms.ColumnHeader()
        Me._sizeColumn = New System.Windows.Forms.ColumnHeader()
        Me._typeColumn = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Size = New System.Drawing.Size(818, 18)
        Me.TitleLabel.Text = "Disk Cleaner"
        '
        '_groupsPanel
        '
        Me._groupsPanel.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._groupsPanel.Location = New System.Drawing.Point(10, 28)
        Me._groupsPanel.Name = "_groupsPanel"
        Me._groupsPanel.Size = New System.Drawing.Size(580, 170)
        '
        '_driveLabel
        '
        Me._driveLabel.AutoSize = True
        Me._driveLabel.Location = New System.Drawing.Point(608, 138)
        Me._driveLabel.Name = "_driveLabel"
        Me._driveLabel.Text = "Drive or folder"
        '
        '_driveBox
        '
        Me._driveBox.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._driveBox.Location = New System.Drawing.Point(608, 156)
        Me._driveBox.Name = "_driveBox"
        Me._driveBox.Size = New System.Drawing.Size(200, 21)
        '
        '_scanButton
        '
        Me._scanButton.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._scanButton.Location = New System.Drawing.Point(608, 28)
        Me._scanButton.Name = "_scanButton"
        Me._scanButton.Size = New System.Drawing.Size(200, 28)
        Me._scanButton.Text = SG.Get(1297, "Scan", New Object() {})
        '
        '_applyButton
        '
        Me._applyButton.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._applyButton.Location = New System.Drawing.Point(608, 62)
        Me._applyButton.Name = "_applyButton"
        Me._applyButton.Size = New System.Drawing.Size(200, 28)
        '
        '_showAllButton
        '
        Me._showAllButton.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._showAllButton.Location = New System.Drawing.Point(608, 96)
        Me._showAllButton.Name = "_showAllButton"
        Me._showAllButton.Size = New System.Drawing.Size(200, 28)
        Me._showAllButton.Text = "Show all"
        '
        '_list
        '
        Me._list.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._list.CheckBoxes = True
        Me._list.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._fileColumn, Me._sizeColumn, Me._typeColumn})
        Me._list.FullRowSelect = True
        Me._list.Location = New System.Drawing.Point(10, 205)
        Me._list.Name = "_list"
        Me._list.Size = New System.Drawing.Size(798, 285)
        '
        '_fileColumn
        '
        Me._fileColumn.Text = "File"
        Me._fileColumn.Width = 520
        '
        '_sizeColumn
        '
        Me._sizeColumn.Text = "Size (KB)"
        Me._sizeColumn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._sizeColumn.Width = 90
        '
        '_typeColumn
        '
        Me._typeColumn.Text = "Type"
        Me._typeColumn.Width = 170
        '
        'CacheCleanupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle("Disk Cleaner")
        Me.Controls.Add(Me._groupsPanel)
        Me.Controls.Add(Me._driveLabel)
        Me.Controls.Add(Me._driveBox)
        Me.Controls.Add(Me._scanButton)
        Me.Controls.Add(Me._applyButton)
        Me.Controls.Add(Me._showAllButton)
        Me.Controls.Add(Me._list)
        Me.Name = "CacheCleanupForm"
        Me.Size = New System.Drawing.Size(818, 500)
        Me.ResumeLayout(False)

    End Sub

End Class
