Imports System.Threading
Imports HDDObserver.Implementation.DF

''' <summary>
''' Runs queued defragmenting jobs and reports their progress
''' </summary>
Public Class DefragWatcher
Inherits DefragWrapper

    Private _currentData As DefragData
    Private _lastPath As String
    Private _isRunning As Boolean
    Private _runId As Integer

    ''' <summary>
    ''' List of items to defragment
    ''' </summary>
    Private _jobs As DefragJob()

    Private Shared _instance As DefragWatcher

    ''' <summary>
    ''' Gets the last defrag data
    ''' </summary>
    Public ReadOnly Property CurrentData() As DefragData
        Get
            Return _currentData
        End Get
    End Property

    ''' <summary>
    ''' Gets the current defragmenting item
    ''' </summary>
    Public ReadOnly Property LastPath() As String
        Get
            Return _lastPath
        End Get
    End Property

    ''' <summary>
    ''' Is progress active or not
    ''' </summary>
    Public ReadOnly Property IsRunning() As Boolean
        Get
            Return _isRunning
        End Get
    End Property

    ''' <summary>
    ''' Gets the shared instance
    ''' </summary>
    Public Shared ReadOnly Property GetInstance() As DefragWatcher
        Get
            If _instance Is Nothing Then
                _instance = New DefragWatcher()
            End If
            Return _instance
        End Get
    End Property

    ''' <summary>
    ''' Defragmenting is complete
    ''' </summary>
    Public Event Complete As EventHandler

    ''' <summary>
    ''' Defragment scan progress changed
    ''' </summary>
    Public Event ActionChanged As EventHandler(Of TextEventArgs)

    ''' <summary>
    ''' Defrag data analyzed
    ''' </summary>
    Public Event Analyzed As EventHandler(Of DefragDataEventArgs)

    ''' <summary>
    ''' Current item changed
    ''' </summary>
    Public Event CurrentItemChanged As EventHandler(Of DefragItemEventArgs)

    ''' <summary>
    ''' Drive space query result
    ''' </summary>
    Public Event DriveSpaceQueried As EventHandler(Of DiskItemEventArgs)

    ''' <summary>
    ''' Defragmenting item analyzed
    ''' </summary>
    Public Event ItemAnalyzed As EventHandler(Of DefragDataItemEventArgs)

    ''' <summary>
    ''' Disk space changed
    ''' </summary>
    Public Event DiskSpaceChanged As EventHandler(Of DiskSpaceEventArgs)

    ''' <summary>
    ''' A job is about to start
    ''' </summary>
    Public Event JobStarting As EventHandler(Of DefragJobEventArgs)

    ''' <summary>
    ''' A job has been run
    ''' </summary>
    Public Event JobStarted As EventHandler(Of DefragJobEventArgs)

    ''' <summary>
    ''' Starts defragmenting the given jobs
    ''' </summary>
    Public Sub QueueJobs(ByVal ParamArray items As DefragJob())
        If Not _isRunning Then
            _lastPath = Nothing
            _currentData = Nothing
            _jobs = items
            _isRunning = True
            _runId += 1
            ThreadPool.QueueUserWorkItem(AddressOf Run, _runId)
        ElseIf _jobs IsNot Nothing AndAlso _jobs(0).Strategy = RunMode.Option0 Then
            StopRunning(True)

            QueueJobs(items)
        End If
    End Sub

    ''' <summary>
    ''' Runs the queued jobs one after another
    ''' </summary>
    ''' <param name="obj"></param>
    Private Sub Run(ByVal obj As Object)
        For Each i As DefragJob In _jobs
            RaiseEvent JobStarting(Me, New DefragJobEventArgs(i))

            MyBase.Start(i.Path, CInt(i.Strategy), i.Priority, i.Size)

            RaiseEvent JobStarted(Me, New DefragJobEventArgs(i))

            If Not _isRunning OrElse CInt(obj) <> _runId Then
                Exit For
            End If
        Next

        If CInt(obj) = _runId Then
            _isRunning = False
            _lastPath = Nothing
            _currentData = Nothing
            RaiseEvent Complete(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Stops defragmenting
    ''' </summary>
    Public Sub StopRunning(ByVal waitexit As Boolean)
        If _isRunning Then
            _isRunning = False

            MyBase.Stop(waitexit)
        End If
    End Sub

    ''' <summary>
    ''' Fires defragment scan progress changed
    ''' </summary>
    ''' <param name="dqAction"></param>
    ''' <param name="args"></param>
    Protected Overrides Sub OnMessage(ByVal dqAction As String, ByVal args As Object())
        RaiseEvent ActionChanged(Me, New TextEventArgs(dqAction))
    End Sub

    ''' <summary>
    ''' Fires defrag data analyzed
    ''' </summary>
    Protected Overrides Sub OnAnalyzed(ByVal data As DefragData)
        _currentData = data
        RaiseEvent Analyzed(Me, New DefragDataEventArgs(data))
    End Sub

    ''' <summary>
    ''' Fires current item changed
    ''' </summary>
    ''' <param name="val"></param>
    ''' <param name="cur"></param>
    ''' <param name="text"></param>
    ''' <param name="args"></param>
    Protected Overrides Sub OnItemStatus(ByVal val As Integer, ByVal cur As DefragItem, ByVal text As String, ByVal args As Object())
        _lastPath = cur.Path
        RaiseEvent CurrentItemChanged(Me, New DefragItemEventArgs(val, cur, text))
    End Sub

    ''' <summary>
    ''' Fires drive space query result
    ''' </summary>
    Protected Overrides Sub OnMoveProgress(ByVal totb As ULong, ByVal freeb As ULong, ByVal driveType As Integer)
        RaiseEvent DriveSpaceQueried(Me, New DiskItemEventArgs(totb, freeb, CType(driveType, SlotIndex)))
    End Sub

    ''' <summary>
    ''' Fires defragmenting item analyzed
    ''' </summary>
    Protected Overrides Sub OnItemAnalyzed(ByVal data As DefragData, ByVal item As DefragItem)
        If _currentData Is Nothing Then
            _currentData = data
        End If
        _lastPath = item.Path
        RaiseEvent ItemAnalyzed(Me, New DefragDataItemEventArgs(data, item))
    End Sub

    ''' <summary>
    ''' Fires disk space changed
    ''' </summary>
    ''' <param name="APath"></param>
    ''' <param name="Left"></param>
    ''' <param name="Right"></param>
    ''' <param name="Current"></param>
    ''' <param name="Required"></param>
    Protected Overrides Sub OnDiskSpace(ByVal APath As String, ByVal Left As ULong, ByVal Right As ULong, ByVal Current As ULong, ByVal Required As ULong)
        _lastPath = APath
        RaiseEvent DiskSpaceChanged(Me, New DiskSpaceEventArgs(Left, Right, Current))
    End Sub

End Class
