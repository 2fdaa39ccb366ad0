Partial Class VersionInfoPanel
    Inherits System.Windows.Forms.UserControl

#Region "Backing fields"
    Private components As System.ComponentModel.IContainer

    Private titleBar As System.Windows.Forms.Label
    Public EnableToggle As BooleanTweakEdit
    Public DescriptionLabel As System.Windows.Forms.Label
    Public CloseButton As DevExpress.XtraEditors.SimpleButton
    Public UpdateButton As DevExpress.XtraEditors.SimpleButton
    Public FooterLabel As System.Windows.Forms.Label
#End Region

#Region "Destructor"
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

#Region "Initialization"
    Private Sub InitializeComponent()
        Me.titleBar = New System.Windows.Forms.Label()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.CloseButton = New DevExpress.XtraEditors.SimpleButton()
        Me.UpdateButton = New DevExpress.XtraEditors.SimpleButton()
        Me.EnableToggle = New BooleanTweakEdit()
        Me.FooterLabel = New System.Windows.Forms.Label()
        CType(Me.EnableToggle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'titleBar
        '
        Me.titleBar.AutoSize = True
        Me.titleBar.ForeColor = System.Drawing.Color.Navy
        Me.titleBar.Location = New System.Drawing.Point(8, 25)
        Me.titleBar.Name = "titleBar"
        Me.titleBar.Size = New System.Drawing.Size(328, 13)
        Me.titleBar.TabIndex = 1
        Me.titleBar.Text = "titleBar"
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoEllipsis = True
        Me.DescriptionLabel.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DescriptionLabel.Location = New System.Drawing.Point(0, 45)
        Me.DescriptionLabel.Name = "publicExplorerLnk"
        Me.DescriptionLabel.Size = New System.Drawing.Size(145, 13)
        Me.DescriptionLabel.TabIndex = 5
        Me.DescriptionLabel.Text = "publicExplorerLink"
        Me.DescriptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CloseButton
        '
        Me.CloseButton.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.CloseButton.Appearance.Options.UseForeColor = True
        Me.CloseButton.Enabled = False
        Me.CloseButton.Location = New System.Drawing.Point(558, 23)
        Me.CloseButton.LookAndFeel.SkinName = "Office 2007 Black"
        Me.CloseButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me.CloseButton.Name = "publicExplorerOpenButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 19)
        Me.CloseButton.TabIndex = 9
        Me.CloseButton.Text = Localizator.SG.Get(1236, "Open", New Object() {})
        '
        'UpdateButton
        '
        Me.UpdateButton.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.UpdateButton.Appearance.Options.UseForeColor = True
        Me.UpdateButton.Enabled = False
        Me.UpdateButton.Location = New System.Drawing.Point(439, 23)
        Me.UpdateButton.LookAndFeel.SkinName = "Office 2007 Black"
        Me.UpdateButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me.UpdateButton.Name = "explorerCreateButton"
        Me.UpdateButton.Size = New System.Drawing.Size(99, 19)
        Me.UpdateButton.TabIndex = 10
        Me.UpdateButton.Text = Localizator.SG.Get(1307, "Create link", New Object() {})
        '
        'EnableToggle
        '
        Me.EnableToggle.DontProcessContainer = False
        Me.EnableToggle.Location = New System.Drawing.Point(0, 0)
        Me.EnableToggle.Name = "explorerCheckBox"
        Me.EnableToggle.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.EnableToggle.Properties.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.EnableToggle.Properties.Appearance.Options.UseBackColor = True
        Me.EnableToggle.Properties.Appearance.Options.UseForeColor = True
        Me.EnableToggle.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.EnableToggle.Properties.Caption = Localizator.SG.Get(1311, "Show actual link", New Object() {})
        Me.EnableToggle.Properties.LookAndFeel.SkinName = "Office 2007 Black"
        Me.EnableToggle.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.EnableToggle.Size = New System.Drawing.Size(48, 18)
        Me.EnableToggle.TabIndex = 7
        Me.EnableToggle.Tweak = Nothing
        Me.EnableToggle.useDoubleClick = True
        '
        'FooterLabel
        '
        Me.FooterLabel.AutoEllipsis = True
        Me.FooterLabel.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.FooterLabel.Location = New System.Drawing.Point(-3, 90)
        Me.FooterLabel.Name = "createHelpText"
        Me.FooterLabel.Size = New System.Drawing.Size(145, 13)
        Me.FooterLabel.TabIndex = 12
        Me.FooterLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PublicProgramsLinks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.FooterLabel)
        Me.Controls.Add(Me.UpdateButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.EnableToggle)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.titleBar)
        Me.Name = "PublicProgramsLinks"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Size = New System.Drawing.Size(661, 113)
        CType(Me.EnableToggle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
