Imports DevExpress.XtraEditors

Partial Class HistoryPanel
	Inherits System.Windows.Forms.UserControl

	'UserControl 重写 Dispose，以清理组件列表。
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Windows 窗体设计器所必需的
	Private components As System.ComponentModel.IContainer

	'注意: 以下过程是 Windows 窗体设计器所必需的
	'可以使用 Windows 窗体设计器修改它。 
	'不要使用代码编辑器修改它。
	Private Sub InitializeComponent()
		Me.btnClear = New DevExpress.XtraEditors.SimpleButton()
		Me.SuspendLayout()
		'
		'btnClear
		'
		Me.btnClear.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
		Me.btnClear.Location = New System.Drawing.Point(369, 0)
		Me.btnClear.LookAndFeel.SkinName = ""
		Me.btnClear.LookAndFeel.UseDefaultLookAndFeel = False
		Me.btnClear.Name = ""
		Me.btnClear.Size = New System.Drawing.Size(274, 20)
		Me.btnClear.TabIndex = 1
		Me.btnClear.Text = Translations.Tr("", 1853, New Object() {})
		AddHandler Me.btnClear.Click, AddressOf Me.btnClear_Click
		'
		'HistoryPanel
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoScroll = True
		Me.Controls.Add(Me.btnClear)
		Me.DoubleBuffered = True
		Me.Name = ""
		Me.Size = New System.Drawing.Size(642, 448)
		Me.ResumeLayout(False)

	End Sub
	Private btnClear As SimpleButton
End Class
