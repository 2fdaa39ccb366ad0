Partial Class NotifyForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private picNotify As System.Windows.Forms.PictureBox
    Private btnClose As System.Windows.Forms.Button
    Private chkDoNotShow As BooleanTweakEdit

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.picNotify = New System.Windows.Forms.PictureBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.chkDoNotShow = New BooleanTweakEdit()
        CType(Me.picNotify, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDoNotShow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picNotify
        '
        Me.picNotify.Location = New System.Drawing.Point(-1, -1)
        Me.picNotify.Name = Module1.DecodeString("", 6)
        Me.picNotify.Size = New System.Drawing.Size(540, 270)
        Me.picNotify.TabIndex = 0
        Me.picNotify.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(452, 280)
        Me.btnClose.Name = Module1.DecodeString("", 6)
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = Localizator.SG.Get(1011, Module1.DecodeString("", 6))
        Me.btnClose.UseVisualStyleBackColor = True
        AddHandler Me.btnClose.Click, AddressOf Me.OnClose
        '
        'chkDoNotShow
        '
        Me.chkDoNotShow.IsInternal = False
        Me.chkDoNotShow.Location = New System.Drawing.Point(12, 275)
        Me.chkDoNotShow.Name = Module1.DecodeString("", 6)
        Me.chkDoNotShow.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkDoNotShow.Properties.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDoNotShow.Properties.Appearance.Options.UseBackColor = True
        Me.chkDoNotShow.Properties.Appearance.Options.UseForeColor = True
        Me.chkDoNotShow.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.chkDoNotShow.Properties.Caption = Localizator.SG.Get(1387, Module1.DecodeString("", 6))
        Me.chkDoNotShow.Properties.LookAndFeel.SkinName = Module1.DecodeString("", 6)
        Me.chkDoNotShow.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.chkDoNotShow.Size = New System.Drawing.Size(300, 18)
        Me.chkDoNotShow.TabIndex = 2
        Me.chkDoNotShow.Tweak = Nothing
        Me.chkDoNotShow.ModuleEnabled = True
        '
        'NotifyForm
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(539, 315)
        Me.Controls.Add(Me.chkDoNotShow)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.picNotify)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = Module1.DecodeString("", 6)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = Localizator.SG.Get(1388, Module1.DecodeString("", 6))
        CType(Me.picNotify, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDoNotShow.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
