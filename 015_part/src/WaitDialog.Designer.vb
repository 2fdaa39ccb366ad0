Partial Class WaitDialog
    Inherits BaseForm

    Private components As System.ComponentModel.IContainer
    Private _textLabel As Label

    Private progressBar As ScrollingLogo
    Private DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel

    Private GroupControl1 As DevExpress.XtraEditors.GroupControl

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    ' NOTE: The following procedure is required by the Windows Form Designer
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me._textLabel = New System.Windows.Forms.Label()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.progressBar = New ScrollingLogo()
        Me.Panel.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel
        '
        Me.Panel.Controls.Add(Me.GroupControl1)
        Me.Panel.Size = New System.Drawing.Size(395, 81)
        '
        '_textLabel
        '
        Me._textLabel.AutoEllipsis = True
        Me._textLabel.Location = New System.Drawing.Point(5, 60)
        Me._textLabel.Name = "_textLabel"
        Me._textLabel.Size = New System.Drawing.Size(382, 13)
        Me._textLabel.TabIndex = 2
        Me._textLabel.Text = "..."
        Me._textLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "HV"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.progressBar)
        Me.GroupControl1.Controls.Add(Me._textLabel)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.LookAndFeel.SkinName = "HV"
        Me.GroupControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(395, 81)
        Me.GroupControl1.TabIndex = 5
        Me.GroupControl1.Text = Translations.Tr("GroupControl1", 1176, New Object() {})
        '
        'progressBar
        '
        Me.progressBar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.progressBar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.progressBar.Location = New System.Drawing.Point(5, 27)
        Me.progressBar.Name = "progressBar"
        Me.progressBar.Size = New System.Drawing.Size(382, 15)
        Me.progressBar.TabIndex = 3
        Me.progressBar.ScrollPercent = 0
        '
        'ws
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(395, 81)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "ws"
        Me.ShowInTaskbar = False
        Me.Text = Translations.Tr("", 1889, New Object() {})
        AddHandler Me.Shown, AddressOf Me.WaitDialog_Shown
        Me.Panel.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
