Partial Class AboutForm2
    Inherits BaseForm2

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (Not Me.components Is Nothing) Then
            Me.components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm2))
        Me.textLabel = New System.Windows.Forms.Label()
        Me.productNameLabel = New System.Windows.Forms.Label()
        Me.infoLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        ' 
        ' _titleLabel
        ' 
        Me._titleLabel.Location = New System.Drawing.Point(0, 0)
        Me._titleLabel.Size = New System.Drawing.Size(416, 18)
        Me._titleLabel.Text = Decode("", 15)
        ' 
        ' textLabel
        ' 
        Me.textLabel.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.textLabel.Location = New System.Drawing.Point(15, 60)
        Me.textLabel.Name = Decode("", 15)
        Me.textLabel.Size = New System.Drawing.Size(398, 55)
        Me.textLabel.TabIndex = 6
        Me.textLabel.Text = resources.GetString(Decode("", 15))
        ' 
        ' productNameLabel
        ' 
        Me.productNameLabel.AutoSize = True
        Me.productNameLabel.Location = New System.Drawing.Point(15, 30)
        Me.productNameLabel.Name = Decode("", 15)
        Me.productNameLabel.Size = New System.Drawing.Size(197, 13)
        Me.productNameLabel.TabIndex = 7
        Me.productNameLabel.Text = Decode("", 15)
        ' 
        ' infoLinkLabel
        ' 
        Me.infoLinkLabel.AutoSize = True
        Me.infoLinkLabel.Location = New System.Drawing.Point(15, 43)
        Me.infoLinkLabel.Name = Decode("", 15)
        Me.infoLinkLabel.Size = New System.Drawing.Size(116, 13)
        Me.infoLinkLabel.TabIndex = 8
        Me.infoLinkLabel.TabStop = True
        Me.infoLinkLabel.Text = Decode("", 15)
        ' 
        ' AboutForm2
        ' 
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.c(Decode("", 15))
        Me.Controls.Add(Me.productNameLabel)
        Me.Controls.Add(Me.textLabel)
        Me.Controls.Add(Me.infoLinkLabel)
        Me.Name = Decode("", 15)
        Me.Size = New System.Drawing.Size(416, 115)
        Me.Controls.SetChildIndex(Me.infoLinkLabel, 0)
        Me.Controls.SetChildIndex(Me.textLabel, 0)
        Me.Controls.SetChildIndex(Me.productNameLabel, 0)
        Me.Controls.SetChildIndex(Me._titleLabel, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private textLabel As System.Windows.Forms.Label
    Private productNameLabel As System.Windows.Forms.Label
    Private infoLinkLabel As System.Windows.Forms.LinkLabel
End Class
