Imports Localizator

Partial Class ItemStackPanel
    Inherits UserControl

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Private lblTitle As Label
    Private lblAddTweaks As Label

    Private Sub InitializeComponent()
        Dim stringKey As Integer = 5
        Me.lblTitle = New Label
        Me.lblAddTweaks = New Label
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.Font = New System.Drawing.Font(Module1.DecodeString("", stringKey), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(-1, 0)
        Me.lblTitle.Name = Module1.DecodeString("", stringKey)
        Me.lblTitle.Size = New System.Drawing.Size(352, 17)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = Module1.DecodeString("", stringKey)
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAddTweaks
        '
        Me.lblAddTweaks.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAddTweaks.AutoSize = True
        Me.lblAddTweaks.Location = New System.Drawing.Point(316, 217)
        Me.lblAddTweaks.Name = "g"
        Me.lblAddTweaks.Size = New System.Drawing.Size(35, 13)
        Me.lblAddTweaks.TabIndex = 2
        Me.lblAddTweaks.Text = SG.Get(1190, "add tweaks...")
        Me.lblAddTweaks.Visible = False
        '
        'ItemStackPanel
        '
        Me.Controls.Add(Me.lblAddTweaks)
        Me.Controls.Add(Me.lblTitle)
        Me.DoubleBuffered = True
        Me.Name = Module1.DecodeString("", stringKey)
        Me.Size = New System.Drawing.Size(351, 230)
        AddHandler Me.Paint, AddressOf Me.ItemStackPanel_Paint
        AddHandler Me.Resize, AddressOf Me.ItemStackPanel_Resize
        AddHandler Me.SizeChanged, AddressOf Me.ItemStackPanel_SizeChanged
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
