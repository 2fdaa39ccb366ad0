Partial Class ControlGridPanel
    Inherits CollapsiblePanel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Me.components IsNot Nothing Then
                Me.components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Size = New System.Drawing.Size(528, 18)
        '
        'ControlGridPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Name = Module1.DecodeString("", 19)
        Me.Size = New System.Drawing.Size(526, 303)
        Me.ResumeLayout(False)
    End Sub

End Class
