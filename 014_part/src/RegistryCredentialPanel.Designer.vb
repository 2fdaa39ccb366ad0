Imports Localizator


Partial Class RegistryCredentialPanel
    Inherits System.Windows.Forms.UserControl

    ''' <summary> 
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary> 
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Component Designer generated code"

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    Private Sub InitializeComponent()
        Me._txtLogin = New DevExpress.XtraEditors.TextEdit
        Me._dummy1 = New System.Windows.Forms.Label
        Me._dummy2 = New System.Windows.Forms.Label
        Me._txtPwd = New DevExpress.XtraEditors.TextEdit
        Me._chkSavedCredentials = New BooleanTweakEdit
        CType(Me._txtLogin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._txtPwd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._chkSavedCredentials.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_txtLogin
        '
        Me._txtLogin.Enabled = False
        Me._txtLogin.Location = New System.Drawing.Point(129, 27)
        Me._txtLogin.Name = "_txtLogin"
        Me._txtLogin.Size = New System.Drawing.Size(127, 20)
        Me._txtLogin.TabIndex = 1
        '
        '_dummy1
        '
        Me._dummy1.AutoSize = True
        Me._dummy1.Location = New System.Drawing.Point(24, 30)
        Me._dummy1.Name = "_dummy1"
        Me._dummy1.Size = New System.Drawing.Size(58, 13)
        Me._dummy1.TabIndex = 2
        Me._dummy1.Text = "login"
        '
        '_dummy2
        '
        Me._dummy2.AutoSize = True
        Me._dummy2.Location = New System.Drawing.Point(24, 58)
        Me._dummy2.Name = "_dummy2"
        Me._dummy2.Size = New System.Drawing.Size(53, 13)
        Me._dummy2.TabIndex = 4
        Me._dummy2.Text = "password"
        '
        '_txtPwd
        '
        Me._txtPwd.Enabled = False
        Me._txtPwd.Location = New System.Drawing.Point(129, 51)
        Me._txtPwd.Name = "_txtPwd"
        Me._txtPwd.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me._txtPwd.Size = New System.Drawing.Size(127, 20)
        Me._txtPwd.TabIndex = 3
        '
        '_chkSavedCredentials
        '
        Me._chkSavedCredentials.AllowAutoCheck = False
        Me._chkSavedCredentials.Location = New System.Drawing.Point(3, 3)
        Me._chkSavedCredentials.MaximumSize = New System.Drawing.Size(1000, 30)
        Me._chkSavedCredentials.Name = "_b"
        Me._chkSavedCredentials.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me._chkSavedCredentials.Properties.Appearance.ForeColor = System.Drawing.Color.DarkBlue
        Me._chkSavedCredentials.Properties.Appearance.Options.UseBackColor = True
        Me._chkSavedCredentials.Properties.Appearance.Options.UseForeColor = True
        Me._chkSavedCredentials.Properties.Appearance.Options.UseTextOptions = True
        Me._chkSavedCredentials.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me._chkSavedCredentials.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me._chkSavedCredentials.Properties.Caption = "Saved Credentials"
        Me._chkSavedCredentials.Properties.LookAndFeel.SkinName = "Money Twins"
        Me._chkSavedCredentials.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me._chkSavedCredentials.Size = New System.Drawing.Size(406, 18)
        Me._chkSavedCredentials.TabIndex = 0
        Me._chkSavedCredentials.Tweak = Nothing
        Me._chkSavedCredentials.UseVisualStyleBackColor = True
        '
        'IcqSavedCredentials
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me._dummy2)
        Me.Controls.Add(Me._txtPwd)
        Me.Controls.Add(Me._dummy1)
        Me.Controls.Add(Me._txtLogin)
        Me.Controls.Add(Me._chkSavedCredentials)
        Me.Name = "IcqSavedCredentials"
        Me.Size = New System.Drawing.Size(433, 79)
        CType(Me._txtLogin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._txtPwd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._chkSavedCredentials.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

    Private _chkSavedCredentials As BooleanTweakEdit
    Private _txtLogin As DevExpress.XtraEditors.TextEdit
    Private _dummy1 As System.Windows.Forms.Label
    Private _dummy2 As System.Windows.Forms.Label
    Private _txtPwd As DevExpress.XtraEditors.TextEdit
End Class
