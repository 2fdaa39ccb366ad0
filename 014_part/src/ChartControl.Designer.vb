Partial Public Class ChartControl
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        ' 
        ' ChartControl
        ' 
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DoubleBuffered = True
        Me.Name = DecodeString("", 16)
        Me.Size = New System.Drawing.Size(410, 248)
        AddHandler Me.Paint, New System.Windows.Forms.PaintEventHandler(AddressOf ChartControl_Paint)
        AddHandler Me.Click, New System.EventHandler(AddressOf ChartControl_Click)
        Me.ResumeLayout(False)

    End Sub
End Class
