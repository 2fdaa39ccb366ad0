' A base panel that runs a set of check groups, gathers what they report into one result list, and
' lets the user apply the results. BindControls must run first. It takes the groups from the
' subclass, wires their ItemFound, Finished and GroupSelected events, and builds the buttons and
' the result list. A run starts from StartRun or the toggle button. Execute then drives the
' checked groups, either on the calling thread or on a pool thread as CanRun decides, and the run
' ends when CheckFinished finds no group running or when StopAll cancels the groups. Rows in the
' list change under a lock on the list. Checking a row writes that row's tweaker value, and the
' apply button calls Apply on each group.
Imports System.Threading
Imports DevExpress.XtraEditors

Public MustInherit Class CheckableListBase(Of T As {EventArgs, IEntryEventArgs})
    Inherits CollapsiblePanel
    Implements Interfaces.IRunable

    ''' <summary>
    ''' Filled by BindControls; nearly every method loops over it, so those methods need
    ''' BindControls to have run first.
    ''' </summary>
    Protected Entries As List(Of CheckGroup(Of T))
    Public ApplyButton As SimpleButton
    ''' <summary>
    ''' When set, the list shows only this group's items and only this group's ItemFound events
    ''' change it; Nothing means every group is shown.
    ''' </summary>
    Protected _selectedGroup As CheckGroup(Of T)
    ''' <summary>
    ''' Dispose calls StopAll only when this is true, because before wiring the buttons and groups
    ''' may not exist.
    ''' </summary>
    Private _initialized As Boolean
    ''' <summary>
    ''' Execute checks this between groups, so clearing it stops further groups from starting.
    ''' </summary>
    Protected _running As Boolean
    Private _resultList As EmbeddedControlListView
    Public _toggleButton As SimpleButton

    Protected MustOverride Function LoadGroups() As List(Of CheckGroup(Of T))
    Protected MustOverride Function GetTitle() As String
    Protected MustOverride Function CreateApplyButton() As SimpleButton
    Protected MustOverride Function CreateToggleButton() As SimpleButton
    Protected MustOverride Function CanRun() As Boolean
    Protected MustOverride Overloads Function SetHeaderBackColor(ByVal info As T) As String
    Protected MustOverride Function GetPaths() As String()
    Protected MustOverride Overloads Function SetHeaderTextColor(ByVal info As T) As ListViewItem
    Protected MustOverride Function CreateResultList() As EmbeddedControlListView
    Protected MustOverride Function GetSettingsControl() As ProgramsLauncherButton

    Protected Overridable ReadOnly Property ButtonCaption() As String
        Get
            Return Localizator.SG.Get(1358, "", New Object() {})
        End Get
    End Property

    Public Sub StartRun() Implements Interfaces.IRunable.StartRun

        ' A call during a run is ignored, so repeated starts never launch a second run.
        If Not _running Then
            _running = True
            RunAll()
        End If

    End Sub

    Protected Sub BindControls()

        Entries = LoadGroups()
        ApplyButton = CreateApplyButton()
        _toggleButton = CreateToggleButton()

        Dim index As Integer = 0
        For Each group As CheckGroup(Of T) In Entries
            AddHandler group.ItemFound, AddressOf OnHeaderClick
            AddHandler group.Finished, AddressOf Group_Finished
            AddHandler group.GroupSelected, AddressOf Group_Selected
            ' Each group gets a tweaker whose key is the title plus its position, so with title
            ' "Scan" the keys are "Scan0", "Scan1" and so on, one distinct key per group.
            CType(group.GetEditor(), BooleanTweakEdit).Tweak = New BooleanTweaker(String.Format("{0}{1}", GetTitle(), index))
            index += 1
        Next

        AddHandler _toggleButton.Click, AddressOf ToggleButton_Click
        AddHandler ApplyButton.Click, AddressOf ApplyButton_Click

        ' _resultList is still Nothing at this point, so this UpdateButtons call sets the apply
        ' button but skips clearing the list.
        _initialized = True
        UpdateButtons()

        _resultList = CreateResultList()
        AddHandler _resultList.ItemCheck, AddressOf ResultList_ItemCheck

        AddHandler GetSettingsControl().Click, AddressOf ShowAll_Click

    End Sub

    Private Sub ResultList_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs)

        Try

            Dim item As ListViewItem = _resultList.Items(e.Index)

            If item IsNot Nothing Then
                ' The new state is used because ItemCheck fires before the check actually changes.
                ' A Tag that is not an IBooleanTweaker fails the cast and is logged, not thrown.
                CType(item.Tag, Interfaces.IBooleanTweaker).Value = (e.NewValue = CheckState.Checked)
            End If

        Catch ex As Exception

            ErrorLogger.Log(ex)

        End Try

    End Sub

    Protected Overridable Overloads Sub OnHeaderClick(ByVal sender As Object, ByVal e As T)

        ' Group events can arrive from worker threads, so the handler re-enters itself
        ' synchronously on the UI thread.
        If InvokeRequired Then
            Invoke(New MethodInvoker(Sub() OnHeaderClick(sender, e)))
            Return
        End If

        Try

            SyncLock _resultList

                ' While another group is selected its events are ignored, but UpdateButtons still
                ' runs.
                If _selectedGroup Is Nothing OrElse _selectedGroup Is sender Then

                    ' The returned string is the row key used to find rows. Nothing skips the
                    ' entry and returns before UpdateButtons.
                    Dim name As String = SetHeaderBackColor(e)

                    If name Is Nothing Then Return

                    ' An added entry creates a row only when no row already has its key, so
                    ' duplicates are dropped. A removed entry deletes every row with that key.
                    If e.IsAdded() Then

                        If Not _resultList.Items.ContainsKey(name) Then
                            Dim item As ListViewItem = SetHeaderTextColor(e)
                            _resultList.Items.Add(item)
                        End If

                    ElseIf _resultList.Items IsNot Nothing AndAlso _resultList.Items.Count > 0 AndAlso _resultList.Items.ContainsKey(name) Then

                        For Each found As ListViewItem In _resultList.Items.Find(name, False)
                            _resultList.RemoveListViewItem(found)
                        Next

                    End If

                End If

                UpdateButtons()

            End SyncLock

        Catch ex As Exception

            ErrorLogger.Log(ex)

        End Try

    End Sub

    Private Sub Group_Selected(ByVal sender As Object, ByVal e As ValueArgs(Of T))

        ShowGroup(CType(sender, CheckGroup(Of T)), e.Values)

    End Sub

    Private Sub ApplyButton_Click(ByVal sender As Object, ByVal e As EventArgs)

        ' Apply is called on every group, whether or not its editor is checked.
        For Each group As CheckGroup(Of T) In Entries
            group.Apply()
        Next

    End Sub

    Private Sub ToggleButton_Click(ByVal sender As Object, ByVal e As EventArgs)

        ' The same button stops a running run and starts an idle one.
        If _running Then
            _running = False
            StopAll()
            Return
        End If

        _running = True
        RunAll()

    End Sub

    Private Sub Group_Finished(ByVal sender As Object, ByVal e As EventArgs)

        If InvokeRequired Then
            Invoke(New MethodInvoker(Sub() Group_Finished(sender, e)))
            Return
        End If

        CheckFinished()

    End Sub

    Private Sub UpdateButtons()

        If InvokeRequired Then
            ' This is posted with BeginInvoke rather than Invoke, so a worker thread calling it
            ' does not wait for the UI thread.
            BeginInvoke(New MethodInvoker(AddressOf UpdateButtons))
            Return
        End If

        Dim count As Integer = 0

        For Each group As CheckGroup(Of T) In Entries
            count += group.CountItems()
        Next

        ApplyButton.Text = ButtonCaption
        ' count sums CountItems over all groups, and the button is enabled only when it is above
        ' zero. At zero the list is also emptied.
        ApplyButton.Enabled = count > 0

        If count = 0 AndAlso _resultList IsNot Nothing Then
            SyncLock _resultList
                _resultList.Items.Clear()
            End SyncLock
        End If

    End Sub

    Private Function AnyChecked() As Boolean

        For Each group As CheckGroup(Of T) In Entries
            If CType(group.GetEditor(), BooleanTweakEdit).Checked Then
                Return True
            End If
        Next

        Return False

    End Function

    Protected Overridable Sub RunAll()

        ' When no editor is checked nothing executes, but OnRunStarted is raised either way.
        If AnyChecked() Then

            ' For each path the current time is stored in PersistentStore before ConfigStore.a is
            ' called with that path.
            For Each path As String In GetPaths()
                PersistentStore.SetValue(Of DateTime)(path, DateTime.Now)
                ConfigStore.a(path)
            Next

            _toggleButton.Text = Localizator.SG.Get(1359, "", New Object() {})

            ' When CanRun is true, Execute runs synchronously here with a Nothing state. Otherwise
            ' it is queued to the thread pool.
            If CanRun() Then
                Execute(Nothing)
            Else
                ThreadPool.QueueUserWorkItem(AddressOf Execute)
            End If

        End If

        OnRunStarted()

    End Sub

    Private Sub Execute(ByVal state As Object)

        ' On the background path the editors are disabled through the UI thread, so groups can't
        ' be toggled mid-run.
        If Not CanRun() Then
            BeginInvoke(New MethodInvoker(Sub()
                                              For Each group As CheckGroup(Of T) In Entries
                                                  group.GetEditor().Enabled = False
                                              Next
                                          End Sub))
        End If

        ' Every checked group is prepared before any group starts.
        For Each group As CheckGroup(Of T) In Entries
            If CType(group.GetEditor(), BooleanTweakEdit).Checked Then
                group.Prepare(True)
            End If
        Next

        For Each group As CheckGroup(Of T) In Entries
            ' A stop from the toggle clears _running, which ends this loop; groups already started
            ' are cancelled by StopAll.
            If Not _running Then Exit For
            If CType(group.GetEditor(), BooleanTweakEdit).Checked Then
                group.Start(CanRun())
            End If
        Next

        ' The editors are re-enabled only on the background path, matching the disable step above.
        If Not CanRun() Then
            BeginInvoke(New MethodInvoker(Sub()
                                              For Each group As CheckGroup(Of T) In Entries
                                                  group.GetEditor().Enabled = True
                                              Next
                                          End Sub))
        End If

        UpdateButtons()

    End Sub

    Private Sub CheckFinished()

        For Each group As CheckGroup(Of T) In Entries
            ' Only when no group reports running is the run complete, so only the last Finished
            ' event resets the toggle and raises OnRunCompleted.
            If group.IsRunning() Then Return
        Next

        _running = False
        ResetToggle()
        OnRunCompleted()

    End Sub

    Private Sub ResetToggle()

        _toggleButton.Text = Localizator.SG.Get(1297, "", New Object() {})

        For Each group As CheckGroup(Of T) In Entries
            group.GetEditor().Enabled = True
        Next

    End Sub

    Private Sub StopAll()

        For Each group As CheckGroup(Of T) In Entries
            ' Every group is cancelled whether or not it was started.
            group.Cancel()
        Next

        ResetToggle()
        UpdateButtons()
        OnRunCompleted()

    End Sub

    Protected Overridable Sub OnRunStarted()
    End Sub

    Protected Overridable Sub OnRunCompleted()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        If _initialized Then StopAll()

        MyBase.Dispose(disposing)

    End Sub

    Private Sub ShowAll_Click(ByVal sender As Object, ByVal e As EventArgs)

        ' When no group is selected this does nothing. Otherwise it clears the selection and
        ' rebuilds the list from all groups.
        If _selectedGroup Is Nothing Then Return

        _selectedGroup = Nothing
        ReloadItems()

    End Sub

    Protected Sub ReloadItems()

        SyncLock _resultList

            _resultList.SuspendLayout()
            _resultList.ClearAllItems()

            ' A selected group shows only its own items. With no selection, each group's items are
            ' appended in Entries order.
            If _selectedGroup IsNot Nothing Then
                _resultList.Items.AddRange(CreateItems(_selectedGroup.Items))
            Else
                For Each group As CheckGroup(Of T) In Entries
                    _resultList.Items.AddRange(CreateItems(group.Items))
                Next
            End If

            _resultList.ResumeLayout()

        End SyncLock

    End Sub

    Protected Function CreateItems(ByVal values As List(Of T)) As ListViewItem()

        ' The array is sized values.Count - 1, so 3 values give indices 0 to 2 and an empty list
        ' gives a zero-length array.
        Dim items(values.Count - 1) As ListViewItem
        Dim index As Integer = 0

        For Each value As T In values
            items(index) = SetHeaderTextColor(value)
            index += 1
        Next

        Return items

    End Function

    Protected Sub ShowGroup(ByVal group As CheckGroup(Of T), ByVal values As List(Of T))

        ' Selecting the group that is already selected returns early, so the list is not rebuilt.
        If _selectedGroup Is group Then Return

        SyncLock _resultList
            _resultList.SuspendLayout()
            _resultList.ClearAllItems()
            _selectedGroup = group
            _resultList.Items.AddRange(CreateItems(values))
            _resultList.ResumeLayout()
        End SyncLock

    End Sub

    Protected Sub New()
    End Sub

End Class
