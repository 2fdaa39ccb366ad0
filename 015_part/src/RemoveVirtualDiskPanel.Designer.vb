Imports DevExpress.XtraEditors

Partial Class RemoveVirtualDiskPanel
    Inherits CollapsiblePanel

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    Private _Folder As SelectTweakerPanel
    Private _Check As BooleanTweakEdit
    Private ssOk As SimpleButton

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()

        _Folder = New SelectTweakerPanel()
        _Check = New BooleanTweakEdit()
        Me.ssOk = New SimpleButton()
        CType(_Check.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        TitleLabel.Location = New Point(0, 0)
        TitleLabel.Size = New Size(965, 18)
        TitleLabel.Text = Translations.Tr(Translations.Tr("Create New Virtual Disk", 1842), 1842)
        '
        '_Folder
        '
        _Folder.Anchor = (AnchorStyles.Top Or AnchorStyles.Left) Or AnchorStyles.Right
        _Folder.ForeColor = Color.Navy
        _Folder.Location = New Point(15, 24)
        _Folder.Name = "_Folder"
        _Folder.Size = New Size(900, 74)
        _Folder.TabIndex = 6
        _Folder.LoadTweaker = Nothing
        '
        '_Check
        '
        _Check.Checked = False
        _Check.Location = New Point(13, 109)
        _Check.Name = "_Check"
        _Check.Properties.Appearance.BackColor = Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer))
        _Check.Properties.Appearance.ForeColor = Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        _Check.Properties.Appearance.Options.UseBackColor = True
        _Check.Properties.Appearance.Options.UseForeColor = True
        _Check.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        _Check.Properties.Caption = Translations.Tr("Remove as permanent", 1843)
        _Check.Properties.LookAndFeel.SkinName = "Office 2007 Blue"
        _Check.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        _Check.Size = New Size(220, 18)
        _Check.TabIndex = 9
        _Check.Tweak = Nothing
        _Check.SetAutoApply(True)
        '
        'ssOk
        '
        Me.ssOk.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.ssOk.Appearance.ForeColor = Color.Navy
        Me.ssOk.Appearance.Options.UseForeColor = True
        Me.ssOk.Location = New System.Drawing.Point(868, 104)
        Me.ssOk.LookAndFeel.SkinName = "Office 2007 Blue"
        Me.ssOk.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ssOk.Name = "_ssPermanent"
        Me.ssOk.Size = New System.Drawing.Size(75, 23)
        Me.ssOk.TabIndex = 10
        Me.ssOk.Text = Translations.Tr("OK", 1221)
        AddHandler Me.ssOk.Click, AddressOf ssOk_Click
        '
        'RemoveVirtualDiskPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        SetTitle(Translations.Tr(Translations.Tr("Create New Virtual Disk", 1842), 1842))
        Me.Controls.Add(Me._Folder)
        Me.Controls.Add(Me._Check)
        Me.Controls.Add(Me.ssOk)
        Name = "CreateNewVirtualDisk"
        Size = New System.Drawing.Size(965, 135)
        Me.Controls.SetChildIndex(Me.ssOk, 0)
        Me.Controls.SetChildIndex(Me._Check, 0)
        Me.Controls.SetChildIndex(Me._Folder, 0)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        CType(_Check.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
