Imports Localizator

Partial Class FolderCopyForm
    Inherits BaseForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Me.components IsNot Nothing Then
            Me.components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Dim key As Integer = 0
        Me.components = New System.ComponentModel.Container()
        Me.lblProgramName = New System.Windows.Forms.Label()
        Me.lblCurrentPath = New System.Windows.Forms.Label()
        Me.lblAvailableCaption = New System.Windows.Forms.Label()
        Me.lblProposedCaption = New System.Windows.Forms.Label()
        Me.lblTargetCaption = New System.Windows.Forms.Label()
        Me.txtTargetFolder = New DevExpress.XtraEditors.ButtonEdit()
        Me.folderBrowser = New System.Windows.Forms.FolderBrowserDialog()
        Me.defaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.rgDuplicateMode = New DevExpress.XtraEditors.RadioGroup()
        Me.btnFind = New DevExpress.XtraEditors.SimpleButton()
        Me.picIcon = New DevExpress.XtraEditors.PictureEdit()
        Me.btnApply = New DevExpress.XtraEditors.SimpleButton()
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton()
        Me.b.SuspendLayout()
        CType(Me.txtTargetFolder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgDuplicateMode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIcon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'b
        '
        Me.b.Controls.Add(Me.btnClose)
        Me.b.Controls.Add(Me.btnApply)
        Me.b.Controls.Add(Me.picIcon)
        Me.b.Controls.Add(Me.btnFind)
        Me.b.Controls.Add(Me.rgDuplicateMode)
        Me.b.Controls.Add(Me.txtTargetFolder)
        Me.b.Controls.Add(Me.lblTargetCaption)
        Me.b.Controls.Add(Me.lblProposedCaption)
        Me.b.Controls.Add(Me.lblAvailableCaption)
        Me.b.Controls.Add(Me.lblCurrentPath)
        Me.b.Controls.Add(Me.lblProgramName)
        Me.b.Size = New System.Drawing.Size(518, 280)
        '
        'lblProgramName
        '
        Me.lblProgramName.AutoSize = True
        Me.lblProgramName.Location = New System.Drawing.Point(125, 41)
        Me.lblProgramName.Name = Decode("", key)
        Me.lblProgramName.Size = New System.Drawing.Size(0, 13)
        Me.lblProgramName.TabIndex = 0
        '
        'lblCurrentPath
        '
        Me.lblCurrentPath.AutoSize = True
        Me.lblCurrentPath.Location = New System.Drawing.Point(125, 67)
        Me.lblCurrentPath.Name = Decode("", key)
        Me.lblCurrentPath.Size = New System.Drawing.Size(0, 13)
        Me.lblCurrentPath.TabIndex = 1
        '
        'lblAvailableCaption
        '
        Me.lblAvailableCaption.AutoSize = True
        Me.lblAvailableCaption.Location = New System.Drawing.Point(27, 41)
        Me.lblAvailableCaption.Name = Decode("", key)
        Me.lblAvailableCaption.Size = New System.Drawing.Size(73, 13)
        Me.lblAvailableCaption.TabIndex = 2
        Me.lblAvailableCaption.Text = Translations.Tr("Available programs", 1643, New Object() {})
        '
        'lblProposedCaption
        '
        Me.lblProposedCaption.AutoSize = True
        Me.lblProposedCaption.Location = New System.Drawing.Point(27, 67)
        Me.lblProposedCaption.Name = Decode("", key)
        Me.lblProposedCaption.Size = New System.Drawing.Size(92, 13)
        Me.lblProposedCaption.TabIndex = 3
        Me.lblProposedCaption.Text = Translations.Tr("Proposed program", 1644, New Object() {})
        '
        'lblTargetCaption
        '
        Me.lblTargetCaption.AutoSize = True
        Me.lblTargetCaption.Location = New System.Drawing.Point(27, 102)
        Me.lblTargetCaption.Name = Decode("", key)
        Me.lblTargetCaption.Size = New System.Drawing.Size(121, 13)
        Me.lblTargetCaption.TabIndex = 4
        Me.lblTargetCaption.Text = Translations.Tr("Directory that will be safe:", 1645, New Object() {})
        '
        'txtTargetFolder
        '
        Me.txtTargetFolder.Location = New System.Drawing.Point(154, 99)
        Me.txtTargetFolder.Name = Decode("", key)
        Me.txtTargetFolder.Properties.Appearance.ForeColor = System.Drawing.Color.Green
        Me.txtTargetFolder.Properties.Appearance.Options.UseForeColor = True
        Me.txtTargetFolder.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTargetFolder.Size = New System.Drawing.Size(352, 20)
        Me.txtTargetFolder.TabIndex = 6
        AddHandler Me.txtTargetFolder.Click, AddressOf Me.TargetFolder_Click
        '
        'defaultLookAndFeel
        '
        Me.defaultLookAndFeel.LookAndFeel.SkinName = Decode("", key)
        '
        'rgDuplicateMode
        '
        Me.rgDuplicateMode.EditValue = Translations.Tr(Translations.Tr("Ask me what to do, if it would be duplicated", 1646, New Object() {}), 1646, New Object() {})
        Me.rgDuplicateMode.Location = New System.Drawing.Point(154, 125)
        Me.rgDuplicateMode.Name = Decode("", key)
        Me.rgDuplicateMode.Properties.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.rgDuplicateMode.Properties.Appearance.Options.UseForeColor = True
        Me.rgDuplicateMode.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() { _
            New DevExpress.XtraEditors.Controls.RadioGroupItem(Translations.Tr(Translations.Tr("Ask me what to do, if it would be duplicated", 1646, New Object() {}), 1646, New Object() {}), Translations.Tr(Decode("", key), 1647, New Object() {})), _
            New DevExpress.XtraEditors.Controls.RadioGroupItem(Translations.Tr("Overwrite duplicate entries", 1648, New Object() {}), Translations.Tr(Decode("", key), 1649, New Object() {})), _
            New DevExpress.XtraEditors.Controls.RadioGroupItem(Translations.Tr(Translations.Tr("Get different names to the duplicate Appellations", 1650, New Object() {}), 1650, New Object() {}), Translations.Tr(Translations.Tr("Get different names to the duplicate Appellations", 1650, New Object() {}), 1650, New Object() {}))})
        Me.rgDuplicateMode.Size = New System.Drawing.Size(352, 96)
        Me.rgDuplicateMode.TabIndex = 7
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(154, 239)
        Me.btnFind.Name = Decode("", key)
        Me.btnFind.Size = New System.Drawing.Size(112, 28)
        Me.btnFind.TabIndex = 8
        Me.btnFind.Text = Translations.Tr("Find", 1608, New Object() {})
        AddHandler Me.btnFind.Click, AddressOf Me.FindButton_Click
        '
        'picIcon
        '
        Me.picIcon.Location = New System.Drawing.Point(30, 125)
        Me.picIcon.Name = Decode("", key)
        Me.picIcon.Size = New System.Drawing.Size(108, 96)
        Me.picIcon.TabIndex = 9
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(276, 239)
        Me.btnApply.Name = Decode("", key)
        Me.btnApply.Size = New System.Drawing.Size(112, 28)
        Me.btnApply.TabIndex = 10
        Me.btnApply.Text = Translations.Tr("&Apply", 1269, New Object() {})
        AddHandler Me.btnApply.Click, AddressOf Me.ApplyButton_Click
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(394, 239)
        Me.btnClose.Name = Decode("", key)
        Me.btnClose.Size = New System.Drawing.Size(112, 28)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = Translations.Tr("Close", 1016, New Object() {})
        AddHandler Me.btnClose.Click, AddressOf Me.CloseButton_Click
        '
        'FolderCopyForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0F, 13.0F)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(518, 280)
        Me.Name = Decode("", key)
        Me.Text = Translations.Tr("Program Installation Folder", 1651, New Object() {})
        Me.b.ResumeLayout(False)
        Me.b.PerformLayout()
        CType(Me.txtTargetFolder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgDuplicateMode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIcon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Private lblProgramName As System.Windows.Forms.Label
    Private lblProposedCaption As System.Windows.Forms.Label
    Private lblAvailableCaption As System.Windows.Forms.Label
    Private lblCurrentPath As System.Windows.Forms.Label
    Private lblTargetCaption As System.Windows.Forms.Label
    Private txtTargetFolder As DevExpress.XtraEditors.ButtonEdit
    Private folderBrowser As System.Windows.Forms.FolderBrowserDialog
    Private defaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Private rgDuplicateMode As DevExpress.XtraEditors.RadioGroup
    Private btnClose As DevExpress.XtraEditors.SimpleButton
    Private btnApply As DevExpress.XtraEditors.SimpleButton
    Private picIcon As DevExpress.XtraEditors.PictureEdit
    Private btnFind As DevExpress.XtraEditors.SimpleButton
End Class
