Partial Class PasswordDialog
    Inherits BaseForm

#Region "IDispose"

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region "Initialization"

    Private Sub InitializeComponent()
        Me.FacebookLabel = New System.Windows.Forms.Label()
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.PasswordTextBox = New DevExpress.XtraEditors.TextEdit()
        Me.ConfirmTextBox = New DevExpress.XtraEditors.TextEdit()
        Me.SetPasswordButton = New DevExpress.XtraEditors.SimpleButton()
        Me.OKButton = New DevExpress.XtraEditors.SimpleButton()
        Me.DonateButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ContentPanel.SuspendLayout()
        CType(Me.PasswordTextBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfirmTextBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.DonateButton)
        Me.ContentPanel.Controls.Add(Me.OKButton)
        Me.ContentPanel.Controls.Add(Me.SetPasswordButton)
        Me.ContentPanel.Controls.Add(Me.ConfirmTextBox)
        Me.ContentPanel.Controls.Add(Me.PasswordTextBox)
        Me.ContentPanel.Controls.Add(Me.VersionLabel)
        Me.ContentPanel.Controls.Add(Me.FacebookLabel)
        Me.ContentPanel.Size = New System.Drawing.Size(518, 156)
        '
        'FacebookLabel
        '
        Me.FacebookLabel.Location = New System.Drawing.Point(13, 17)
        Me.FacebookLabel.Name = "FacebookLabel"
        Me.FacebookLabel.Size = New System.Drawing.Size(124, 13)
        Me.FacebookLabel.TabIndex = 1
        Me.FacebookLabel.Text = "Website (facebook)"
        AddHandler Me.FacebookLabel.Click, AddressOf FacebookLabel_Click
        '
        'VersionLabel
        '
        Me.VersionLabel.Location = New System.Drawing.Point(13, 67)
        Me.VersionLabel.Name = "VersionLabel"
        Me.VersionLabel.Size = New System.Drawing.Size(275, 13)
        Me.VersionLabel.TabIndex = 3
        Me.VersionLabel.Text = "Current version:"
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Location = New System.Drawing.Point(16, 33)
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.PasswordTextBox.Size = New System.Drawing.Size(490, 20)
        Me.PasswordTextBox.TabIndex = 7
        '
        'ConfirmTextBox
        '
        Me.ConfirmTextBox.Location = New System.Drawing.Point(16, 83)
        Me.ConfirmTextBox.Name = "ConfirmTextBox"
        Me.ConfirmTextBox.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.ConfirmTextBox.Size = New System.Drawing.Size(490, 20)
        Me.ConfirmTextBox.TabIndex = 8
        '
        'SetPasswordButton
        '
        Me.SetPasswordButton.Location = New System.Drawing.Point(197, 121)
        Me.SetPasswordButton.LookAndFeel.SkinName = "Money"
        Me.SetPasswordButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SetPasswordButton.Name = "SetPasswordButton"
        Me.SetPasswordButton.Size = New System.Drawing.Size(133, 23)
        Me.SetPasswordButton.TabIndex = 9
        Me.SetPasswordButton.Text = "Set password"
        AddHandler Me.SetPasswordButton.Click, AddressOf SetPasswordButton_Click
        '
        'OKButton
        '
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.Location = New System.Drawing.Point(373, 121)
        Me.OKButton.LookAndFeel.SkinName = "Money"
        Me.OKButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(133, 23)
        Me.OKButton.TabIndex = 10
        Me.OKButton.Text = "OK"
        AddHandler Me.OKButton.Click, AddressOf OKButton_Click
        '
        'DonateButton
        '
        Me.DonateButton.Location = New System.Drawing.Point(16, 121)
        Me.DonateButton.LookAndFeel.SkinName = "Money"
        Me.DonateButton.LookAndFeel.UseDefaultLookAndFeel = False
        Me.DonateButton.Name = "DonateButton"
        Me.DonateButton.Size = New System.Drawing.Size(157, 23)
        Me.DonateButton.TabIndex = 11
        Me.DonateButton.Text = "Donate (Paypal)"
        AddHandler Me.DonateButton.Click, AddressOf DonateButton_Click
        '
        'PasswordDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(518, 156)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PasswordDialog"
        Me.ShowInTaskbar = False
        Me.Text = "About"
        AddHandler Me.Shown, AddressOf BeginButtonFlashing
        Me.ContentPanel.ResumeLayout(False)
        CType(Me.PasswordTextBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfirmTextBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Fields"
    Private components As System.ComponentModel.IContainer
    Private FacebookLabel As System.Windows.Forms.Label
    Private VersionLabel As System.Windows.Forms.Label

    Private PasswordTextBox As DevExpress.XtraEditors.TextEdit, ConfirmTextBox As DevExpress.XtraEditors.TextEdit
    Private OKButton As DevExpress.XtraEditors.SimpleButton
    Private SetPasswordButton As DevExpress.XtraEditors.SimpleButton
    Private DonateButton As DevExpress.XtraEditors.SimpleButton
#End Region
End Class
