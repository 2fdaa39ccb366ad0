Partial Class CellGridControl
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer
    Private m_timer As System.Windows.Forms.Timer

#Region " Component Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.m_timer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'm_timer
        '
        AddHandler Me.m_timer.Tick, AddressOf Me._UpdateScreen
        '
        'HDDMap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Name = "HDDMap"
        Me.Size = New System.Drawing.Size(70, 70)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
