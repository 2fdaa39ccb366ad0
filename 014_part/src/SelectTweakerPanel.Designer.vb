Partial Class SelectTweakerPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private flow As System.Windows.Forms.FlowLayoutPanel
    Private lHeader As System.Windows.Forms.Label
    Private lNotAvailable As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    Private Sub InitializeComponent()
        Dim k As Integer = 9
        Me.flow = New System.Windows.Forms.FlowLayoutPanel()
        Me.lNotAvailable = New System.Windows.Forms.Label()
        Me.lHeader = New System.Windows.Forms.Label()
        Me.flow.SuspendLayout()
        Me.SuspendLayout()
        '
        'flow
        '
        Me.flow.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flow.Controls.Add(Me.lNotAvailable)
        Me.flow.Location = New System.Drawing.Point(0, 25)
        Me.flow.Name = Module1.DecodeString("", k)
        Me.flow.Size = New System.Drawing.Size(342, 68)
        Me.flow.TabIndex = 4
        '
        'lNotAvailable
        '
        Me.lNotAvailable.AutoSize = True
        Me.lNotAvailable.ForeColor = System.Drawing.Color.Navy
        Me.lNotAvailable.Location = New System.Drawing.Point(3, 0)
        Me.lNotAvailable.Name = Module1.DecodeString("", k)
        Me.lNotAvailable.Size = New System.Drawing.Size(57, 13)
        Me.lNotAvailable.TabIndex = 0
        Me.lNotAvailable.Text = Module1.DecodeString("", k)
        Me.lNotAvailable.Visible = False
        '
        'lHeader
        '
        Me.lHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lHeader.ForeColor = System.Drawing.Color.Navy
        Me.lHeader.Location = New System.Drawing.Point(3, 1)
        Me.lHeader.Name = Module1.DecodeString("", k)
        Me.lHeader.Size = New System.Drawing.Size(336, 28)
        Me.lHeader.TabIndex = 3
        Me.lHeader.Text = Module1.DecodeString("", k)
        '
        'SelectTweakerPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.flow)
        Me.Controls.Add(Me.lHeader)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Navy
        Me.Name = Module1.DecodeString("", k)
        Me.Size = New System.Drawing.Size(342, 93)
        Me.flow.ResumeLayout(False)
        Me.flow.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
