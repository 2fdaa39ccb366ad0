Imports System.IO

Partial Public Class ItemQueuePanel
	Inherits UserControl
	Implements IItemQueue
#Region "Fields"

	Private ReadOnly _listCurrentLayout As List(Of BannerModel)
	Private ReadOnly _listIgnored As List(Of String)
	Private ReadOnly _listNew As List(Of BannerModel)
	Private ReadOnly _listPrevLayout As List(Of BannerModel)

#End Region

#Region "Events"

	''' <summary>
	''' Notifies about number of controls changed that indicates
	''' that scrollbar appearance may have changed.
	''' </summary>
	Public Event ItemsChanged As EventHandler

#End Region

	''' <summary>
	''' Creates a new instance of the class.
	''' </summary>
	Public Sub New()
		InitializeComponent()

		_ButtonClearAll.Location = New Point(Width - 10 - _ButtonClearAll.Width, 0)

		_listNew = New List(Of BannerModel)()
		_listCurrentLayout = New List(Of BannerModel)()
		_listIgnored = New List(Of String)()
		_listPrevLayout = New List(Of BannerModel)()

		UpdateButtonState()

		AddHandler HandleCreated, AddressOf OnCheckPendingNotifications
	End Sub

	''' <summary>
	''' Forces creation of a handle for a control. 
	''' </summary>
	Public Sub EnsureHandle()
		MyBase.CreateHandle()
	End Sub

	''' <summary>
	''' Ensures that ClearAll button is available in a proper way.
	''' </summary>
	Public Sub UpdateButtonState()
		_ButtonClearAll.Enabled = (_listCurrentLayout.Count > 0)
	End Sub

	''' <summary>
	''' Clears the list of ignored entries.
	''' </summary>
	Public Sub ClearNames()
		_listIgnored.Clear()
		ProcessUpdates(True)
	End Sub

	''' <summary>
	''' Schedules new message to be shown in a lazy manner.
	''' </summary>
	''' <param name="na"></param>
	Public Sub AddPendingItem(na As BannerModel) Implements IItemQueue.AddPendingItem
		_listPrevLayout.Add(na)
		If IsHandleCreated Then
			Try
				CheckPendingNotifications()
			Catch ex As Exception
				ErrorLogger.LogWarning(ex)
			End Try
		End If
	End Sub

	''' <summary>
	''' Deletes all items that match given hash code.
	''' </summary>
	''' <param name="hash"></param>
	Public Sub AddName(hash As String) Implements IItemQueue.AddName
		RemoveByName(hash, True)
	End Sub

	''' <summary>
	''' Adds the given hash code to the list of ignored ones.
	''' </summary>
	''' <param name="hash"></param>
	Public Sub AddEntry(hash As String)
		_listIgnored.Add(hash)
		ProcessUpdates(True)
	End Sub

	Public Sub RemoveByName(hash As String, softDeletion As Boolean)
		Dim n As Integer = 0
		While n < _listNew.Count
			If _listNew(n).Hash = hash Then
				_listNew.RemoveAt(n)
			Else
				n += 1
			End If
		End While

		n = 0
		While n < _listCurrentLayout.Count
			If _listCurrentLayout(n).Hash = hash Then
				_listCurrentLayout.RemoveAt(n)
			Else
				n += 1
			End If
		End While

		If softDeletion Then
			ProcessUpdates(True)
		End If
	End Sub

	''' <summary>
	''' Loads list of ignored entries from the specified file.
	''' </summary>
	''' <param name="file"></param>
	Public Sub LoadEntries(file As String)
		Try
			Using reader = New StreamReader(file)
				Dim line As String = reader.ReadLine()

				While line IsNot Nothing AndAlso line.Trim().Length > 0
					_listIgnored.Add(line)
					line = reader.ReadLine()
				End While
			End Using
		Catch ex As Exception
			ErrorLogger.LogWarning(ex)
		End Try
	End Sub

	''' <summary>
	''' Saves list of ignored entries to the specified file.
	''' </summary>
	''' <param name="file"></param>
	Public Sub SaveEntries(file As String)
		Try
			Using writer = New StreamWriter(file, False)
				For Each line As String In _listIgnored
					writer.WriteLine(line)
				Next
			End Using
		Catch ex As Exception
			ErrorLogger.LogWarning(ex)
		End Try
	End Sub

	''' <summary>
	'''	Checks whether something needs to be shown to the user.
	''' </summary>
	''' <param name="mgr"></param>
	''' <param name="e"></param>
	Private Sub OnCheckPendingNotifications(mgr As Object, e As EventArgs)
		CheckPendingNotifications()
	End Sub

	Private Sub CheckPendingNotifications()
		Dim na As BannerModel
		Try
			If InvokeRequired Then
				Invoke(New MethodInvoker(AddressOf CheckPendingNotifications))
				Return
			End If

			While _listPrevLayout.Count > 0
				na = _listPrevLayout(0)
				RemoveByName(na.Hash, False)

				If Not IsAlreadyShown(na) Then
					_listNew.Add(na)
					ProcessUpdates(True)
				End If

				_listPrevLayout.Remove(na)
			End While
		Catch ex As Exception
			ErrorLogger.LogException(ex)
		End Try
	End Sub

	Private Sub ProcessUpdates(asapFlag As Boolean)
		If _listNew.Count > 0 OrElse _listCurrentLayout.Count > 0 Then
			ProcessCurrentItems()
		End If

		Try
			SuspendLayout()

			If _listNew.Count > 0 OrElse _listCurrentLayout.Count > 0 Then
				ProcessCurrentItems()
			End If

			If asapFlag Then
				_listNew.Sort(New QueueItemComparer())
			End If

			RemoveItemControls()
			CreateControlsFromList()
			UpdateControlLayout()
		Finally
			ResumeLayout()
		End Try

		If _listCurrentLayout.Count > 0 Then
			_ButtonClearAll.Enabled = True
		End If

		OnItemsChanged()
	End Sub

	''' <summary>
	'''	Number of items in the queue.
	''' </summary>
	Public ReadOnly Property ItemCount As Integer
		Get
			Return _listNew.Count
		End Get
	End Property

	''' <summary>
	''' Notifies subscribed objects about number of items was
	''' changed.
	''' </summary>
	Public Sub OnItemsChanged()
		RaiseEvent ItemsChanged(Me, EventArgs.Empty)
	End Sub

	Public Sub RemoveItemControls()
		For Each ctrl As Control In Controls.Cast(Of Control)().ToList()
			Dim oh As InfoBanner = TryCast(ctrl, InfoBanner)

			If oh IsNot Nothing Then
				Dim found As Boolean = False
				For Each na As BannerModel In _listNew
					If na.Hash = oh.Model.Hash Then
						found = True
						Exit For
					End If
				Next

				If Not found Then
					Controls.Remove(ctrl)
				End If
			End If
		Next
	End Sub

	Private Sub CreateControlsFromList()
		Try
			For Each oa As BannerModel In _listNew
				If CheckIfShownInPreview(oa) Then
					Continue For
				End If

				Dim oh = New InfoBanner(oa)

				AddHandler oh.Dismissed, AddressOf OnOverboxIgnored
				AddHandler oh.ActionRequested, AddressOf OnOverboxRemoved

				' Add to the list
				oh.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
				Controls.Add(oh)
			Next
		Catch ex As Exception
			ErrorLogger.LogError(ex)
		End Try
	End Sub

	Private Sub OnOverboxRemoved(mgr As Object, e As EventArgs)
		AddName(DirectCast(mgr, InfoBanner).Model.Hash)
	End Sub

	Private Sub OnOverboxIgnored(mgr As Object, e As EventArgs)
		AddEntry(DirectCast(mgr, InfoBanner).Model.Hash)
	End Sub

	Private Sub UpdateControlLayout()
		Dim top As Integer = 5 + _ButtonClearAll.Height

		For Each ctrl As Control In Controls
			Dim wh As InfoBanner = TryCast(ctrl, InfoBanner)
			If wh Is Nothing Then
				Continue For
			End If

			ctrl.Width = ClientSize.Width - 15
			ctrl.Height = 60

			ctrl.Location = New Point(5, top)
			top += ctrl.Height + 5
		Next

	End Sub

	Private Function CheckIfShownInPreview(na As BannerModel) As Boolean
		For Each ctrl As Control In Controls
			Dim w As InfoBanner = TryCast(ctrl, InfoBanner)
			If w Is Nothing Then
				Continue For
			End If
			If w.Model.Hash <> na.Hash Then
				Continue For
			End If

			Return True
		Next

		Return False
	End Function

	Private Function IsAlreadyShown(na As BannerModel) As Boolean
		For Each saPrev As BannerModel In _listNew
			If saPrev.Hash <> na.Hash Then
				Continue For
			End If

			Return True
		Next

		Return False
	End Function

	''' <summary>
	'''	Drops expired items and moves ignored items aside.
	''' </summary>
	Private Sub ProcessCurrentItems()
		For Each na As BannerModel In _listCurrentLayout
			_listNew.Add(na)
		Next

		_listCurrentLayout.Clear()

		Dim n As Integer = 0
		While n < _listNew.Count
			If _listNew(n).ExpiryTime < DateTime.Now Then
				_listNew.RemoveAt(n)
			Else
				n += 1
			End If
		End While

		For Each na As BannerModel In _listNew
			If _listIgnored.Contains(na.Hash) Then
				If na.m_bOneShot Then
					_listCurrentLayout.Add(na)
				End If
			End If
		Next

		For Each na As BannerModel In _listCurrentLayout
			_listNew.Remove(na)
		Next
	End Sub

	Private Sub OnButtonClearAll_Click(sender As Object, e As EventArgs)
		ClearNames()

		_ButtonClearAll.Enabled = False
	End Sub
End Class
