Partial Class FileInfoControl
    Inherits System.Windows.Forms.UserControl

    'Control overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Me.lblBrName = New System.Windows.Forms.Label
        Me.lblDetails = New System.Windows.Forms.Label
        Me.lblBrSize = New System.Windows.Forms.Label
        Me.lblRPath = New System.Windows.Forms.Label
        Me.btnLPath = New System.Windows.Forms.PictureBox
        Me.lblLPath = New System.Windows.Forms.LinkLabel
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton
        Me._selectCheck = New BooleanTweakEdit
        CType(Me.btnLPath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._selectCheck.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblBrName
        '
        Me.lblBrName.BackColor = System.Drawing.Color.Transparent
        Me.lblBrName.ForeColor = System.Drawing.Color.Navy
        Me.lblBrName.Location = New System.Drawing.Point(3, 20)
        Me.lblBrName.Name = "lblBrName"
        Me.lblBrName.Size = New System.Drawing.Size(60, 13)
        Me.lblBrName.TabIndex = 1
        Me.lblBrName.Text = Localizator.SG.Get(1217, "Name:")
        '
        'lblDetails
        '
        Me.lblDetails.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.lblDetails.AutoEllipsis = True
        Me.lblDetails.BackColor = System.Drawing.Color.Transparent
        Me.lblDetails.Location = New System.Drawing.Point(3, 38)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(688, 13)
        Me.lblDetails.TabIndex = 3
        Me.lblDetails.Text = Localizator.SG.Get(1218, "Size:")
        '
        'lblBrSize
        '
        Me.lblBrSize.BackColor = System.Drawing.Color.Transparent
        Me.lblBrSize.ForeColor = System.Drawing.Color.Navy
        Me.lblBrSize.Location = New System.Drawing.Point(127, 20)
        Me.lblBrSize.Name = "lblBrSize"
        Me.lblBrSize.Size = New System.Drawing.Size(79, 13)
        Me.lblBrSize.TabIndex = 4
        Me.lblBrSize.Text = Localizator.SG.Get(1219, "Address:")
        '
        'lblRPath
        '
        Me.lblRPath.AutoEllipsis = True
        Me.lblRPath.ForeColor = System.Drawing.Color.Navy
        Me.lblRPath.Location = New System.Drawing.Point(253, 20)
        Me.lblRPath.Name = "lblRPath"
        Me.lblRPath.Size = New System.Drawing.Size(392, 13)
        Me.lblRPath.TabIndex = 5
        Me.lblRPath.Text = Localizator.SG.Get(1220, "")
        '
        'btnLPath
        '
        Me.btnLPath.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLPath.Location = New System.Drawing.Point(0, 0)
        Me.btnLPath.Name = "btnLPath"
        Me.btnLPath.Size = New System.Drawing.Size(16, 16)
        Me.btnLPath.TabIndex = 6
        Me.btnLPath.TabStop = False
        AddHandler Me.btnLPath.Click, AddressOf Me.OpenFile
        '
        'lblLPath
        '
        Me.lblLPath.AutoEllipsis = True
        Me.lblLPath.Location = New System.Drawing.Point(22, 3)
        Me.lblLPath.Name = "lblLPath"
        Me.lblLPath.Size = New System.Drawing.Size(647, 13)
        Me.lblLPath.TabIndex = 9
        Me.lblLPath.TabStop = True
        Me.lblLPath.Text = ""
        AddHandler Me.lblLPath.LinkClicked, AddressOf Me.ShowDetails
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(721, 13)
        Me.btnDelete.LookAndFeel.SkinName = ""
        Me.btnDelete.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 10
        Me.btnDelete.Text = Localizator.SG.Get(1221, "")
        AddHandler Me.btnDelete.Click, AddressOf Me.DeleteItem
        '
        '_selectCheck
        '
        Me._selectCheck.SetAutoApply(False)
        Me._selectCheck.Location = New System.Drawing.Point(651, 15)
        Me._selectCheck.Name = "_selectCheck"
        Me._selectCheck.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(223, 240, 248)
        Me._selectCheck.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(21, 66, 139)
        Me._selectCheck.Properties.Appearance.Options.UseBackColor = True
        Me._selectCheck.Properties.Appearance.Options.UseForeColor = True
        Me._selectCheck.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me._selectCheck.Properties.Caption = Localizator.SG.Get(1222, "")
        Me._selectCheck.Properties.LookAndFeel.SkinName = ""
        Me._selectCheck.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me._selectCheck.Size = New System.Drawing.Size(64, 18)
        Me._selectCheck.TabIndex = 11
        Me._selectCheck.Tweak = Nothing
        Me._selectCheck.Checked = True
        '
        'FileInfoControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me._selectCheck)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.lblLPath)
        Me.Controls.Add(Me.btnLPath)
        Me.Controls.Add(Me.lblRPath)
        Me.Controls.Add(Me.lblBrSize)
        Me.Controls.Add(Me.lblDetails)
        Me.Controls.Add(Me.lblBrName)
        Me.Name = "FileInfoControl"
        Me.Size = New System.Drawing.Size(800, 37)
        CType(Me.btnLPath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._selectCheck.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private lblBrName As System.Windows.Forms.Label
    Private lblDetails As System.Windows.Forms.Label
    Private lblBrSize As System.Windows.Forms.Label
    Private lblRPath As System.Windows.Forms.Label
    Private btnLPath As System.Windows.Forms.PictureBox
    Private lblLPath As System.Windows.Forms.LinkLabel
    Private btnDelete As DevExpress.XtraEditors.SimpleButton
    Public _selectCheck As BooleanTweakEdit

End Class
