''' <summary>
''' Form that fills its text panel with three collapsible panels; the OK handler closes it and the
''' help handler calls ChangePasswordDialog.Show.
''' </summary>
Public Class MessageForm

	Public Sub New()
		MyBase.New()

		'
		' The Me.InitializeComponent call is required for Windows Forms designer support.
		'
		Me.InitializeComponent()

		' Help is shown only while no session is active.
		aHelp.Visible = (Not SessionManager.IsActive)
		' Panels are passed in this order.
		Me.mTextPanel.SetItems(New CollapsiblePanel() {New AboutForm(), New SupportInfoPanel(), New SupportNoticePanel()})
	End Sub

	Private Sub aOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		MyBase.Close()
	End Sub

	Private Sub aHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		ChangePasswordDialog.Show()
	End Sub

End Class
