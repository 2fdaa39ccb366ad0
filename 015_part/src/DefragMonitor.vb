Imports HDDObserver.Implementation.DF

''' <summary>
''' Shared service reached through GetInstance. It runs the queued jobs one after another on a
''' thread-pool thread, so every event below is raised on that thread.
''' </summary>
Public Class DefragMonitor
    Inherits DefragWrapper

    Private df As DefragData
    Private cPath As String

    Private isWorking As Boolean
    Private runId As Integer

    Private Shared instance As DefragMonitor

    Public ReadOnly Property GetLastData() As DefragData
        Get
            Return Me.df
        End Get
    End Property

    Public ReadOnly Property GetLastPath() As String
        Get
            Return Me.cPath
        End Get
    End Property

    Public ReadOnly Property IsRunning() As Boolean
        Get
            Return Me.isWorking
        End Get
    End Property

    Public Event Stopped As EventHandler

    Private opPaths() As DefragJob

    Public Sub StartJobs(ByVal ParamArray ops() As DefragJob)
        If Me.isWorking Then
            ' A running queue is replaced only when its first job has Priority Scope.None. In
            ' every other case this call returns without starting ops.
            If Me.opPaths IsNot Nothing AndAlso Me.opPaths(0).Priority = Scope.None Then
                ' StopJobs clears isWorking, so the recursive call takes the start path below.
                Me.StopJobs(True)
                Me.StartJobs(ops)
            End If

            Exit Sub
        End If

        ' Clear the previous queue's results so GetLastData and GetLastPath don't report them for
        ' the new queue.
        Me.cPath = Nothing
        Me.df = Nothing

        Me.opPaths = ops
        Me.isWorking = True
        Me.runId += 1
        System.Threading.ThreadPool.QueueUserWorkItem(AddressOf Me.StartDefrag, Me.runId)
    End Sub

    Private Sub StartDefrag(ByVal op As Object)
        For Each cur As DefragJob In Me.opPaths
            RaiseEvent JobStarting(Me, New JobEventArgs(cur))
            MyBase.Start(cur.Path, CInt(cur.Priority), cur.Limit, cur.Rate)
            RaiseEvent JobStarted(Me, New JobEventArgs(cur))

            ' StopJobs clears isWorking, and a new queue changes runId, so the jobs after the current
            ' one are skipped.
            If Not Me.isWorking OrElse CInt(op) <> Me.runId Then
                Exit For
            End If
        Next

        ' This reset runs both when the queue finishes and when it is stopped, and Stopped follows
        ' in both cases; a queue replaced by a newer one leaves both to that one.
        If CInt(op) = Me.runId Then
            Me.isWorking = False
            Me.cPath = Nothing
            Me.df = Nothing

            RaiseEvent Stopped(Me, EventArgs.Empty)
        End If
    End Sub

    Public Sub StopJobs(ByVal WaitForStop As Boolean)
        If Not Me.isWorking Then
            Exit Sub
        End If

        Me.isWorking = False

        MyBase.Stop(WaitForStop)
    End Sub

    Public Event StatusMessage As EventHandler(Of TextEventArgs)

    Protected Overrides Sub OnStatusChanged(ByVal msg As String, ByVal arg() As Object)
        RaiseEvent StatusMessage(Me, New TextEventArgs(msg))
    End Sub

    Public Event DataReady As EventHandler(Of DefragDataEventArgs)

    Protected Overrides Sub OnDataReady(ByVal data As DefragData)
        Me.df = data

        RaiseEvent DataReady(Me, New DefragDataEventArgs(data))
    End Sub

    Public Event DefragInProgress As EventHandler(Of DefragItemEventArgs)

    Protected Overrides Sub OnItemError(ByVal step_ As Integer, ByVal item As DefragItem, ByVal msg As String, ByVal args() As Object)
        Me.cPath = item.Path

        RaiseEvent DefragInProgress(Me, New DefragItemEventArgs(step_, item, msg))
    End Sub

    Public Event MovementInProgress As EventHandler(Of ExtentEventArgs)

    Protected Overrides Sub OnProgress(ByVal pos As ULong, ByVal length As ULong, ByVal movReason As Integer)
        ' movReason is cast to ColorCategory as it is, with no range check.
        RaiseEvent MovementInProgress(Me, New ExtentEventArgs(pos, length, CType(movReason, ColorCategory)))
    End Sub

    Public Event ItemDone As EventHandler(Of DefragPairEventArgs)

    Protected Overrides Sub OnItemDone(ByVal data As DefragData, ByVal item As DefragItem)
        ' Keep data already stored by OnDataReady and only fill the gap.
        If Me.df Is Nothing Then
            Me.df = data
        End If

        Me.cPath = item.Path

        RaiseEvent ItemDone(Me, New DefragPairEventArgs(data, item))
    End Sub

    Public Event CurrentClusterChanged As EventHandler(Of ByteCountEventArgs)

    Protected Overrides Sub OnMoved(ByVal path As String, ByVal pos As ULong, ByVal length As ULong, ByVal total_len As ULong, ByVal item_length As ULong)
        Me.cPath = path

        RaiseEvent CurrentClusterChanged(Me, New ByteCountEventArgs(pos, length, total_len))
    End Sub

    Public Shared ReadOnly Property GetInstance() As DefragMonitor
        Get
            If instance Is Nothing Then
                instance = New DefragMonitor()
            End If

            Return instance
        End Get
    End Property

    Public Event JobStarting As EventHandler(Of JobEventArgs)

    Public Event JobStarted As EventHandler(Of JobEventArgs)

End Class
