Partial Class TemperatureChart
    Inherits UserControl

    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Me.components IsNot Nothing Then
            Me.components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region " Component Designer generated code "

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'TemperatureChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DoubleBuffered = True
        Me.Name = "m3"
        Me.Size = New System.Drawing.Size(410, 248)
        AddHandler Me.Paint, New System.Windows.Forms.PaintEventHandler(AddressOf Me.TemperatureChart_Paint)
        AddHandler Me.Click, New EventHandler(AddressOf Me.TemperatureChart_Click)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
