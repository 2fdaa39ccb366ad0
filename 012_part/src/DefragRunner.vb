Imports System.Threading
Imports HDDObserver.Implementation.DF

''' <summary>
''' Runs a queue of defragmentation jobs on a worker thread and reports their progress.
''' </summary>
Public Class DefragRunner
    Inherits DefragWrapper

    Private currentData As DefragData
    Private currentPath As String
    Private isRunning As Boolean
    Private queuedTasks As DefragTask()
    Private queueId As Integer

    ''' <summary>
    ''' Occurs when the queue of jobs has been processed or stopped.
    ''' </summary>
    Public Event QueueFinished As EventHandler

    ''' <summary>
    ''' Starts processing of the jobs. A running queue is restarted only when its first job has the lowest mode.
    ''' </summary>
    Public Sub StartTasks(ByVal ParamArray tasks As DefragTask())
        ' A call while running is ignored unless the running queue's first job is Level0. In that
        ' case the queue is stopped, waiting for it, and the call repeats with the new jobs.
        If isRunning Then
            If queuedTasks Is Nothing OrElse queuedTasks.Length = 0 OrElse queuedTasks(0).Mode <> SliderLevel.Level0 Then Return
            ' StopQueue clears isRunning, so the repeated call below takes the start branch.
            StopQueue(True)
            StartTasks(tasks)
        Else
            ' Progress state left by the previous queue is cleared before the new jobs start.
            currentPath = Nothing
            currentData = Nothing
            queuedTasks = tasks
            isRunning = True
            queueId += 1
            ThreadPool.QueueUserWorkItem(AddressOf RunTasks, queueId)
        End If
    End Sub

    Private Sub RunTasks(ByVal state As Object)
        ' Jobs run one after another on a thread-pool thread. Each starts only after MyBase.Start
        ' returns for the previous one.
        For Each task As DefragTask In queuedTasks
            RaiseEvent TaskStarting(Me, New DefragTaskEventArgs(task))
            MyBase.Start(task.Path, CInt(task.Mode), task.Priority, task.Weight)
            RaiseEvent TaskFinished(Me, New DefragTaskEventArgs(task))
            ' The stop flag is checked only after a job returns, so TaskFinished is still raised
            ' for the job that was stopped.
            If Not isRunning OrElse CInt(state) <> queueId Then Exit For
        Next
        If CInt(state) = queueId Then
            isRunning = False
            currentPath = Nothing
            currentData = Nothing
        End If
        ' QueueFinished and the task events are raised on the thread-pool thread, so Windows Forms
        ' handlers must marshal to the UI thread.
        RaiseEvent QueueFinished(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Stops the queue if it is running.
    ''' </summary>
    Public Sub StopQueue(ByVal wait As Boolean)
        If isRunning Then
            ' Cleared before stopping the base so RunTasks leaves the loop after the current job
            ' instead of starting the next.
            isRunning = False
            MyBase.Stop(wait)
        End If
    End Sub

    Public Event MessageReceived As EventHandler(Of MessageEventArgs)

    Protected Overrides Sub OnMessage(ByVal message As String, ByVal args As Object())
        RaiseEvent MessageReceived(Me, New MessageEventArgs(message))
    End Sub

    Public Event DataUpdated As EventHandler(Of DefragDataEventArgs)

    Protected Overrides Sub OnDataUpdated(ByVal data As DefragData)
        currentData = data
        RaiseEvent DataUpdated(Me, New DefragDataEventArgs(data))
    End Sub

    Public Event ItemProcessed As EventHandler(Of DefragItemEventArgs2)

    Protected Overrides Sub OnItemProcessed(ByVal index As Integer, ByVal item As DefragItem, ByVal detail As String, ByVal args As Object())
        currentPath = item.Path
        RaiseEvent ItemProcessed(Me, New DefragItemEventArgs2(index, item, detail))
    End Sub

    Public Event FragmentFound As EventHandler(Of FragmentEventArgs)

    Protected Overrides Sub OnFragmentFound(ByVal start As ULong, ByVal length As ULong, ByVal kind As Integer)
        RaiseEvent FragmentFound(Me, New FragmentEventArgs(start, length, CType(kind, SliderStep)))
    End Sub

    Public Event ItemUpdated As EventHandler(Of DefragItemEventArgs)

    Protected Overrides Sub OnItemUpdated(ByVal data As DefragData, ByVal item As DefragItem)
        ' Keeps the first data seen when no data update has arrived yet. A later OnDataUpdated
        ' replaces it.
        If currentData Is Nothing Then currentData = data
        currentPath = item.Path
        RaiseEvent ItemUpdated(Me, New DefragItemEventArgs(data, item))
    End Sub

    Public Event SpaceChanged As EventHandler(Of ClusterStatsEventArgs)

    Protected Overrides Sub OnSpaceChanged(ByVal path As String, ByVal total As ULong, ByVal free As ULong, ByVal used As ULong, ByVal reserved As ULong)
        ' reserved is dropped because ClusterStatsEventArgs carries only total, free and used.
        currentPath = path
        RaiseEvent SpaceChanged(Me, New ClusterStatsEventArgs(total, free, used))
    End Sub

    ''' <summary>
    ''' Occurs before a job of the queue is started.
    ''' </summary>
    Public Event TaskStarting As EventHandler(Of DefragTaskEventArgs)

    ''' <summary>
    ''' Occurs after a job of the queue has finished.
    ''' </summary>
    Public Event TaskFinished As EventHandler(Of DefragTaskEventArgs)

End Class
