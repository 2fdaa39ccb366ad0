Imports Localizator

Partial Class SupportNoticePanel
    Inherits CollapsiblePanel

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private UploadLink As System.Windows.Forms.LinkLabel
    Private InfoLabel As System.Windows.Forms.Label

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

        Me.UploadLink = New System.Windows.Forms.LinkLabel()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Size = New System.Drawing.Size(476, 18)
        Me.TitleLabel.Text = SG.Get(1370, SG.Get(1370, "support_forensics", New Object() {}), New Object() {})
        '
        'UploadLink
        '
        Me.UploadLink.AutoSize = True
        Me.UploadLink.Location = New System.Drawing.Point(15, 43)
        Me.UploadLink.Name = "Foobar"
        Me.UploadLink.Size = New System.Drawing.Size(99, 13)
        Me.UploadLink.TabIndex = 13
        Me.UploadLink.TabStop = True
        Me.UploadLink.Text = "Foobar"
        '
        'InfoLabel
        '
        Me.InfoLabel.AutoSize = True
        Me.InfoLabel.Location = New System.Drawing.Point(15, 30)
        Me.InfoLabel.Name = "Foobar"
        Me.InfoLabel.Size = New System.Drawing.Size(232, 13)
        Me.InfoLabel.TabIndex = 12
        Me.InfoLabel.Text = SG.Get(1371, "probably_you_dnt_care", New Object() {})
        '
        'SupportNoticePanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle(SG.Get(1370, SG.Get(1370, "support_forensics", New Object() {}), New Object() {}))
        Me.Controls.Add(Me.UploadLink)
        Me.Controls.Add(Me.InfoLabel)
        Me.Name = "Foobar"
        Me.Size = New System.Drawing.Size(476, 66)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        Me.Controls.SetChildIndex(Me.InfoLabel, 0)
        Me.Controls.SetChildIndex(Me.UploadLink, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
