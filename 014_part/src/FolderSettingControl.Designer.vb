Partial Class FolderSettingControl
    Inherits UserControl

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Private lblTitle As Label
    Private lnkFolder As LinkLabel

    Private Sub InitializeComponent()
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lnkFolder = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.ForeColor = System.Drawing.Color.Navy
        Me.lblTitle.Location = New System.Drawing.Point(3, 0)
        Me.lblTitle.Name = "a"
        Me.lblTitle.Size = New System.Drawing.Size(35, 13)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "label1"
        '
        'lnkFolder
        '
        Me.lnkFolder.AutoSize = True
        Me.lnkFolder.LinkColor = System.Drawing.Color.Navy
        Me.lnkFolder.Location = New System.Drawing.Point(3, 15)
        Me.lnkFolder.Name = "b"
        Me.lnkFolder.Size = New System.Drawing.Size(55, 13)
        Me.lnkFolder.TabIndex = 3
        Me.lnkFolder.TabStop = True
        Me.lnkFolder.Text = "linkLabel1"
        AddHandler Me.lnkFolder.LinkClicked, AddressOf Me.lnkFolder_LinkClicked
        '
        'FolderSettingControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lnkFolder)
        Me.Controls.Add(Me.lblTitle)
        Me.DoubleBuffered = True
        Me.MinimumSize = New System.Drawing.Size(0, 29)
        Me.Name = "b"
        Me.Size = New System.Drawing.Size(307, 50)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
