Partial Public Class ChangePasswordDialog
    Inherits BaseForm

#Region "Control variables declaration"

    Private components As System.ComponentModel.IContainer
    Private lblNewPassword As System.Windows.Forms.Label
    Private lblCurrentPassword As System.Windows.Forms.Label
    Private txtCurrentPassword As DevExpress.XtraEditors.TextEdit
    Private txtNewPassword As DevExpress.XtraEditors.TextEdit
    Private btnCancel As DevExpress.XtraEditors.SimpleButton
    Private btnOk As DevExpress.XtraEditors.SimpleButton
    Private btnHelp As DevExpress.XtraEditors.SimpleButton

#End Region


    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If (disposing) AndAlso (Not components Is Nothing) Then
            components.Dispose()
        End If

        MyBase.Dispose(disposing)
    End Sub


#Region "Control layout"

    Private Sub InitializeComponent()

        Me.lblCurrentPassword = New System.Windows.Forms.Label()
        Me.lblNewPassword = New System.Windows.Forms.Label()
        Me.txtCurrentPassword = New DevExpress.XtraEditors.TextEdit()
        Me.txtNewPassword = New DevExpress.XtraEditors.TextEdit()
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnHelp = New DevExpress.XtraEditors.SimpleButton()
        Me.b.SuspendLayout()
        CType(Me.txtCurrentPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNewPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'b
        '
        Me.b.Controls.Add(Me.btnHelp)
        Me.b.Controls.Add(Me.btnCancel)
        Me.b.Controls.Add(Me.btnOk)
        Me.b.Controls.Add(Me.txtNewPassword)
        Me.b.Controls.Add(Me.txtCurrentPassword)
        Me.b.Controls.Add(Me.lblNewPassword)
        Me.b.Controls.Add(Me.lblCurrentPassword)
        Me.b.Size = New System.Drawing.Size(518, 156)
        '
        'lblCurrentPassword
        '
        Me.lblCurrentPassword.Location = New System.Drawing.Point(13, 17)
        Me.lblCurrentPassword.Name = ""
        Me.lblCurrentPassword.Size = New System.Drawing.Size(124, 13)
        Me.lblCurrentPassword.TabIndex = 1
        Me.lblCurrentPassword.Text = ""
        AddHandler Me.lblCurrentPassword.Click, AddressOf Me.lblCurrentPassword_Click
        '
        'lblNewPassword
        '
        Me.lblNewPassword.Location = New System.Drawing.Point(13, 67)
        Me.lblNewPassword.Name = ""
        Me.lblNewPassword.Size = New System.Drawing.Size(275, 13)
        Me.lblNewPassword.TabIndex = 3
        Me.lblNewPassword.Text = ""
        '
        'txtCurrentPassword
        '
        Me.txtCurrentPassword.Location = New System.Drawing.Point(16, 33)
        Me.txtCurrentPassword.Name = ""
        Me.txtCurrentPassword.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.txtCurrentPassword.Size = New System.Drawing.Size(490, 20)
        Me.txtCurrentPassword.TabIndex = 7
        '
        'txtNewPassword
        '
        Me.txtNewPassword.Location = New System.Drawing.Point(16, 83)
        Me.txtNewPassword.Name = ""
        Me.txtNewPassword.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.txtNewPassword.Size = New System.Drawing.Size(490, 20)
        Me.txtNewPassword.TabIndex = 8
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(197, 121)
        Me.btnOk.LookAndFeel.SkinName = ""
        Me.btnOk.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnOk.Name = ""
        Me.btnOk.Size = New System.Drawing.Size(133, 23)
        Me.btnOk.TabIndex = 9
        Me.btnOk.Text = ""
        AddHandler Me.btnOk.Click, AddressOf Me.btnOk_Click
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(373, 121)
        Me.btnCancel.LookAndFeel.SkinName = ""
        Me.btnCancel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnCancel.Name = ""
        Me.btnCancel.Size = New System.Drawing.Size(133, 23)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = ""
        AddHandler Me.btnCancel.Click, AddressOf Me.btnCancel_Click
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(16, 121)
        Me.btnHelp.LookAndFeel.SkinName = ""
        Me.btnHelp.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnHelp.Name = ""
        Me.btnHelp.Size = New System.Drawing.Size(157, 23)
        Me.btnHelp.TabIndex = 11
        Me.btnHelp.Text = ""
        AddHandler Me.btnHelp.Click, AddressOf Me.btnHelp_Click
        '
        'ChangePasswordDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(518, 156)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = ""
        Me.ShowInTaskbar = False
        Me.Text = ""
        AddHandler Me.Shown, AddressOf Me.ChangePasswordDialog_Shown
        Me.b.ResumeLayout(False)
        CType(Me.txtCurrentPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNewPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region


End Class
