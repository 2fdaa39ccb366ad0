Partial Class EditEntryDialog
    Inherits BaseForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private lblTarget As System.Windows.Forms.Label
    Private label7 As System.Windows.Forms.Label
    Private label5 As System.Windows.Forms.Label
    Private lblKey As System.Windows.Forms.Label
    Private label3 As System.Windows.Forms.Label
    Private tbxPath As DevExpress.XtraEditors.ButtonEdit
    Private FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Private DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Private rgTypes As DevExpress.XtraEditors.RadioGroup
    Private btnCancle As DevExpress.XtraEditors.SimpleButton
    Private btnSave As DevExpress.XtraEditors.SimpleButton
    Private pictureEdit As DevExpress.XtraEditors.PictureEdit
    Private btnDefault As DevExpress.XtraEditors.SimpleButton

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblTarget = New System.Windows.Forms.Label
        Me.lblKey = New System.Windows.Forms.Label
        Me.label5 = New System.Windows.Forms.Label
        Me.label7 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.tbxPath = New DevExpress.XtraEditors.ButtonEdit
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.rgTypes = New DevExpress.XtraEditors.RadioGroup
        Me.btnDefault = New DevExpress.XtraEditors.SimpleButton
        Me.pictureEdit = New DevExpress.XtraEditors.PictureEdit
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton
        Me.btnCancle = New DevExpress.XtraEditors.SimpleButton
        Me.b.SuspendLayout()
        CType(Me.tbxPath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgTypes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'b
        '
        Me.b.Controls.Add(Me.btnCancle)
        Me.b.Controls.Add(Me.btnSave)
        Me.b.Controls.Add(Me.pictureEdit)
        Me.b.Controls.Add(Me.btnDefault)
        Me.b.Controls.Add(Me.rgTypes)
        Me.b.Controls.Add(Me.tbxPath)
        Me.b.Controls.Add(Me.label3)
        Me.b.Controls.Add(Me.label7)
        Me.b.Controls.Add(Me.label5)
        Me.b.Controls.Add(Me.lblKey)
        Me.b.Controls.Add(Me.lblTarget)
        Me.b.Size = New System.Drawing.Size(518, 280)
        '
        'lblTarget
        '
        Me.lblTarget.AutoSize = True
        Me.lblTarget.Location = New System.Drawing.Point(125, 41)
        Me.lblTarget.Name = ""
        Me.lblTarget.Size = New System.Drawing.Size(0, 13)
        Me.lblTarget.TabIndex = 0
        '
        'lblKey
        '
        Me.lblKey.AutoSize = True
        Me.lblKey.Location = New System.Drawing.Point(125, 67)
        Me.lblKey.Name = ""
        Me.lblKey.Size = New System.Drawing.Size(0, 13)
        Me.lblKey.TabIndex = 1
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(27, 41)
        Me.label5.Name = ""
        Me.label5.Size = New System.Drawing.Size(73, 13)
        Me.label5.TabIndex = 2
        Me.label5.Text = Localizator.SG.Get(1643, "Cieľový adresár")
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Location = New System.Drawing.Point(27, 67)
        Me.label7.Name = ""
        Me.label7.Size = New System.Drawing.Size(92, 13)
        Me.label7.TabIndex = 3
        Me.label7.Text = Localizator.SG.Get(1644, "Kľúč v registroch")
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(27, 102)
        Me.label3.Name = ""
        Me.label3.Size = New System.Drawing.Size(121, 13)
        Me.label3.TabIndex = 4
        Me.label3.Text = Localizator.SG.Get(1645, "Cesta na vybrané miesto")
        '
        'tbxPath
        '
        Me.tbxPath.Location = New System.Drawing.Point(154, 99)
        Me.tbxPath.Name = ""
        Me.tbxPath.Properties.Appearance.ForeColor = System.Drawing.Color.Green
        Me.tbxPath.Properties.Appearance.Options.UseForeColor = True
        Me.tbxPath.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.tbxPath.Size = New System.Drawing.Size(352, 20)
        Me.tbxPath.TabIndex = 6
        AddHandler Me.tbxPath.Click, AddressOf Me.tbxPath_Click
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Lilian"
        '
        'rgTypes
        '
        Me.rgTypes.EditValue = Localizator.SG.Get(1646, Localizator.SG.Get(1646, "Minulý inštalačný adresár"))
        Me.rgTypes.Location = New System.Drawing.Point(154, 125)
        Me.rgTypes.Name = ""
        Me.rgTypes.Properties.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.rgTypes.Properties.Appearance.Options.UseForeColor = True
        Me.rgTypes.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Localizator.SG.Get(1646, Localizator.SG.Get(1646, "Minulý inštalačný adresár")), Localizator.SG.Get(1647, "Predvolená cesta pre inštaláciu by mala ostať väčšinou rovnaká a preto " & _
                        "nieje treba ju meniť.")), New DevExpress.XtraEditors.Controls.RadioGroupItem(Localizator.SG.Get(1648, "iný"), Localizator.SG.Get(1649, "Použite iný adresár.")), New DevExpress.XtraEditors.Controls.RadioGroupItem(Localizator.SG.Get(1650, Localizator.SG.Get(1650, "Minulá inštalácia v aplikácii ovedomí užívateľa o nedostatku voľného miesta v " & _
                        "minulom adresári. Proces inštalácie sa udeje záhradom, ktorý ovela vzbudí Vaš " & _
                        "hnev")), Localizator.SG.Get(1650, Localizator.SG.Get(1650, "Minulá inštalácia v aplikácii ovedomí užívateľa o nedostatku voľného miesta v " & _
                        "minulom adresári. Proces inštalácie sa udeje záhradom, ktorý ovela vzbudí Vaš " & _
                        "hnev")))})
        Me.rgTypes.Size = New System.Drawing.Size(352, 96)
        Me.rgTypes.TabIndex = 7
        '
        'btnDefault
        '
        Me.btnDefault.Location = New System.Drawing.Point(154, 239)
        Me.btnDefault.Name = ""
        Me.btnDefault.Size = New System.Drawing.Size(112, 28)
        Me.btnDefault.TabIndex = 8
        Me.btnDefault.Text = Localizator.SG.Get(1608, "Otvoriť...")
        AddHandler Me.btnDefault.Click, AddressOf Me.btnDefault_Click
        '
        'pictureEdit
        '
        Me.pictureEdit.Location = New System.Drawing.Point(30, 125)
        Me.pictureEdit.Name = ""
        Me.pictureEdit.Size = New System.Drawing.Size(108, 96)
        Me.pictureEdit.TabIndex = 9
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(276, 239)
        Me.btnSave.Name = ""
        Me.btnSave.Size = New System.Drawing.Size(112, 28)
        Me.btnSave.TabIndex = 10
        Me.btnSave.Text = Localizator.SG.Get(1269, "OK")
        AddHandler Me.btnSave.Click, AddressOf Me.btnSave_Click
        '
        'btnCancle
        '
        Me.btnCancle.Location = New System.Drawing.Point(394, 239)
        Me.btnCancle.Name = ""
        Me.btnCancle.Size = New System.Drawing.Size(112, 28)
        Me.btnCancle.TabIndex = 11
        Me.btnCancle.Text = Localizator.SG.Get(1016, "Zrušiť")
        AddHandler Me.btnCancle.Click, AddressOf Me.btnCancle_Click
        '
        'EditEntryDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(518, 280)
        Me.Name = ""
        Me.Text = Localizator.SG.Get(1651, "Konfigurácia predvoleného miesta inštalačného adresára")
        Me.b.ResumeLayout(False)
        Me.b.PerformLayout()
        CType(Me.tbxPath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgTypes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
