' Shows one list row per entry returned by CacheItemStore.a(), each with a check editor, a total
' progress bar, a step label and a step progress bar embedded in it, and runs DefragTask queues
' for the checked rows through a DefragRunner. A start, either from a button or from StartRun,
' builds the task list and hands it to the runner. A 50 ms timer then polls the runner's counters
' to refresh elapsed time and the current row. Runner events are marshalled onto the UI thread:
' they track which row is current, draw fragment frames and reset the form when the queue
' finishes. m_isDefragRunning decides whether a button click starts or stops, and the rows must
' exist (after HandleCreated) before any start can queue tasks.
Imports DevExpress.XtraEditors
Imports DevExpress.LookAndFeel

Public Class DefragForm
    Implements Interfaces.IRunable

#Region "  Variables  "
    ''' <summary>
    ''' One editor per drive row, at the same index as m_driveInfo and the list view rows; it stays
    ''' Nothing until OnCreated has populated the list.
    ''' </summary>
    Private m_defraguiControls As BooleanTweakEdit()
    ''' <summary>
    ''' Row of the task in progress, set from the runner's TaskStarting event through IndexOfKey; -1
    ''' when no row has the task's key, which makes the three row setters below do nothing.
    ''' </summary>
    Private m_currentIndex As Int32
    Private ReadOnly m_manager As DefragRunner
    Private m_driveInfo As CacheItemStore()

    ''' <summary>
    ''' Set while StepProgressResize changes the control's height, so a resize raised by that change
    ''' returns at once instead of recursing.
    ''' </summary>
    Private m_isResizing As Boolean
        ''' <summary>
        ''' Is Defrag Running
        ''' </summary>
    Private m_isDefragRunning As Boolean
    ''' <summary>
    ''' Width-to-height ratio of the step progress control at construction, used to keep its shape
    ''' on resize; a 300 by 100 control gives 3, so a 450-wide control is made 150 tall.
    ''' </summary>
    Private ReadOnly m_ratio As Single
    Private m_startingTime As DateTime

    ''' <summary>
    ''' Ticks every 50 ms while a queue runs; each tick returns early unless m_isDefragRunning is
    ''' set.
    ''' </summary>
    Private ReadOnly updateProgressTimer As Timer
#End Region

#Region "  Constructor  "
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _ui_settingsButton.LookAndFeel.SkinName = ""
        _ui_quickStartButton.LookAndFeel.SkinName = ""
        _ui_startStopButton.LookAndFeel.SkinName = ""
        updateProgressTimer = New Timer With {.Interval = 50}
        AddHandler updateProgressTimer.Tick, AddressOf UpDateTimer
        Me._ui_listView.BackColor = Theme.l
        Me._ui_listView.ForeColor = Theme.o
        ' The drive rows and their embedded controls are built only once the window handle exists,
        ' not here in the constructor.
        AddHandler HandleCreated, AddressOf OnCreated
        AddHandler _ui_quickStartButton.Click, AddressOf OnStartButtonClick
        Me.m_manager = New DefragRunner
        Me.m_manager.ShowDebugMessages = True
        Me.m_manager.ShowDebugLevel = 2

        ' Handlers are bound before InitGui and before any task can start, so no runner event is
        ' missed.
        Me.BindGUIControlsToManagerEvents()
        Me.InitGui()

        ' Taken after InitializeComponent, so the ratio comes from the designer size.
        Me.m_ratio = CSng(Me._ui_stepProgress.Width) / CSng(Me._ui_stepProgress.Height)
    End Sub
#End Region

#Region "  Methods  "
    ''' <summary>
    ''' Locks or unlocks every row's check editor, so the selection cannot change while a queue
    ''' runs.
    ''' </summary>
    Private WriteOnly Property IsControlsEnabled As Boolean
        Set(ByVal value As Boolean)
            For Each control As BooleanTweakEdit In m_defraguiControls
                control.Enabled = value
            Next
        End Set
    End Property
#End Region

#Region " ProgressBar setter/getter "

    Private WriteOnly Property SetStepPercentage As Int32
        Set(ByVal value As Int32)
            ' Column 7 holds the step bar, column 5 the total bar and column 6 the step label,
            ' matching the layout built in PopulateDriveList.
            If Me.m_currentIndex < 0 Then Exit Property

            Dim currentProgressBar As DevExpress.XtraEditors.ProgressBarControl = DirectCast(Me._ui_listView.FindEmbeddedControl(7, Me.m_currentIndex), DevExpress.XtraEditors.ProgressBarControl)
            If currentProgressBar Is Nothing Then Exit Property
            ' Out-of-range values are dropped, not clamped, so the bar keeps its previous
            ' position.
            If value < 0 OrElse value > 100 Then Exit Property

            currentProgressBar.Position = value
        End Set
    End Property

    Private WriteOnly Property SetTotalPercentage As Int32
        Set(ByVal value As Int32)
            If Me.m_currentIndex < 0 Then Exit Property

            Dim currentProgressBar As DevExpress.XtraEditors.ProgressBarControl = DirectCast(Me._ui_listView.FindEmbeddedControl(5, Me.m_currentIndex), DevExpress.XtraEditors.ProgressBarControl)
            If currentProgressBar Is Nothing Then Exit Property
            If value < 0 OrElse value > 100 Then Exit Property

            currentProgressBar.Position = value
        End Set
    End Property

    Private WriteOnly Property SetStepText As String
        Set(ByVal value As String)
            If Me.m_currentIndex < 0 Then Exit Property

            Dim currentProgressBar As Label = DirectCast(Me._ui_listView.FindEmbeddedControl(6, Me.m_currentIndex), Label)
            If currentProgressBar Is Nothing Then Exit Property

            currentProgressBar.Text = value
        End Set
    End Property

#End Region
#Region " Running Engine "
#Region " ExternalIRunable "
    ''' <summary>
    ''' Always starts a Level1 run and does nothing if a run is already going; unlike the buttons,
    ''' it never stops one.
    ''' </summary>
    Public Sub StartRun() Implements Interfaces.IRunable.StartRun
        If Not Me.m_isDefragRunning Then
            Me.StartManager(SliderLevel.Level1)
        End If
    End Sub
#End Region
#Region " Events "
    ''' <summary>
    ''' Toggles: it starts a Level1 run when idle and stops the queue when running.
    ''' </summary>
    Private Sub OnStartButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        If Not Me.m_isDefragRunning Then
            Me.StartManager(SliderLevel.Level1)
        Else
            Me.CleanAfterTimer()
        End If
    End Sub
    ''' <summary>
    ''' Same toggle as the quick button, but it starts a Level3 run.
    ''' </summary>
    Private Sub OnManuallButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        If Not Me.m_isDefragRunning Then
            Me.StartManager(SliderLevel.Level3)
        Else
            Me.CleanAfterTimer()
        End If
    End Sub
    Private Sub OnCreated(ByVal sender As Object, ByVal e As EventArgs)
        Me.m_driveInfo = CacheItemStore.a()
        Me.PopulateDriveList()
    End Sub
#End Region
#Region " Drive List "
    ''' <summary>
    ''' Columns per row: 0 check editor, 1 to 3 text from the drive entry, 4 the ratio c()/g() as a
    ''' percentage with two decimals, 5 total bar, 6 step label, 7 step bar.
    ''' </summary>
    Private Sub PopulateDriveList()
        Me.m_defraguiControls = New BooleanTweakEdit(Me.m_driveInfo.Length - 1) {}
        For drive As Int32 = 0 To Me.m_driveInfo.Length - 1
            Me.m_defraguiControls(drive) = New BooleanTweakEdit()
            Me.m_defraguiControls(drive).Tweak = New BooleanTweaker("" & drive, True)
            Me.m_defraguiControls(drive).Text = String.Empty

            Dim subItems As String() = New String() {"", _
                Me.m_driveInfo(drive).d(), _
                Me.m_driveInfo(drive).f(), _
                Me.m_driveInfo(drive).e(), _
                FormatNumber(Me.m_driveInfo(drive).c() / Me.m_driveInfo(drive).g() * 100.0, 2), _
                "", _
                "", _
                ""}
            Dim item As New ListViewItem(subItems)
            ' The row key is what OnItemProcessed looks up with IndexOfKey(e.Task.Path) to find
            ' the current row.
            item.Name = Me.m_driveInfo(drive).d()
            Me._ui_listView.Items.Add(item)
            Me._ui_listView.AddEmbeddedControl(Me.m_defraguiControls(drive), 0, drive)

            Dim progressBar As New DevExpress.XtraEditors.ProgressBarControl()
            progressBar.LookAndFeel.SetStyle(LookAndFeelStyle.Skin, False, False, "")
            progressBar.Properties.ShowTitle = True
            Me._ui_listView.AddEmbeddedControl(progressBar, 5, drive)

            Dim stepLabel As New Label()
            stepLabel.ForeColor = Theme.o
            stepLabel.BackColor = Theme.l
            stepLabel.TextAlign = ContentAlignment.MiddleCenter
            ' Step 7 yields an empty description, so each label starts blank.
            stepLabel.Text = LoadStepDescription(7)
            Me._ui_listView.AddEmbeddedControl(stepLabel, 6, drive)

            progressBar = New DevExpress.XtraEditors.ProgressBarControl()
            progressBar.LookAndFeel.SetStyle(LookAndFeelStyle.Skin, False, False, "")
            progressBar.Properties.ShowTitle = True
            Me._ui_listView.AddEmbeddedControl(progressBar, 7, drive)
        Next
    End Sub
#End Region
#Region " UpDateTimer "
    Private Sub UpDateTimer(ByVal sender As Object, ByVal e As EventArgs)
        If Not Me.m_isDefragRunning Then Exit Sub
        'update timer

        Dim tTotal As TimeSpan = DateTime.Now - Me.m_startingTime
        ' Whole minutes come from TotalMinutes and the remainder from Seconds; 125 seconds elapsed
        ' gives 2 and 5.
        Dim elapsedTimeMinutes As Int32 = CInt(Math.Truncate(tTotal.TotalMinutes))
        Dim clockSeconds As TimeSpan = DateTime.Now - Me.m_startingTime
        Dim elapsedTimeSeconds As Int32 = clockSeconds.Seconds Mod 60

        Me._ui_estimatedTimeLeft.Text = String.Format(Localizator.SG.Get(1271, ""), elapsedTimeMinutes, elapsedTimeSeconds)

        Me.UpdateStats()
    End Sub
#End Region
#Region " RunningEngine "
    ''' <summary>
    ''' For every checked row with drive data, it queues a task in the chosen mode, plus a second
    ''' Level3 task unless the mode already is Level3; two checked drives in Level1 therefore give
    ''' four tasks.
    ''' </summary>
    Private Sub StartManager(ByVal mode As SliderLevel)
        'Setup Manage Variables
        Me._ui_stepProgress.StartRefresh()
        Dim ItemList As New List(Of DefragTask)
        If Me.m_defraguiControls Is Nothing Then Exit Sub
        For drive As Int32 = 0 To Me.m_defraguiControls.Length - 1
            If Me.m_defraguiControls(drive) Is Nothing Then Continue For
            If Not Me.m_defraguiControls(drive).Checked Then Continue For
            If Me.m_driveInfo Is Nothing Then Continue For
            If Me.m_driveInfo(drive) Is Nothing Then Continue For

            ItemList.Add(New DefragTask(Me.m_driveInfo(drive).d(), mode, Me.m_driveInfo(drive).c() / Me.m_driveInfo(drive).g() * 100.0))
            If mode <> SliderLevel.Level3 Then
                ItemList.Add(New DefragTask(Me.m_driveInfo(drive).d(), SliderLevel.Level3, Me.m_driveInfo(drive).c() / Me.m_driveInfo(drive).g() * 100.0))
            End If
        Next
        ' With no checked drives it returns before the flag, the buttons or the timer change.
        If ItemList.Count <= 0 Then Exit Sub

        'start Manageing There
        PersistentStore.c(Of DateTime)("", DateTime.Now)
        ConfigStore.a("")
        Me.m_startingTime = System.DateTime.Now
        ' The running flag and start time are set before the tasks start and before the timer, so
        ' the first tick already sees a running queue.
        m_isDefragRunning = True
        Me._ui_quickStartButton.Text = Localizator.SG.Get(1272, "")
        Me._ui_startStopButton.Text = Localizator.SG.Get(1273, "")
        Me.m_manager.StartTasks(ItemList.ToArray())
        Me.updateProgressTimer.Start()
        IsControlsEnabled = False

        ' The button for the other mode is disabled; the one that started the run stays enabled
        ' and now acts as stop.
        If mode <> SliderLevel.Level3 Then
            Me._ui_startStopButton.Enabled = False
        Else
            Me._ui_quickStartButton.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Disables both buttons and clears the running flag before asking the runner to stop; the
    ''' buttons are re-enabled only in OnDefragFinished, and timer ticks do nothing once the flag is
    ''' false.
    ''' </summary>
    Private Sub CleanAfterTimer()
        Me._ui_totalProgress.Text = ""
        Dim stopText As String = Localizator.SG.Get(1274, "")
        Me._ui_quickStartButton.Text = stopText
        Me._ui_startStopButton.Text = stopText
        Me._ui_quickStartButton.Enabled = False
        Me._ui_startStopButton.Enabled = False
        Me.m_isDefragRunning = False
        Me.m_manager.StopQueue(False)
    End Sub
    ''' <summary>
    ''' Restores idle texts and buttons; SetStepPercentage affects only the row at m_currentIndex.
    ''' </summary>
    Private Sub InitGui()
        Me._ui_quickStartButton.Text = Localizator.SG.Get(1262, "")
        Me._ui_startStopButton.Text = Localizator.SG.Get(1275, "")
        Me._ui_quickStartButton.Enabled = True
        Me._ui_startStopButton.Enabled = True

        Me.SetStepPercentage = 0
        Me._ui_estimatedTimeLeft.Text = String.Format(Localizator.SG.Get(1276, ""))
        Me.Label3.Text = Localizator.SG.Get(1277, "")
        Me._ui_currentItem.Text = Localizator.SG.Get(1278, "")

        Me._ui_stepProgress.ResetCells()
    End Sub
