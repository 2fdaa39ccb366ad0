Partial Class FileInfoPanel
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

    ''' <summary> 
    ''' Required method for Designer support - do not modify 
    ''' the contents of this method with the code editor.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pb_ItemIcon = New System.Windows.Forms.PictureBox()
        Me.LL_Link = New System.Windows.Forms.LinkLabel()
        Me.SB_Details = New DevExpress.XtraEditors.SimpleButton()
        Me._checkEdit = New CaptionCheckBox()
        CType(Me.pb_ItemIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._checkEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(3, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = Localizator.Translations.Tr("", 1217)
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoEllipsis = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(3, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(688, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = Localizator.Translations.Tr("", 1218)
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(127, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = Localizator.Translations.Tr("", 1219)
        '
        'Label4
        '
        Me.Label4.AutoEllipsis = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(253, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(392, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = Localizator.Translations.Tr("", 1220)
        '
        'pb_ItemIcon
        '
        Me.pb_ItemIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pb_ItemIcon.Location = New System.Drawing.Point(0, 0)
        Me.pb_ItemIcon.Name = "pb_ItemIcon"
        Me.pb_ItemIcon.Size = New System.Drawing.Size(16, 16)
        Me.pb_ItemIcon.TabIndex = 6
        Me.pb_ItemIcon.TabStop = False
        AddHandler Me.pb_ItemIcon.Click, AddressOf Me.OpenFile
        '
        'LL_Link
        '
        Me.LL_Link.AutoEllipsis = True
        Me.LL_Link.Location = New System.Drawing.Point(22, 3)
        Me.LL_Link.Name = "LL_Link"
        Me.LL_Link.Size = New System.Drawing.Size(647, 13)
        Me.LL_Link.TabIndex = 9
        Me.LL_Link.TabStop = True
        Me.LL_Link.Text = "LL_Link"
        AddHandler Me.LL_Link.LinkClicked, AddressOf Me.ShowProperties
        '
        'SB_Details
        '
        Me.SB_Details.Location = New System.Drawing.Point(721, 13)
        Me.SB_Details.LookAndFeel.SkinName = "Blue"
        Me.SB_Details.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SB_Details.Name = "SB_Details"
        Me.SB_Details.Size = New System.Drawing.Size(75, 23)
        Me.SB_Details.TabIndex = 10
        Me.SB_Details.Text = Localizator.Translations.Tr("", 1221)
        AddHandler Me.SB_Details.Click, AddressOf Me.DeleteFile
        '
        'CB_Checked
        '
        Me._checkEdit.b(False)
        Me._checkEdit.Location = New System.Drawing.Point(651, 15)
        Me._checkEdit.Name = "CB_Checked"
        Me._checkEdit.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer))
        Me._checkEdit.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me._checkEdit.Properties.Appearance.Options.UseBackColor = True
        Me._checkEdit.Properties.Appearance.Options.UseForeColor = True
        Me._checkEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me._checkEdit.Properties.Caption = Localizator.Translations.Tr("", 1222)
        Me._checkEdit.Properties.LookAndFeel.SkinName = "Blue"
        Me._checkEdit.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me._checkEdit.Size = New System.Drawing.Size(64, 18)
        Me._checkEdit.TabIndex = 11
        Me._checkEdit.a(CType(Nothing, Interfaces.IBooleanTweaker))
        Me._checkEdit.a(True)
        '
        'TrackLinkWithinCoolTimeFrame
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me._checkEdit)
        Me.Controls.Add(Me.SB_Details)
        Me.Controls.Add(Me.LL_Link)
        Me.Controls.Add(Me.pb_ItemIcon)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "TrackLinkWithinCoolTimeFrame"
        Me.Size = New System.Drawing.Size(800, 37)
        CType(Me.pb_ItemIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._checkEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private Label1 As System.Windows.Forms.Label
    Private Label2 As System.Windows.Forms.Label
    Private Label3 As System.Windows.Forms.Label
    Private Label4 As System.Windows.Forms.Label
    Private pb_ItemIcon As System.Windows.Forms.PictureBox
    Private LL_Link As System.Windows.Forms.LinkLabel
    Private SB_Details As DevExpress.XtraEditors.SimpleButton
    Public _checkEdit As CaptionCheckBox

End Class
