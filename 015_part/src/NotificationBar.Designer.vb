Partial Class NotificationBar
	Inherits System.Windows.Forms.UserControl

	'UserControl overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If (Not (components Is Nothing)) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Private Sub InitializeComponent()
		Me.btnClose = New DevExpress.XtraEditors.SimpleButton()
		Me.btnAction = New DevExpress.XtraEditors.SimpleButton()
		Me.grpMessage = New DevExpress.XtraEditors.GroupControl()
		Me.lblDescription = New System.Windows.Forms.Label()
		CType(Me.grpMessage, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpMessage.SuspendLayout()
		Me.SuspendLayout()
		'
		'btnClose
		'
		Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnClose.Location = New System.Drawing.Point(632, 2)
		Me.btnClose.LookAndFeel.SkinName = "Office 2003"
		Me.btnClose.LookAndFeel.UseDefaultLookAndFeel = False
		Me.btnClose.Name = "btnClose"
		Me.btnClose.Size = New System.Drawing.Size(15, 15)
		Me.btnClose.TabIndex = 0
		Me.btnClose.ToolTip = "Close"
		AddHandler Me.btnClose.Click, AddressOf Me.OnCloseClick
		'
		'btnAction
		'
		Me.btnAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnAction.Location = New System.Drawing.Point(471, 40)
		Me.btnAction.LookAndFeel.SkinName = "Office 2003"
		Me.btnAction.LookAndFeel.UseDefaultLookAndFeel = False
		Me.btnAction.Name = "btnAction"
		Me.btnAction.Size = New System.Drawing.Size(176, 23)
		Me.btnAction.TabIndex = 1
		Me.btnAction.Text = "Do this"
		AddHandler Me.btnAction.Click, AddressOf Me.OnActionClick
		'
		'grpMessage
		'
		Me.grpMessage.Appearance.ForeColor = System.Drawing.Color.Navy
		Me.grpMessage.Appearance.Options.UseForeColor = True
		Me.grpMessage.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpMessage.AppearanceCaption.ForeColor = System.Drawing.Color.Navy
		Me.grpMessage.AppearanceCaption.Options.UseFont = True
		Me.grpMessage.AppearanceCaption.Options.UseForeColor = True
		Me.grpMessage.Controls.Add(Me.btnAction)
		Me.grpMessage.Controls.Add(Me.lblDescription)
		Me.grpMessage.Controls.Add(Me.btnClose)
		Me.grpMessage.Dock = System.Windows.Forms.DockStyle.Fill
		Me.grpMessage.Location = New System.Drawing.Point(0, 0)
		Me.grpMessage.LookAndFeel.SkinName = "Money Twins"
		Me.grpMessage.LookAndFeel.UseDefaultLookAndFeel = False
		Me.grpMessage.Name = "grpMessage"
		Me.grpMessage.Size = New System.Drawing.Size(652, 65)
		Me.grpMessage.TabIndex = 4
		Me.grpMessage.Text = "!Caption"
		AddHandler Me.grpMessage.MouseMove, AddressOf Me.OnGroupMouseMove
		'
		'lblDescription
		'
		Me.lblDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblDescription.Location = New System.Drawing.Point(3, 24)
		Me.lblDescription.Name = "lblDescription"
		Me.lblDescription.Size = New System.Drawing.Size(462, 39)
		Me.lblDescription.TabIndex = 2
		Me.lblDescription.Text = "description yadda yadda ts dfjha iuoh ghf hfiaglsakf haflskg hklhadlg hlkfg hkht" & _
			"klhflkhgfhafhfksh klghsflkhlkag hlkah hklha g"
		'
		'NotificationBar
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer))
		Me.Controls.Add(Me.grpMessage)
		Me.ForeColor = System.Drawing.SystemColors.ActiveBorder
		Me.Name = "NotificationBar"
		Me.Size = New System.Drawing.Size(652, 65)
		AddHandler Me.Click, AddressOf Me.OnBarClick
		CType(Me.grpMessage, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpMessage.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Private btnClose As DevExpress.XtraEditors.SimpleButton
	Private btnAction As DevExpress.XtraEditors.SimpleButton
	Private grpMessage As DevExpress.XtraEditors.GroupControl
	Private lblDescription As System.Windows.Forms.Label


End Class
