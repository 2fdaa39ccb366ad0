Partial Class EntryEditorForm
    Inherits BaseForm2

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If (disposing AndAlso (Not components Is Nothing)) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.txtLabel = New DevExpress.XtraEditors.TextEdit()
        Me.lblTitle = New DevExpress.XtraEditors.LabelControl()
        Me.txtDestination = New DevExpress.XtraEditors.TextEdit()
        Me.lblImageName = New DevExpress.XtraEditors.LabelControl()
        Me.txtBootLabel = New DevExpress.XtraEditors.TextEdit()
        Me.lblDestination = New DevExpress.XtraEditors.LabelControl()
        Me.txtimageLabel = New DevExpress.XtraEditors.TextEdit()
        Me.lblBootVolumeLabel = New DevExpress.XtraEditors.LabelControl()
        Me.flowFiles = New System.Windows.Forms.FlowLayoutPanel()
        Me.txtImageSizeDedication = New DevExpress.XtraEditors.TextEdit()
        Me.lblIsoImageLabel = New DevExpress.XtraEditors.LabelControl()
        Me.txtHostSizeDedication = New DevExpress.XtraEditors.TextEdit()
        Me.lblDedicateDiskSpace = New DevExpress.XtraEditors.LabelControl()
        Me.txtEstimatedSize = New DevExpress.XtraEditors.TextEdit()
        Me.txtFileCount = New DevExpress.XtraEditors.TextEdit()
        Me.txtClusterCount = New DevExpress.XtraEditors.TextEdit()
        Me.lblEstimatedImageSizeTitle = New DevExpress.XtraEditors.LabelControl()
        Me.lblFilesTitle = New DevExpress.XtraEditors.LabelControl()
        Me.lblClustersTitle = New DevExpress.XtraEditors.LabelControl()
        Me.groupHost = New DevExpress.XtraEditors.GroupControl()
        Me.groupFreeSpaceHost = New DevExpress.XtraEditors.GroupControl()
        Me.txtHostPath = New DevExpress.XtraEditors.TextEdit()
        Me.lblFreeSpaceHostTitle = New DevExpress.XtraEditors.LabelControl()
        Me.txtHostFilesystem = New DevExpress.XtraEditors.TextEdit()
        Me.lblFilesystem = New DevExpress.XtraEditors.LabelControl()
        Me.txtHostFreeSpace = New DevExpress.XtraEditors.TextEdit()
        Me.lblImagePath = New DevExpress.XtraEditors.LabelControl()
        Me.groupDestination = New DevExpress.XtraEditors.GroupControl()
        Me.txtPath = New DevExpress.XtraEditors.TextEdit()
        Me.lblFreeSpaceTitle = New DevExpress.XtraEditors.LabelControl()
        Me.txtBytesFreeDestination = New DevExpress.XtraEditors.TextEdit()
        Me.lblNonRemovable = New DevExpress.XtraEditors.LabelControl()
        CType(Me.txtLabel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDestination.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBootLabel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtimageLabel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtImageSizeDedication.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHostSizeDedication.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEstimatedSize.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFileCount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtClusterCount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.groupHost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupHost.SuspendLayout()
        CType(Me.groupFreeSpaceHost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupFreeSpaceHost.SuspendLayout()
        CType(Me.txtHostPath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHostFilesystem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHostFreeSpace.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.groupDestination, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupDestination.SuspendLayout()
        CType(Me.txtPath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBytesFreeDestination.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        ' 
        ' _titleLabel
        ' 
        Me._titleLabel.Location = New System.Drawing.Point(0, 0)
        Me._titleLabel.Size = New System.Drawing.Size(891, 18)
        Me._titleLabel.Text = "Create Boot Volume "
        ' 
        ' txtLabel
        ' 
        Me.txtLabel.Location = New System.Drawing.Point(98, 30)
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Properties.Appearance.Options.UseTextOptions = True
        Me.txtLabel.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtLabel.Properties.ReadOnly = True
        Me.txtLabel.Size = New System.Drawing.Size(304, 20)
        Me.txtLabel.TabIndex = 10
        ' 
        ' lblTitle
        ' 
        Me.lblTitle.Appearance.Options.UseTextOptions = True
        Me.lblTitle.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblTitle.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTitle.Location = New System.Drawing.Point(3, 33)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(89, 13)
        Me.lblTitle.TabIndex = 11
        Me.lblTitle.Text = ""
        ' 
        ' txtDestination
        ' 
        Me.txtDestination.Location = New System.Drawing.Point(98, 56)
        Me.txtDestination.Name = "txtDestination"
        Me.txtDestination.Properties.Appearance.Options.UseTextOptions = True
        Me.txtDestination.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtDestination.Properties.ReadOnly = True
        Me.txtDestination.Size = New System.Drawing.Size(304, 20)
        Me.txtDestination.TabIndex = 12
        ' 
        ' lblImageName
        ' 
        Me.lblImageName.Appearance.Options.UseTextOptions = True
        Me.lblImageName.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblImageName.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblImageName.Location = New System.Drawing.Point(3, 59)
        Me.lblImageName.Name = "lblImageName"
        Me.lblImageName.Size = New System.Drawing.Size(89, 13)
        Me.lblImageName.TabIndex = 13
        Me.lblImageName.Text = ""
        ' 
        ' txtBootLabel
        ' 
        Me.txtBootLabel.Location = New System.Drawing.Point(98, 82)
        Me.txtBootLabel.Name = "txtBootLabel"
        Me.txtBootLabel.Properties.Appearance.Options.UseTextOptions = True
        Me.txtBootLabel.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtBootLabel.Properties.ReadOnly = True
        Me.txtBootLabel.Size = New System.Drawing.Size(304, 20)
        Me.txtBootLabel.TabIndex = 14
        ' 
        ' lblDestination
        ' 
        Me.lblDestination.Appearance.Options.UseTextOptions = True
        Me.lblDestination.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblDestination.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblDestination.Location = New System.Drawing.Point(3, 85)
        Me.lblDestination.Name = "lblDestination"
        Me.lblDestination.Size = New System.Drawing.Size(89, 13)
        Me.lblDestination.TabIndex = 15
        Me.lblDestination.Text = "Destination"
        ' 
        ' txtimageLabel
        ' 
        Me.txtimageLabel.Location = New System.Drawing.Point(98, 108)
        Me.txtimageLabel.Name = "txtimageLabel"
        Me.txtimageLabel.Properties.Appearance.Options.UseTextOptions = True
        Me.txtimageLabel.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtimageLabel.Properties.ReadOnly = True
        Me.txtimageLabel.Size = New System.Drawing.Size(304, 20)
        Me.txtimageLabel.TabIndex = 16
        ' 
        ' lblBootVolumeLabel
        ' 
        Me.lblBootVolumeLabel.Appearance.Options.UseTextOptions = True
        Me.lblBootVolumeLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblBootVolumeLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblBootVolumeLabel.Location = New System.Drawing.Point(3, 111)
        Me.lblBootVolumeLabel.Name = "lblBootVolumeLabel"
        Me.lblBootVolumeLabel.Size = New System.Drawing.Size(89, 13)
        Me.lblBootVolumeLabel.TabIndex = 17
        Me.lblBootVolumeLabel.Text = "Boot Volume Label"
        ' 
        ' flowFiles
        ' 
        Me.flowFiles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.flowFiles.BackColor = System.Drawing.Color.Transparent
        Me.flowFiles.Location = New System.Drawing.Point(8, 203)
        Me.flowFiles.Name = "flowFiles"
        Me.flowFiles.Size = New System.Drawing.Size(857, 315)
        Me.flowFiles.TabIndex = 20
        ' 
        ' txtImageSizeDedication
        ' 
        Me.txtImageSizeDedication.Location = New System.Drawing.Point(98, 134)
        Me.txtImageSizeDedication.Name = "txtImageSizeDedication"
        Me.txtImageSizeDedication.Properties.Appearance.Options.UseTextOptions = True
        Me.txtImageSizeDedication.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtImageSizeDedication.Properties.ReadOnly = True
        Me.txtImageSizeDedication.Size = New System.Drawing.Size(304, 20)
        Me.txtImageSizeDedication.TabIndex = 21
        ' 
        ' lblIsoImageLabel
        ' 
        Me.lblIsoImageLabel.Appearance.Options.UseTextOptions = True
        Me.lblIsoImageLabel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblIsoImageLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblIsoImageLabel.Location = New System.Drawing.Point(3, 137)
        Me.lblIsoImageLabel.Name = "lblIsoImageLabel"
        Me.lblIsoImageLabel.Size = New System.Drawing.Size(89, 13)
        Me.lblIsoImageLabel.TabIndex = 22
        Me.lblIsoImageLabel.Text = "ISO Image Label"
        ' 
        ' txtHostSizeDedication
        ' 
        Me.txtHostSizeDedication.Location = New System.Drawing.Point(98, 160)
        Me.txtHostSizeDedication.Name = "txtHostSizeDedication"
        Me.txtHostSizeDedication.Properties.Appearance.Options.UseTextOptions = True
        Me.txtHostSizeDedication.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtHostSizeDedication.Properties.ReadOnly = True
        Me.txtHostSizeDedication.Size = New System.Drawing.Size(304, 20)
        Me.txtHostSizeDedication.TabIndex = 23
        ' 
        ' lblDedicateDiskSpace
        ' 
        Me.lblDedicateDiskSpace.Appearance.Options.UseTextOptions = True
        Me.lblDedicateDiskSpace.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblDedicateDiskSpace.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblDedicateDiskSpace.Location = New System.Drawing.Point(3, 163)
        Me.lblDedicateDiskSpace.Name = "lblDedicateDiskSpace"
        Me.lblDedicateDiskSpace.Size = New System.Drawing.Size(89, 13)
        Me.lblDedicateDiskSpace.TabIndex = 24
        Me.lblDedicateDiskSpace.Text = "Dedicate disk space"
        ' 
        ' txtEstimatedSize
        ' 
        Me.txtEstimatedSize.Location = New System.Drawing.Point(58, 25)
        Me.txtEstimatedSize.Name = "txtEstimatedSize"
        Me.txtEstimatedSize.Properties.Appearance.Options.UseTextOptions = True
        Me.txtEstimatedSize.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtEstimatedSize.Properties.ReadOnly = True
        Me.txtEstimatedSize.Size = New System.Drawing.Size(54, 20)
        Me.txtEstimatedSize.TabIndex = 27
        ' 
        ' txtFileCount
        ' 
        Me.txtFileCount.Location = New System.Drawing.Point(179, 25)
        Me.txtFileCount.Name = "txtFileCount"
        Me.txtFileCount.Properties.Appearance.Options.UseTextOptions = True
        Me.txtFileCount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtFileCount.Properties.ReadOnly = True
        Me.txtFileCount.Size = New System.Drawing.Size(54, 20)
        Me.txtFileCount.TabIndex = 28
        ' 
        ' txtClusterCount
        ' 
        Me.txtClusterCount.Location = New System.Drawing.Point(303, 25)
        Me.txtClusterCount.Name = "txtClusterCount"
        Me.txtClusterCount.Properties.Appearance.Options.UseTextOptions = True
        Me.txtClusterCount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtClusterCount.Properties.ReadOnly = True
        Me.txtClusterCount.Size = New System.Drawing.Size(54, 20)
        Me.txtClusterCount.TabIndex = 29
        ' 
        ' lblEstimatedImageSizeTitle
        ' 
        Me.lblEstimatedImageSizeTitle.Appearance.Options.UseTextOptions = True
        Me.lblEstimatedImageSizeTitle.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblEstimatedImageSizeTitle.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblEstimatedImageSizeTitle.Location = New System.Drawing.Point(5, 28)
        Me.lblEstimatedImageSizeTitle.Name = "lblEstimatedImageSizeTitle"
        Me.lblEstimatedImageSizeTitle.Size = New System.Drawing.Size(47, 13)
        Me.lblEstimatedImageSizeTitle.TabIndex = 30
        Me.lblEstimatedImageSizeTitle.Text = "Estimated Image Size"
        ' 
        ' lblFilesTitle
        ' 
        Me.lblFilesTitle.Appearance.Options.UseTextOptions = True
        Me.lblFilesTitle.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblFilesTitle.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblFilesTitle.Location = New System.Drawing.Point(118, 28)
        Me.lblFilesTitle.Name = "lblFilesTitle"
        Me.lblFilesTitle.Size = New System.Drawing.Size(55, 13)
        Me.lblFilesTitle.TabIndex = 31
        Me.lblFilesTitle.Text = ""
        ' 
        ' lblClustersTitle
        ' 
        Me.lblClustersTitle.Appearance.Options.UseTextOptions = True
        Me.lblClustersTitle.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblClustersTitle.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblClustersTitle.Location = New System.Drawing.Point(239, 28)
        Me.lblClustersTitle.Name = "lblClustersTitle"
        Me.lblClustersTitle.Size = New System.Drawing.Size(58, 13)
        Me.lblClustersTitle.TabIndex = 32
        Me.lblClustersTitle.Text = ""
        ' 
        ' groupHost
        ' 
        Me.groupHost.Controls.Add(Me.txtEstimatedSize)
        Me.groupHost.Controls.Add(Me.lblClustersTitle)
        Me.groupHost.Controls.Add(Me.txtFileCount)
        Me.groupHost.Controls.Add(Me.lblFilesTitle)
        Me.groupHost.Controls.Add(Me.txtClusterCount)
        Me.groupHost.Controls.Add(Me.lblEstimatedImageSizeTitle)
        Me.groupHost.Location = New System.Drawing.Point(408, 87)
        Me.groupHost.Name = "groupHost"
        Me.groupHost.Size = New System.Drawing.Size(391, 52)
        Me.groupHost.TabIndex = 32
        Me.groupHost.Text = "Host"
        ' 
        ' groupFreeSpaceHost
        ' 
        Me.groupFreeSpaceHost.Controls.Add(Me.txtHostPath)
        Me.groupFreeSpaceHost.Controls.Add(Me.lblFreeSpaceHostTitle)
        Me.groupFreeSpaceHost.Controls.Add(Me.txtHostFilesystem)
        Me.groupFreeSpaceHost.Controls.Add(Me.lblFilesystem)
        Me.groupFreeSpaceHost.Controls.Add(Me.txtHostFreeSpace)
        Me.groupFreeSpaceHost.Controls.Add(Me.lblImagePath)
        Me.groupFreeSpaceHost.Location = New System.Drawing.Point(408, 29)
        Me.groupFreeSpaceHost.Name = "groupFreeSpaceHost"
        Me.groupFreeSpaceHost.Size = New System.Drawing.Size(391, 52)
        Me.groupFreeSpaceHost.TabIndex = 33
        Me.groupFreeSpaceHost.Text = "Free Space"
        ' 
        ' txtHostPath
        ' 
        Me.txtHostPath.Location = New System.Drawing.Point(58, 25)
        Me.txtHostPath.Name = "txtHostPath"
        Me.txtHostPath.Properties.Appearance.Options.UseTextOptions = True
        Me.txtHostPath.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtHostPath.Properties.ReadOnly = True
        Me.txtHostPath.Size = New System.Drawing.Size(54, 20)
        Me.txtHostPath.TabIndex = 27
        ' 
        ' lblFreeSpaceHostTitle
        ' 
        Me.lblFreeSpaceHostTitle.Appearance.Options.UseTextOptions = True
        Me.lblFreeSpaceHostTitle.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblFreeSpaceHostTitle.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblFreeSpaceHostTitle.Location = New System.Drawing.Point(239, 28)
        Me.lblFreeSpaceHostTitle.Name = "lblFreeSpaceHostTitle"
        Me.lblFreeSpaceHostTitle.Size = New System.Drawing.Size(58, 13)
        Me.lblFreeSpaceHostTitle.TabIndex = 32
        Me.lblFreeSpaceHostTitle.Text = "Free Space"
        ' 
        ' txtHostFilesystem
        ' 
        Me.txtHostFilesystem.Location = New System.Drawing.Point(179, 25)
        Me.txtHostFilesystem.Name = "txtHostFilesystem"
        Me.txtHostFilesystem.Properties.Appearance.Options.UseTextOptions = True
        Me.txtHostFilesystem.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtHostFilesystem.Properties.ReadOnly = True
        Me.txtHostFilesystem.Size = New System.Drawing.Size(54, 20)
        Me.txtHostFilesystem.TabIndex = 28
        ' 
        ' lblFilesystem
        ' 
        Me.lblFilesystem.Appearance.Options.UseTextOptions = True
        Me.lblFilesystem.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblFilesystem.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblFilesystem.Location = New System.Drawing.Point(118, 28)
        Me.lblFilesystem.Name = "lblFilesystem"
        Me.lblFilesystem.Size = New System.Drawing.Size(55, 13)
        Me.lblFilesystem.TabIndex = 31
        Me.lblFilesystem.Text = "Filesystem"
        ' 
        ' txtHostFreeSpace
        ' 
        Me.txtHostFreeSpace.Location = New System.Drawing.Point(303, 25)
        Me.txtHostFreeSpace.Name = "txtHostFreeSpace"
        Me.txtHostFreeSpace.Properties.Appearance.Options.UseTextOptions = True
        Me.txtHostFreeSpace.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtHostFreeSpace.Properties.ReadOnly = True
        Me.txtHostFreeSpace.Size = New System.Drawing.Size(54, 20)
        Me.txtHostFreeSpace.TabIndex = 29
        ' 
        ' lblImagePath
        ' 
        Me.lblImagePath.Appearance.Options.UseTextOptions = True
        Me.lblImagePath.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblImagePath.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblImagePath.Location = New System.Drawing.Point(0, 28)
        Me.lblImagePath.Name = "lblImagePath"
        Me.lblImagePath.Size = New System.Drawing.Size(52, 13)
        Me.lblImagePath.TabIndex = 30
        Me.lblImagePath.Text = "Image Path"
        ' 
        ' groupDestination
        ' 
        Me.groupDestination.Controls.Add(Me.txtPath)
        Me.groupDestination.Controls.Add(Me.lblFreeSpaceTitle)
        Me.groupDestination.Controls.Add(Me.txtBytesFreeDestination)
        Me.groupDestination.Controls.Add(Me.lblNonRemovable)
        Me.groupDestination.Location = New System.Drawing.Point(408, 145)
        Me.groupDestination.Name = "groupDestination"
        Me.groupDestination.Size = New System.Drawing.Size(391, 52)
        Me.groupDestination.TabIndex = 33
        Me.groupDestination.Text = "Destination"
        ' 
        ' txtPath
        ' 
        Me.txtPath.Location = New System.Drawing.Point(58, 25)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPath.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPath.Properties.ReadOnly = True
        Me.txtPath.Size = New System.Drawing.Size(115, 20)
        Me.txtPath.TabIndex = 27
        ' 
        ' lblFreeSpaceTitle
        ' 
        Me.lblFreeSpaceTitle.Appearance.Options.UseTextOptions = True
        Me.lblFreeSpaceTitle.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblFreeSpaceTitle.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblFreeSpaceTitle.Location = New System.Drawing.Point(179, 28)
        Me.lblFreeSpaceTitle.Name = "lblFreeSpaceTitle"
        Me.lblFreeSpaceTitle.Size = New System.Drawing.Size(57, 13)
        Me.lblFreeSpaceTitle.TabIndex = 32
        Me.lblFreeSpaceTitle.Text = "Free Space"
        ' 
        ' txtBytesFreeDestination
        ' 
        Me.txtBytesFreeDestination.Location = New System.Drawing.Point(242, 25)
        Me.txtBytesFreeDestination.Name = "txtBytesFreeDestination"
        Me.txtBytesFreeDestination.Properties.Appearance.Options.UseTextOptions = True
        Me.txtBytesFreeDestination.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtBytesFreeDestination.Properties.ReadOnly = True
        Me.txtBytesFreeDestination.Size = New System.Drawing.Size(115, 20)
        Me.txtBytesFreeDestination.TabIndex = 29
        ' 
        ' lblNonRemovable
        ' 
        Me.lblNonRemovable.Appearance.Options.UseTextOptions = True
        Me.lblNonRemovable.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblNonRemovable.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblNonRemovable.Location = New System.Drawing.Point(5, 28)
        Me.lblNonRemovable.Name = "lblNonRemovable"
        Me.lblNonRemovable.Size = New System.Drawing.Size(47, 13)
        Me.lblNonRemovable.TabIndex = 30
        Me.lblNonRemovable.Text = "Free Space"
        ' 
        ' EntryEditorForm
        ' 
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0F, 13.0F)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AddHeader("")
        Me.Controls.Add(Me.flowFiles)
        Me.Controls.Add(Me.groupDestination)
        Me.Controls.Add(Me.groupFreeSpaceHost)
        Me.Controls.Add(Me.groupHost)
        Me.Controls.Add(Me.txtHostSizeDedication)
        Me.Controls.Add(Me.lblDedicateDiskSpace)
        Me.Controls.Add(Me.txtImageSizeDedication)
        Me.Controls.Add(Me.lblIsoImageLabel)
        Me.Controls.Add(Me.txtDestination)
        Me.Controls.Add(Me.txtimageLabel)
        Me.Controls.Add(Me.txtBootLabel)
        Me.Controls.Add(Me.txtLabel)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblBootVolumeLabel)
        Me.Controls.Add(Me.lblDestination)
        Me.Controls.Add(Me.lblImageName)
        Me.Name = "EntryEditorForm"
        Me.Size = New System.Drawing.Size(891, 521)
        Me.Controls.SetChildIndex(Me.lblImageName, 0)
        Me.Controls.SetChildIndex(Me.lblDestination, 0)
        Me.Controls.SetChildIndex(Me.lblBootVolumeLabel, 0)
        Me.Controls.SetChildIndex(Me.lblTitle, 0)
        Me.Controls.SetChildIndex(Me.txtLabel, 0)
        Me.Controls.SetChildIndex(Me.txtBootLabel, 0)
        Me.Controls.SetChildIndex(Me.txtimageLabel, 0)
        Me.Controls.SetChildIndex(Me.txtDestination, 0)
        Me.Controls.SetChildIndex(Me._titleLabel, 0)
        Me.Controls.SetChildIndex(Me.lblIsoImageLabel, 0)
        Me.Controls.SetChildIndex(Me.txtImageSizeDedication, 0)
        Me.Controls.SetChildIndex(Me.lblDedicateDiskSpace, 0)
        Me.Controls.SetChildIndex(Me.txtHostSizeDedication, 0)
        Me.Controls.SetChildIndex(Me.groupHost, 0)
        Me.Controls.SetChildIndex(Me.groupFreeSpaceHost, 0)
        Me.Controls.SetChildIndex(Me.groupDestination, 0)
        Me.Controls.SetChildIndex(Me.flowFiles, 0)
        CType(Me.txtLabel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDestination.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBootLabel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtimageLabel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtImageSizeDedication.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHostSizeDedication.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEstimatedSize.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFileCount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtClusterCount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.groupHost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupHost.ResumeLayout(False)
        CType(Me.groupFreeSpaceHost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupFreeSpaceHost.ResumeLayout(False)
        CType(Me.txtHostPath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHostFilesystem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHostFreeSpace.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.groupDestination, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupDestination.ResumeLayout(False)
        CType(Me.txtPath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBytesFreeDestination.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private txtLabel As DevExpress.XtraEditors.TextEdit
    Private lblTitle As DevExpress.XtraEditors.LabelControl
    Private txtDestination As DevExpress.XtraEditors.TextEdit
    Private lblImageName As DevExpress.XtraEditors.LabelControl
    Private txtBootLabel As DevExpress.XtraEditors.TextEdit
    Private lblDestination As DevExpress.XtraEditors.LabelControl
    Private txtimageLabel As DevExpress.XtraEditors.TextEdit
    Private lblBootVolumeLabel As DevExpress.XtraEditors.LabelControl
    Private flowFiles As System.Windows.Forms.FlowLayoutPanel
    Private txtImageSizeDedication As DevExpress.XtraEditors.TextEdit
    Private lblIsoImageLabel As DevExpress.XtraEditors.LabelControl
    Private txtHostSizeDedication As DevExpress.XtraEditors.TextEdit
    Private lblDedicateDiskSpace As DevExpress.XtraEditors.LabelControl
    Private txtEstimatedSize As DevExpress.XtraEditors.TextEdit
    Private txtFileCount As DevExpress.XtraEditors.TextEdit
    Private txtClusterCount As DevExpress.XtraEditors.TextEdit
    Private lblEstimatedImageSizeTitle As DevExpress.XtraEditors.LabelControl
    Private lblFilesTitle As DevExpress.XtraEditors.LabelControl
    Private lblClustersTitle As DevExpress.XtraEditors.LabelControl
    Private groupHost As DevExpress.XtraEditors.GroupControl
    Private groupFreeSpaceHost As DevExpress.XtraEditors.GroupControl
    Private txtHostPath As DevExpress.XtraEditors.TextEdit
    Private lblFreeSpaceHostTitle As DevExpress.XtraEditors.LabelControl
    Private txtHostFilesystem As DevExpress.XtraEditors.TextEdit
    Private lblFilesystem As DevExpress.XtraEditors.LabelControl
    Private txtHostFreeSpace As DevExpress.XtraEditors.TextEdit
    Private lblImagePath As DevExpress.XtraEditors.LabelControl
    Private groupDestination As DevExpress.XtraEditors.GroupControl
    Private txtPath As DevExpress.XtraEditors.TextEdit
    Private lblFreeSpaceTitle As DevExpress.XtraEditors.LabelControl
    Private txtBytesFreeDestination As DevExpress.XtraEditors.TextEdit
    Private lblNonRemovable As DevExpress.XtraEditors.LabelControl

End Class
