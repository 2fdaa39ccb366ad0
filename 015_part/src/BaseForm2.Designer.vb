Partial Class BaseForm2
  Inherits System.Windows.Forms.UserControl

  Private components As System.ComponentModel.IContainer

  Protected _titleLabel As System.Windows.Forms.Label

  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If (components IsNot Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

  Private Sub InitializeComponent()
    _titleLabel = New System.Windows.Forms.Label()
    Me.SuspendLayout()
    '
    'HeaderPanel
    '
    Me._titleLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me._titleLabel.BackColor = System.Drawing.Color.Transparent
    Me._titleLabel.Cursor = System.Windows.Forms.Cursors.Default
    Me._titleLabel.ForeColor = System.Drawing.Color.WhiteSmoke
    Me._titleLabel.Location = New System.Drawing.Point(2, -2)
    Me._titleLabel.Name = "HeaderPanel"
    Me._titleLabel.Size = New System.Drawing.Size(811, 18)
    Me._titleLabel.TabIndex = 5
    Me._titleLabel.Text = "Header"
    Me._titleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    AddHandler Me._titleLabel.Paint, AddressOf HeaderPanel_Paint
    AddHandler Me._titleLabel.MouseDown, AddressOf OnTitleMouseDown
    '
    'ExpandingPanel
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.Controls.Add(Me._titleLabel)
    Me.DoubleBuffered = True
    Me.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Name = "ExpandingPanel"
    Me.Size = New System.Drawing.Size(818, 124)
    AddHandler Me.Paint, AddressOf ExpandingPanel_Paint
    AddHandler Me.SizeChanged, AddressOf ExpandingPanel_SizeChanged
    Me.ResumeLayout(False)

  End Sub

End Class
