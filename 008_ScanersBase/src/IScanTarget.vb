''' <summary>
''' Contract for a scan target with enable, visibility, label and refresh.
''' </summary>
Public Interface IScanTarget

	Property IsEnabled() As Boolean

	ReadOnly Property Label() As String

	Property IsVisible() As Boolean

	Sub Refresh()

End Interface
