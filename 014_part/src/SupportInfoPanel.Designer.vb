Partial Class SupportInfoPanel
    Inherits CollapsiblePanel

#Region " Component Designer generated code "
    ''' <summary> 
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer = Nothing

    Private DetailsLabel As System.Windows.Forms.Label
    Private WaitLabel As System.Windows.Forms.Label
    Private CheckLink As System.Windows.Forms.LinkLabel

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = Nothing
        resources = New System.ComponentModel.ComponentResourceManager(GetType(SupportInfoPanel))
        Me.DetailsLabel = New System.Windows.Forms.Label()
        Me.WaitLabel = New System.Windows.Forms.Label()
        Me.CheckLink = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Size = New System.Drawing.Size(416, 18)
        Me.TitleLabel.Text = "Foobar"
        '
        'DetailsLabel
        '
        Me.DetailsLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailsLabel.Location = New System.Drawing.Point(15, 60)
        Me.DetailsLabel.Name = "Foobar"
        Me.DetailsLabel.Size = New System.Drawing.Size(398, 55)
        Me.DetailsLabel.TabIndex = 6
        Me.DetailsLabel.Text = resources.GetString("Foobar")
        '
        'WaitLabel
        '
        Me.WaitLabel.AutoSize = True
        Me.WaitLabel.Location = New System.Drawing.Point(15, 30)
        Me.WaitLabel.Name = "Foobar"
        Me.WaitLabel.Size = New System.Drawing.Size(197, 13)
        Me.WaitLabel.TabIndex = 7
        Me.WaitLabel.Text = "Foobar"
        '
        'CheckLink
        '
        Me.CheckLink.AutoSize = True
        Me.CheckLink.Location = New System.Drawing.Point(15, 43)
        Me.CheckLink.Name = "Foobar"
        Me.CheckLink.Size = New System.Drawing.Size(116, 13)
        Me.CheckLink.TabIndex = 8
        Me.CheckLink.TabStop = True
        Me.CheckLink.Text = "Foobar"
        '
        'SupportInfoPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle("Foobar")
        Me.Controls.Add(Me.WaitLabel)
        Me.Controls.Add(Me.DetailsLabel)
        Me.Controls.Add(Me.CheckLink)
        Me.Name = "Foobar"
        Me.Size = New System.Drawing.Size(416, 115)
        Me.Controls.SetChildIndex(Me.CheckLink, 0)
        Me.Controls.SetChildIndex(Me.DetailsLabel, 0)
        Me.Controls.SetChildIndex(Me.WaitLabel, 0)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
