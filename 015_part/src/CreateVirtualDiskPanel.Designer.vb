Imports DevExpress.XtraEditors
Imports System.ComponentModel

Partial Class CreateVirtualDiskPanel
    Inherits CollapsiblePanel

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As IContainer

    Private _Folder As FolderSettingControl
    Private _RadioPanel As SelectTweakerPanel
    Private _Check As BooleanTweakEdit
    Private ssOk As SimpleButton

    Private Sub InitializeComponent()

        _Folder = New FolderSettingControl()
        _RadioPanel = New SelectTweakerPanel()
        _Check = New BooleanTweakEdit()
        ssOk = New SimpleButton()

        CType(_Check.Properties, ISupportInitialize).BeginInit()
        SuspendLayout()
        '
        'TitleLabel
        '
        TitleLabel.Location = New Point(0, 0)
        TitleLabel.Size = New Size(968, 18)
        TitleLabel.Text = Translations.Tr(Translations.Tr("Create Virtual Disk", 1836), 1836)
        '
        '_Folder
        '
        _Folder.Title = Translations.Tr("Select Folder To Create Virtual Disk From", 1837)
        _Folder.CurrentValue = Nothing
        _Folder.Location = New Point(15, 30)
        _Folder.MinimumSize = New Size(0, 29)
        _Folder.Name = "_Folder"
        _Folder.Size = New Size(946, 31)
        _Folder.TabIndex = 6
        _Folder.Tweaker = Nothing
        '
        '_RadioPanel
        '
        _RadioPanel.Anchor = (AnchorStyles.Top Or AnchorStyles.Left) Or AnchorStyles.Right
        _RadioPanel.Location = New Point(15, 67)
        _RadioPanel.Name = "_RadioPanel"
        _RadioPanel.Size = New Size(946, 95)
        _RadioPanel.TabIndex = 11
        _RadioPanel.LoadTweaker = Nothing
        '
        '_Check
        '
        _Check.Checked = False
        _Check.Location = New Point(13, 178)
        _Check.Name = "_Check"
        _Check.Properties.Appearance.BackColor = Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer))
        _Check.Properties.Appearance.ForeColor = Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        _Check.Properties.Appearance.Options.UseBackColor = True
        _Check.Properties.Appearance.Options.UseForeColor = True
        _Check.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        _Check.Properties.Caption = Translations.Tr("Remove as permanent", 1838)
        _Check.Properties.LookAndFeel.SkinName = "Office 2007 Blue"
        _Check.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        _Check.Size = New Size(267, 18)
        _Check.TabIndex = 12
        _Check.Tweak = Nothing
        _Check.SetAutoApply(True)
        '
        'ssOk
        '
        Me.ssOk.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.ssOk.Appearance.ForeColor = Color.Navy
        Me.ssOk.Appearance.Options.UseForeColor = True
        Me.ssOk.Location = New System.Drawing.Point(872, 173)
        Me.ssOk.LookAndFeel.SkinName = "Office 2007 Blue"
        Me.ssOk.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ssOk.Name = "ssOk"
        Me.ssOk.Size = New System.Drawing.Size(75, 23)
        Me.ssOk.TabIndex = 13
        Me.ssOk.Text = Translations.Tr("OK", 1839)
        AddHandler Me.ssOk.Click, AddressOf ssOk_Click
        '
        'CreateVirtualDiskPanel
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        SetTitle(Translations.Tr(Translations.Tr("Create Virtual Disk", 1836), 1836))
        Controls.Add(_Folder)
        Controls.Add(_Check)
        Controls.Add(_RadioPanel)
        Controls.Add(ssOk)
        ForeColor = Color.Navy
        Name = "CreateVirtualDisk"
        Size = New System.Drawing.Size(968, 206)
        Me.Controls.SetChildIndex(Me.ssOk, 0)
        Me.Controls.SetChildIndex(Me._RadioPanel, 0)
        Me.Controls.SetChildIndex(Me._Check, 0)
        Me.Controls.SetChildIndex(Me._Folder, 0)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        CType(_Check.Properties, ISupportInitialize).EndInit()
        ResumeLayout(False)

    End Sub

End Class
