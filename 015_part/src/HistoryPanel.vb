' Shows history entries as a stack of NotificationBar controls, matched to each other by each
' entry's Path. QueueItem puts entries in vIncomeTaskes, where they wait until the control's
' handle exists. They are then moved on the UI thread into vCompletedTaskes, the list that gets
' bars. Closing a bar records its path in hiddenTaskes, which SaveTexts and LoadTexts store as one
' path per line, and matching hideable entries are then parked in visibleTaskes until the list is
' cleared. Each list change ends in UpdateView, which rebuilds and restacks the bars and raises
' Changed.
Imports System.IO

Public Partial Class HistoryPanel
	Implements IHistoryList

	Public Event Changed As EventHandler

	Const PANEL_HEIGHT As Integer = 60
	Const PANEL_SPACING As Integer = 5

	#Region " Data Members "

	''' <summary>
	''' Paths of closed bars; AppendText never checks for repeats, so duplicates can occur, and only
	''' Contains reads it.
	''' </summary>
	Private ReadOnly hiddenTaskes As List(Of String)
	''' <summary>
	''' Entries taken out of vCompletedTaskes because their path is in hiddenTaskes and CanHide is
	''' set; its count drives the clear button.
	''' </summary>
	Private ReadOnly visibleTaskes As List(Of HistoryEntry)
	''' <summary>
	''' Entries that currently get a NotificationBar.
	''' </summary>
	Private ReadOnly vCompletedTaskes As List(Of HistoryEntry)
	''' <summary>
	''' Entries waiting to be shown, drained on the UI thread once the handle exists.
	''' </summary>
	Private ReadOnly vIncomeTaskes As List(Of HistoryEntry)

	#End Region

	Public Sub New()
		Me.InitializeComponent()

		' Pins the button top right with a 10 pixel margin, e.g. width 300 and button width 75
		' give x = 215.
		Me.btnClear.Location = New Point(Me.Width - 10 - Me.btnClear.Width, 0)

		Me.vCompletedTaskes = New List(Of HistoryEntry)()
		Me.visibleTaskes = New List(Of HistoryEntry)()
		Me.hiddenTaskes = New List(Of String)()
		Me.vIncomeTaskes = New List(Of HistoryEntry)()

		' Must follow the list creation above, since it reads visibleTaskes.
		Me.UpdateClearEnabled()

		' Entries queued before the handle exists are shown once it is created.
		AddHandler Me.HandleCreated, AddressOf Me.HistoryPanel_HandleCreated

		Me.RefreshCaption()
	End Sub

	Public Sub RefreshCaption()
		Me.btnClear.Text = Translations.Tr("", 1853, New Object() {})
	End Sub

	''' <summary>
	''' Creating the handle raises HandleCreated, which drains the queue.
	''' </summary>
	Public Sub EnsureHandle()
		MyBase.CreateHandle()
	End Sub

	Public Sub UpdateClearEnabled()
		If Me.visibleTaskes.Count > 0 Then
			Me.btnClear.Enabled = True
		Else
			Me.btnClear.Enabled = False
		End If
	End Sub

	''' <summary>
	''' With no closed paths left, UpdateTaglist merges every parked, unexpired entry back into the
	''' shown list.
	''' </summary>
	Public Sub ClearTexts()
		Me.hiddenTaskes.Clear()
		Me.UpdateView(True)

	End Sub

	''' <summary>
	''' Without a handle the entry just waits; with one it is shown at once, and errors are logged
	''' instead of thrown.
	''' </summary>
	Public Sub QueueItem(ByVal taskInfo As HistoryEntry) Implements IHistoryList.QueueItem
		Me.vIncomeTaskes.Add(taskInfo)
		If Me.IsHandleCreated Then
			Try
				Me.HandleCreatedShowTaskResult()

			Catch ex As Exception
				ErrorLogger.HandleException(ex)
			End Try
		End If
	End Sub

	''' <summary>
	''' Drops every entry with this path from both lists, so its bar is removed.
	''' </summary>
	Public Sub AddPath(ByVal path As String) Implements IHistoryList.AddPath
		Me.RemoveByPath(path, True)
	End Sub

	Public Sub ClearReport() Implements IHistoryList.ClearReport
		Me.vCompletedTaskes.Clear()
		Me.UpdateView(True)
	End Sub


	''' <summary>
	''' The refresh parks the matching entry only if its CanHide is set; otherwise its bar stays.
	''' </summary>
	Public Sub AppendText(ByVal taskName As String) Implements IHistoryList.AppendText
		Me.hiddenTaskes.Add(taskName)
		Me.UpdateView(True)

	End Sub


	''' <summary>
	''' The index only advances when nothing was removed, so consecutive matches are all caught;
	''' with refresh False the caller must run UpdateView itself.
	''' </summary>
	Public Sub RemoveByPath(ByVal path As String, ByVal refresh As Boolean)
		Dim i As Integer = 0
		While i < Me.vCompletedTaskes.Count
			If Me.vCompletedTaskes(i).Path = path Then
				Me.vCompletedTaskes.RemoveAt(i)
			Else
				i += 1
			End If
		End While

		i = 0
		While i < Me.visibleTaskes.Count
			If Me.visibleTaskes(i).Path = path Then
				Me.visibleTaskes.RemoveAt(i)
			Else
				i += 1
			End If
		End While

		If refresh Then
			Me.UpdateView(True)
		End If
	End Sub


	''' <summary>
	''' Appends without clearing or refreshing, stopping at end of file or at the first blank or
	''' whitespace-only line.
	''' </summary>
	Public Sub LoadTexts(ByVal path As String)
		Try

			Using sr As New StreamReader(path)
				Dim line As String = sr.ReadLine()
				While line IsNot Nothing AndAlso line.Trim().Length > 0
					Me.hiddenTaskes.Add(line)
					line = sr.ReadLine()
				End While
			End Using
		Catch ex As Exception
			ErrorLogger.HandleException(ex)
		End Try


	End Sub

	Public Sub SaveTexts(ByVal path As String)
		Try
			' False overwrites the file, in the format LoadTexts reads.
			Using sw As New StreamWriter(path, False)
				Dim line As String
				For Each line In Me.hiddenTaskes
					sw.WriteLine(line)
				Next
			End Using
		Catch ex As Exception
			ErrorLogger.HandleException(ex)
		End Try

	End Sub


	Private Sub HistoryPanel_HandleCreated(ByVal sender As Object, ByVal e As EventArgs)
		Me.HandleCreatedShowTaskResult()
	End Sub

	' GUI manipulations
	Private Sub HandleCreatedShowTaskResult()

		Try

			' Invoke reruns this method synchronously on the UI thread, then this call returns.
			If Me.InvokeRequired Then
				Me.Invoke(New MethodInvoker(AddressOf Me.HandleCreatedShowTaskResult))
				Exit Sub
			End If

			While Me.vIncomeTaskes.Count > 0

				Dim taskInfo As HistoryEntry = Me.vIncomeTaskes(0)
				' A new entry replaces older entries with the same path; refresh is off so the
				' view is rebuilt once per entry below.
				Me.RemoveByPath(taskInfo.Path, False)

				If Me.IsExistTaskNowView(taskInfo) Then
					Me.vIncomeTaskes.Remove(taskInfo)
					Continue While
				End If

				Me.vCompletedTaskes.Add(taskInfo)
				' If the path was closed and CanHide is set, this refresh parks the entry at once.
				Me.UpdateView(True)
				Me.vIncomeTaskes.Remove(taskInfo)
			End While


		Catch ex As Exception
			ErrorLogger.LogException(ex)
		End Try

	End Sub

	Private Sub btnClear_Click(ByVal sender As Object, ByVal e As EventArgs)
		Me.ClearTexts()
		Me.btnClear.Enabled = False
	End Sub

	''' <summary>
	''' The button is only enabled here, never disabled, and Changed is raised on every call even if
	''' nothing changed.
	''' </summary>
	Private Sub UpdateView(ByVal sortTasks As Boolean)
		If Me.vCompletedTaskes.Count > 0 OrElse Me.visibleTaskes.Count > 0 Then
			Me.UpdateTaglist()
		End If

		Try

			Me.SuspendLayout()

			If Me.vCompletedTaskes.Count > 0 OrElse Me.visibleTaskes.Count > 0 Then
				Me.UpdateTaglist()
			End If

			If sortTasks Then
				' The order comes from HistoryEntryComparer and sets the order in which new bars
				' are added.
				Me.vCompletedTaskes.Sort(New HistoryEntryComparer())
			End If

			Me.RemoveItemControls()
			Me.UpdateControlePanels()
			Me.UpdateControlPosition()

		Finally
			Me.ResumeLayout()

		End Try

		If Me.visibleTaskes.Count > 0 Then
			Me.btnClear.Enabled = True
		End If

		Me.OnChanged()
	End Sub

	''' <summary>
	''' Parked and queued entries are not counted.
	''' </summary>
	Public ReadOnly Property Count() As Integer
		Get
			Return Me.vCompletedTaskes.Count
		End Get
	End Property

	Public Sub OnChanged()
		RaiseEvent Changed(Me, EventArgs.Empty)
	End Sub

	Public Sub RemoveItemControls()
		' Iterates over a copy because Controls changes during the loop; a bar stays only if some
		' shown entry has its path.
		For Each ctrl As Control In Me.Controls.Cast(Of Control)().ToArray()
			Dim tr As NotificationBar = TryCast(ctrl, NotificationBar)
			If tr Is Nothing Then
				Continue For
			End If

			Dim found As Boolean = False
			For Each taskInfo As HistoryEntry In Me.vCompletedTaskes
				If taskInfo.Path = tr.Info.Path Then
					found = True
					Exit For
				End If
			Next

			If found Then
				Continue For
			End If
			Me.Controls.Remove(ctrl)
		Next

	End Sub

	'Manage panels with taskes
	Private Sub UpdateControlePanels()
		Try
			For Each taskInfo As HistoryEntry In Me.vCompletedTaskes

				' Existing bars are kept, so each path has one bar.
				If Me.CreateViewControlForTaskName(taskInfo) Then
					Continue For
				End If

				Dim tr As New NotificationBar(taskInfo)
				AddHandler tr.CloseRequested, AddressOf Me.tr_CloseRequested
				AddHandler tr.ActionRequested, AddressOf Me.tr_ActionRequested


				tr.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
				Me.Controls.Add(tr)
			Next
		Catch ex As Exception
			ErrorLogger.DumpException(ex)
		End Try
	End Sub


	Private Sub tr_ActionRequested(ByVal sender As Object, ByVal e As EventArgs)
		Dim tr As NotificationBar = DirectCast(sender, NotificationBar)
		Me.AddPath(tr.Info.Path)
	End Sub

	Private Sub tr_CloseRequested(ByVal sender As Object, ByVal e As EventArgs)
		Dim tr As NotificationBar = DirectCast(sender, NotificationBar)
		Me.AppendText(tr.Info.Path)
	End Sub

	Private Sub UpdateControlPosition()
		Dim heigth As Integer
		'Calculate and set panels with taskes
		heigth = HistoryPanel.PANEL_SPACING + Me.btnClear.Height

		For Each ctrl As Control In Me.Controls
			Dim tr As NotificationBar = TryCast(ctrl, NotificationBar)
			If tr Is Nothing Then
				Continue For
			End If

			' A client width of 300 gives 285 pixel wide bars.
			ctrl.Width = Me.ClientSize.Width - 15
			ctrl.Height = HistoryPanel.PANEL_HEIGHT
			ctrl.Location = New Point(HistoryPanel.PANEL_SPACING, heigth)
			heigth += ctrl.Height + HistoryPanel.PANEL_SPACING

		Next
	End Sub

	' Just check is view control created for task or not
	Private Function CreateViewControlForTaskName(ByVal taskInfo As HistoryEntry) As Boolean
		' Returns True when a bar with this path exists; nothing is created.
		For Each ctrl As Control In Me.Controls
			Dim tr As NotificationBar = TryCast(ctrl, NotificationBar)
			If tr Is Nothing Then
				Continue For
			End If

			If tr.Info.Path = taskInfo.Path Then
				' Task panel exist
				Return True

			End If

		Next
		Return False
	End Function

	''' <summary>
	''' Checks only the shown list, not parked or queued entries.
	''' </summary>
	Private Function IsExistTaskNowView(ByVal taskInfo As HistoryEntry) As Boolean
		For Each taskinfotemp As HistoryEntry In Me.vCompletedTaskes
			If taskinfotemp.Path = taskInfo.Path Then
				Return True
			End If
		Next
		Return False
	End Function

	''' <summary>
	''' E.g. shown [A,B], parked [C], closed {"B","C"}, only B hideable: merge gives [A,B,C], then
	''' shown becomes [A,C] and parked [B].
	''' </summary>
	Private Sub UpdateTaglist()
		For Each taskInfo As HistoryEntry In Me.visibleTaskes
			Me.vCompletedTaskes.Add(taskInfo)
		Next
		Me.visibleTaskes.Clear()

		Dim i As Integer = 0
		While i < Me.vCompletedTaskes.Count
			' Expired entries are dropped whether they were shown or parked.
			If Me.vCompletedTaskes(i).ExpiresAt < DateTime.Now Then
				Me.vCompletedTaskes.RemoveAt(i)
			Else
				i += 1
			End If
		End While

		For Each taskInfo As HistoryEntry In Me.vCompletedTaskes
			If Me.hiddenTaskes.Contains(taskInfo.Path) AndAlso taskInfo.CanHide Then
				Me.visibleTaskes.Add(taskInfo)
			End If
		Next

		For Each taskInfo As HistoryEntry In Me.visibleTaskes
			Me.vCompletedTaskes.Remove(taskInfo)
		Next
	End Sub

End Class
