Partial Public Class MessageForm
	Inherits BaseForm

	Private components As System.ComponentModel.IContainer

	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso Not (Me.components Is Nothing) Then
			Me.components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

#Region "Windows Form Designer generated code"

	''' <summary>
	''' This method is required for Windows Forms designer support.
	''' Do not change the method contents inside the source code editor. The Forms designer might
	''' not be able to load this method if it was changed manually.
	''' </summary>
	Private Sub InitializeComponent()
        Me.aHelp = New ProgramsLauncherButton()
        Me.aOk = New ProgramsLauncherButton()
        Me.mTextPanel = New ItemStackPanel()
        Me.b.SuspendLayout()
        Me.SuspendLayout()
        '
        'b
        '
        Me.b.Controls.Add(Me.aHelp)
        Me.b.Controls.Add(Me.aOk)
        Me.b.Controls.Add(Me.mTextPanel)
        Me.b.Size = New System.Drawing.Size(486, 372)
        '
        'aHelp
        '
        Me.aHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.aHelp.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.aHelp.Appearance.Options.UseForeColor = True
        Me.aHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.aHelp.Icon = Nothing
        Me.aHelp.Location = New System.Drawing.Point(247, 346)
        Me.aHelp.LookAndFeel.SkinName = "DevExpress Style"
        Me.aHelp.LookAndFeel.UseDefaultLookAndFeel = False
        Me.aHelp.Name = "aHelp"
        Me.aHelp.Size = New System.Drawing.Size(115, 23)
        Me.aHelp.TabIndex = 2
        Me.aHelp.Text = Localizator.SG.Get(1077, "!&Pomoc")
        Me.aHelp.Launcher = Nothing
        Me.aHelp.Visible = False
        AddHandler Me.aHelp.Click, AddressOf Me.aHelp_Click
        '
        'aOk
        '
        Me.aOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.aOk.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.aOk.Appearance.Options.UseForeColor = True
        Me.aOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.aOk.Icon = Nothing
        Me.aOk.Location = New System.Drawing.Point(368, 346)
        Me.aOk.LookAndFeel.SkinName = "DevExpress Style"
        Me.aOk.LookAndFeel.UseDefaultLookAndFeel = False
        Me.aOk.Name = "aOk"
        Me.aOk.Size = New System.Drawing.Size(115, 23)
        Me.aOk.TabIndex = 1
        Me.aOk.Text = Localizator.SG.Get(1011, "!&OK")
        Me.aOk.Launcher = Nothing
        AddHandler Me.aOk.Click, AddressOf Me.aOk_Click
        '
        'mTextPanel
        '
        Me.mTextPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mTextPanel.BackColor = System.Drawing.Color.Transparent
        Me.mTextPanel.Title = Localizator.SG.Get(1075, "!Ta wersja programu jest obs³ugiwana przez GOOMERANG™4.0, سAdware'owy Wirus!")
        Me.mTextPanel.IsArranged = False
        Me.mTextPanel.Location = New System.Drawing.Point(3, 2)
        Me.mTextPanel.Name = "mTextPanel"
        Me.mTextPanel.Size = New System.Drawing.Size(480, 338)
        Me.mTextPanel.TabIndex = 0
        '
        'MessageForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(CType(6.0!, Single), CType(13.0!, Single))
        Me.ClientSize = New System.Drawing.Size(486, 372)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SlaveCBDForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = Localizator.SG.Get(1075, "!Ta wersja programu jest obs³ugiwana przez GOOMERANG™4.0, سAdware'owy Wirus!")
        Me.b.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Private mTextPanel As ItemStackPanel
    Private aHelp As ProgramsLauncherButton
    Private aOk As ProgramsLauncherButton

End Class
