''' <summary>
''' Displays one HistoryEntry: its title as the group caption, its description, a close button shown
''' only when the entry is closeable (otherwise the action button moves to the close button's
''' top-right position), and an action button that is hidden, with close forced visible, when the
''' entry has neither link delegate. The constructor localizes default texts before assigning Info,
''' so the entry's texts overwrite them. Caption color follows severity and falls back to BackColor.
''' The action click raises ActionRequested when the entry asks to notify its owner, then runs the
''' parameterless link function if set, else the link delegate with its parameters.
''' </summary>
Public Class NotificationBar
	Public Property Info() As HistoryEntry
		Get
			Return _info
		End Get
		Set(ByVal value As HistoryEntry)
			_info = value
			grpMessage.Text = _info.m_Title
			lblDescription.Text = _info.m_Description
			btnClose.Visible = _info.m_Closeable
			If Not _info.m_Closeable Then
				btnAction.Location = New Point(btnClose.Right - btnAction.Width, btnClose.Top)
			End If
			btnAction.Text = _info.m_LinkContent
			If _info.m_LinkFunction Is Nothing AndAlso _info.m_LinkText Is Nothing Then
				btnAction.Visible = False
				btnClose.Visible = True
			End If

			grpMessage.AppearanceCaption.ForeColor = GetCaptionColor()
		End Set
	End Property

	Private _info As HistoryEntry

	Public Sub New(ByVal entry As HistoryEntry)
		InitializeComponent()
		LocalizeTexts()
		Me.Info = entry
		Me.OnResize(EventArgs.Empty)
	End Sub

	Private Sub LocalizeTexts()
		btnClose.ToolTip = Translations.Tr("Close", 1011)
		btnAction.Text = Translations.Tr("Do this", 1851)
		grpMessage.Text = Translations.Tr("!Caption", 1852)
	End Sub

	Private Function GetCaptionColor() As Color
		Select Case _info.m_Severity
			Case AlertLevel.Fatal
				Return Color.Maroon
			Case AlertLevel.Critical
				Return Color.Navy
			Case AlertLevel.Error
				Return Color.Red
			Case AlertLevel.Warning
				Return Color.LightBlue
			Case AlertLevel.Info
				Return Color.Navy
		End Select
		Return BackColor
	End Function

	Public Event CloseRequested As EventHandler
	Private Sub OnCloseClick(ByVal sender As Object, ByVal e As EventArgs)
		RaiseEvent CloseRequested(Me, EventArgs.Empty)
	End Sub

	Public Event ActionRequested As EventHandler
	Private Sub OnActionClick(ByVal sender As Object, ByVal e As EventArgs)
		If (_info Is Nothing) Then Return
		If _info.m_NotifyOwner Then RaiseEvent ActionRequested(Me, EventArgs.Empty)
		If _info.m_LinkFunction IsNot Nothing Then
			_info.m_LinkFunction.Invoke()
			Return
		End If
		_info.m_LinkText.Invoke(_info.m_LinkParameters)
	End Sub

	Private Sub OnGroupMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		_allowActivation = False
	End Sub

	Private Sub OnBarClick(ByVal sender As Object, ByVal e As EventArgs)
		_allowActivation = False
	End Sub

	Public Shared _allowActivation As Boolean = True

End Class
