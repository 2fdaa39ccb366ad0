Partial Public Class SelectTweakerControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Private GroupsList As System.Windows.Forms.FlowLayoutPanel
    Private TitleLabel As System.Windows.Forms.Label
    Private SpoilerLabel As System.Windows.Forms.Label

    Private Sub InitializeComponent()
        Const key As Integer = 2
        Me.GroupsList = New System.Windows.Forms.FlowLayoutPanel
        Me.SpoilerLabel = New System.Windows.Forms.Label
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.GroupsList.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupsList
        '
        Me.GroupsList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupsList.Controls.Add(Me.SpoilerLabel)
        Me.GroupsList.Location = New System.Drawing.Point(0, 25)
        Me.GroupsList.Name = (Module1.Decode("", key))
        Me.GroupsList.Size = New System.Drawing.Size(342, 68)
        Me.GroupsList.TabIndex = 4
        '
        'SpoilerLabel
        '
        Me.SpoilerLabel.AutoSize = True
        Me.SpoilerLabel.ForeColor = System.Drawing.Color.Navy
        Me.SpoilerLabel.Location = New System.Drawing.Point(3, 0)
        Me.SpoilerLabel.Name = (Module1.Decode("", key))
        Me.SpoilerLabel.Size = New System.Drawing.Size(57, 13)
        Me.SpoilerLabel.TabIndex = 0
        Me.SpoilerLabel.Text = (Module1.Decode("", key))
        Me.SpoilerLabel.Visible = False
        '
        'TitleLabel
        '
        Me.TitleLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TitleLabel.ForeColor = System.Drawing.Color.Navy
        Me.TitleLabel.Location = New System.Drawing.Point(3, 1)
        Me.TitleLabel.Name = (Module1.Decode("", key))
        Me.TitleLabel.Size = New System.Drawing.Size(336, 28)
        Me.TitleLabel.TabIndex = 3
        Me.TitleLabel.Text = (Module1.Decode("", key))
        '
        'SelectTweakerControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupsList)
        Me.Controls.Add(Me.TitleLabel)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Navy
        Me.Name = (Module1.Decode("", key))
        Me.Size = New System.Drawing.Size(342, 93)
        Me.GroupsList.ResumeLayout(False)
        Me.GroupsList.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
