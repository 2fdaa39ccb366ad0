Partial Class SectionPanel
  Inherits System.Windows.Forms.UserControl

  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not components Is Nothing Then
        components.Dispose()
      End If
    End If

    MyBase.Dispose(disposing)
  End Sub

  Private components As System.ComponentModel.IContainer
  Private TitleLabel As System.Windows.Forms.Label
  Private HintLabel As System.Windows.Forms.Label

  Private Sub InitializeComponent()
    TitleLabel = New System.Windows.Forms.Label
    HintLabel = New System.Windows.Forms.Label
    Me.SuspendLayout()
    '
    'TitleLabel
    '
    TitleLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    TitleLabel.Font = New System.Drawing.Font(Module1.Decode("28ED007CF0E3BBBBAA071257418F8FE4E93E4A12D6A32FE6BCB6ED73BE987261", 3),
                                      8.25!, System.Drawing.FontStyle.Regular,
                                      System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    TitleLabel.ForeColor = System.Drawing.Color.Black
    TitleLabel.Location = New System.Drawing.Point(-1, 0)
    TitleLabel.Name = Module1.Decode("B598C515F18B49723DBF7964B5E57F49", 3)
    TitleLabel.Size = New System.Drawing.Size(352, 17)
    TitleLabel.TabIndex = 0
    TitleLabel.Text = Module1.Decode("B598C515F18B49723DBF7964B5E57F49", 3)
    TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'HintLabel
    '
    HintLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),
                      System.Windows.Forms.AnchorStyles)
    HintLabel.AutoSize = True
    HintLabel.Location = New System.Drawing.Point(316, 217)
    HintLabel.Name = Module1.Decode("AB7B58E5DF20B11FF869BFED9A759E8C", 3)
    HintLabel.Size = New System.Drawing.Size(35, 13)
    HintLabel.TabIndex = 2
    HintLabel.Text = Translations.Tr(Module1.Decode("7CF3DDEDC0D6077E039D6105EBB26A1FD553DD9130B92664A8D5B3D7EF78F0A3", 3), 1190)
    HintLabel.Visible = False
    Me.Controls.Add(HintLabel)
    Me.Controls.Add(TitleLabel)
    Me.DoubleBuffered = True
    Me.Name = Module1.Decode("86473A98350D11CFF8BEAD22A6E163FA", 3)
    Me.Size = New System.Drawing.Size(351, 230)
    AddHandler Paint, AddressOf SectionPanel_Paint
    AddHandler Resize, AddressOf SectionPanel_Resize
    AddHandler SizeChanged, AddressOf SectionPanel_SizeChanged
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
End Class