#End Region
#Region " Bind on EventHandlers "

    ''' <summary>
    ''' Of the nine runner events bound here, four go to the empty shared handlers below.
    ''' </summary>
    Private Sub BindGUIControlsToManagerEvents()
        With Me.m_manager
            AddHandler .ItemUpdated, AddressOf OnDefragEvent
            AddHandler .DataUpdated, AddressOf OnAnalysisEvent
            AddHandler .SpaceChanged, AddressOf OnInfoEvent
            AddHandler .ItemProcessed, AddressOf OnStepDescriptionChanged
            AddHandler .MessageReceived, AddressOf OnNoticeEvent
            AddHandler .QueueFinished, AddressOf OnDefragFinished
            AddHandler .FragmentFound, AddressOf OnClusterReaded
            AddHandler .TaskStarting, AddressOf OnItemProcessed
            AddHandler .TaskFinished, AddressOf OnCurrentItemIsChanged
        End With
    End Sub

#Region " CurrentItem Changed "
    Private Sub OnCurrentItemIsChanged(ByVal sender As Object, ByVal e As DefragTaskEventArgs)
        ' Runner events can arrive off the UI thread; Invoke re-runs the handler on the UI thread
        ' and waits for it to finish.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(Sub() Me.OnCurrentItemIsChanged(sender, e)))
        Else
            Me.SetStepPercentage = 0
            Me.SetStepText = LoadStepDescription(7)
        End If
    End Sub
#End Region
#Region " Items Processed "
    Private Sub OnItemProcessed(ByVal sender As Object, ByVal e As DefragTaskEventArgs)
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(Sub() Me.OnItemProcessed(sender, e)))
        Else
            Me.m_currentIndex = Me._ui_listView.Items.IndexOfKey(e.Task.Path)
        End If
    End Sub
#End Region
#Region " OnClusterReaded "
    Private Sub OnClusterReaded(ByVal sender As Object, ByVal e As FragmentEventArgs)
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(Sub() Me.OnClusterReaded(sender, e)))
        Else
            ' The frame is drawn against the runner's total cluster count.
            Me._ui_stepProgress.ApplyFrame(e, Me.m_manager.ClustersCount)
        End If
    End Sub
#End Region
#Region " OnDefragFinished "
    Private Sub OnDefragFinished(ByVal sender As Object, ByVal e As EventArgs)
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(Sub() Me.OnDefragFinished(sender, e)))
        Else
            ' Clears the flag and stops the timer first, then unlocks rows and buttons and
            ' restores the idle texts through InitGui.
            Me.m_isDefragRunning = False
            Me.updateProgressTimer.Stop()
            Me._ui_stepProgress.StopRefresh()
            Me.IsControlsEnabled = True
            Me._ui_quickStartButton.Enabled = True
            Me._ui_startStopButton.Enabled = True
            Me.InitGui()
        End If
    End Sub
#End Region
    Private Sub OnStepDescriptionChanged(ByVal sender As Object, ByVal e As DefragItemEventArgs2)
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(Sub() Me.OnStepDescriptionChanged(sender, e)))
        Else
            Me._ui_currentItem.Text = String.Format(Localizator.SG.Get(1280, ""), e.Item.Path, e.Detail)
        End If
    End Sub
#Region " Ignored Events "
    Private Shared Sub OnNoticeEvent(ByVal sender As Object, ByVal e As MessageEventArgs)
    End Sub
    Private Shared Sub OnInfoEvent(ByVal sender As Object, ByVal e As ClusterStatsEventArgs)
    End Sub
    Private Shared Sub OnAnalysisEvent(ByVal sender As Object, ByVal e As DefragDataEventArgs)
    End Sub
    Private Shared Sub OnDefragEvent(ByVal sender As Object, ByVal e As DefragItemEventArgs)
    End Sub
#End Region
#End Region
#End Region
#Region " Main GUI Design "
    ''' <summary>
    ''' Maps the runner's step number to its description text; case 7 gives an empty text, and any
    ''' unlisted step falls to the default.
    ''' </summary>
    Private Shared Function LoadStepDescription(ByVal e As Int32) As String
        Select Case e
            Case 1
                Return Localizator.SG.Get(1281, "")
            Case 2
                Return Localizator.SG.Get(1282, Localizator.SG.Get(1282, ""))
            Case 3
                Return Localizator.SG.Get(1283, "")
            Case 4
                Return Localizator.SG.Get(1284, "")
            Case 5
                Return Localizator.SG.Get(1285, "")
            Case 6
                Return Localizator.SG.Get(1286, "")
            Case 7
                Return ""
            Case 8
                Return Localizator.SG.Get(1282, Localizator.SG.Get(1282, ""))
            Case Else
                Return Localizator.SG.Get(1287, "")
        End Select
    End Function
#End Region
#Region " Statistic "
    Private Sub UpdateStats()
        Dim percent As Int32
        Dim tempProcent As Int32

        ' The +1 keeps the divisor above zero when stepTodo is 0; 50 done of 99 to do gives 5000 \
        ' 100 = 50, and the result is held between 0 and 99.
        percent = ((Me.m_manager.stepDone * 100) \ (Me.m_manager.stepTodo + 1))
        If percent >= 100 Then percent = 99
        If percent < 0 Then percent = 0
        Me.SetStepPercentage = percent
        Me.SetStepText = LoadStepDescription(Me.m_manager.step)

        Dim currentText As String
        If Me.m_manager.currentItem Is Nothing Then
            currentText = ""
        Else
            currentText = Me.m_manager.currentItem
        End If
        Me._ui_totalProgress.Text = currentText

        'ProgressBar
        Me.Label3.Text = Localizator.SG.Get(1279, "") & Me.m_manager.currentDrive
        ' Fragmented clusters as a share of all clusters, so 250 of 1000 gives 25; it is shown
        ' only once the step percentage is above 5.
        tempProcent = CInt(Fix(Me.m_manager.fragmentedClusters / CSng(Me.m_manager.ClustersCount) * 100.0F))
        If percent > 5 Then
            Me.SetTotalPercentage = tempProcent
        End If
    End Sub
#End Region
#Region " GUI "

    Private Sub StepProgressResize(ByVal sender As Object, ByVal e As EventArgs)
        If Me.m_isResizing Then Return
        Me.m_isResizing = True
        ' Height follows width through the stored ratio, so the control keeps its starting
        ' proportions.
        Me._ui_stepProgress.Height = CInt(Fix(Me._ui_stepProgress.Width / Me.m_ratio))
        Me._ui_stepProgress.Invalidate()
        Me.m_isResizing = False
    End Sub

    ''' <summary>
    ''' Gives the _ui_cBtCProgress column the width left over by the other columns, less 30; an
    ''' 800-wide list whose other columns total 600 sets it to 170.
    ''' </summary>
    Private Sub ResizeColumns(ByVal sender As Object, ByVal e As EventArgs)
        Dim scroll As ColumnHeader = Me._ui_cBtCProgress
        Dim width As Int32

        For Each col As ColumnHeader In Me._ui_listView.Columns
            If col Is scroll Then Continue For
            width += col.Width
        Next

        scroll.Width = (Me._ui_listView.Width - width) - 30
    End Sub

    ''' <summary>
    ''' The legend form is shown modally, so this form waits until it closes.
    ''' </summary>
    Private Sub LaunchSettings(ByVal sender As Object, ByVal e As EventArgs)
        Dim SetForm As New LegendForm
        SetForm.ShowDialog()
    End Sub
#End Region
End Class
