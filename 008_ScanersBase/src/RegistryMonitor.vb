''' <summary>
''' Runs a subclass's Execute body on the caller's thread, on a dedicated background thread or on
''' the thread pool, with cooperative cancellation through a shared running flag that CheckRunning
''' turns into an AbortSignal. RegistryProbeBase builds on it with locked registry key checks and
''' EnqueueProbeItem. EnqueueProbeItem reports each non-excluded hit as a flagged ProbeResult
''' through ItemReported, and throws an AbortSignal with LimitReached once a per-instance count
''' passes a random limit. RunWorker catches that signal and sets the status, then always
''' unregisters the worker, clears the flag and raises Stopped. ProbeResult carries one hit, and its
''' RunCheck adds the path and key to the exclusion list so later reports of that pair are skipped.
''' </summary>
Public MustInherit Class WorkerBase(Of TItem As EventArgs)
    Implements IReportingWorker(Of TItem), IWorker
    ''' <summary>
    ''' When True, an asynchronous Start queues RunWorker on the thread pool instead of creating its
    ''' own thread.
    ''' </summary>
    Protected UseThreadPool As Boolean
    Private _running As Boolean
    Private _workerThread As Threading.Thread
    Protected Status As String
    Public Event Stopped As EventHandler Implements IReportingWorker(Of TItem).Stopped
    Public Event Finished As EventHandler Implements IReportingWorker(Of TItem).Finished
    Public Event ItemReported As EventHandler(Of TItem)
    Protected MustOverride Sub Execute()
    ''' <summary>
    ''' Stores the text under a lock on this instance, then raises Finished; an exception from a
    ''' Finished handler is logged rather than passed to the caller.
    ''' </summary>
    Protected Sub SetStatus(ByVal statusText As String)
        Try
            SyncLock Me
                Status = statusText
            End SyncLock
            RaiseEvent Finished(Me, EventArgs.Empty)
        Catch Ex As Exception
            ErrorLogger.Log(Ex)
        End Try
    End Sub
    Public Function GetStatus() As String Implements IReportingWorker(Of TItem).GetStatus
        Return Status
    End Function
    ''' <summary>
    ''' Sets the running flag before any work begins so CheckRunning inside Execute sees True. With
    ''' runAsync False, RunWorker runs on the caller's thread, and Stopped has already been raised
    ''' by the time Start returns.
    ''' </summary>
    Public Sub Start(ByVal runAsync As Boolean) Implements IReportingWorker(Of TItem).Start
        _running = True
        If runAsync Then
            If UseThreadPool Then
                Threading.ThreadPool.QueueUserWorkItem(AddressOf RunWorker)
            Else
                Dim workerThread As New Threading.Thread(AddressOf RunWorker)
                workerThread.IsBackground = True
                workerThread.Priority = Threading.ThreadPriority.Normal
                workerThread.Start()
            End If
        Else
            RunWorker(Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Only clears the flag. The worker ends the next time Execute calls CheckRunning, so an
    ''' Execute that never calls it runs to completion.
    ''' </summary>
    Public Sub [Stop]() Implements IReportingWorker(Of TItem).[Stop]
        _running = False
    End Sub
    Public Function IsRunning() As Boolean Implements IReportingWorker(Of TItem).IsRunning
        Return _running
    End Function
    Public Sub SetRunning(ByVal running As Boolean) Implements IReportingWorker(Of TItem).SetRunning
        _running = running
    End Sub
    ''' <summary>
    ''' The state argument is ignored; it is there to match the thread pool and thread start
    ''' delegate signatures. Exceptions other than AbortSignal are not caught here, but the Finally
    ''' block still unregisters, clears the flag and raises Stopped.
    ''' </summary>
    Protected Sub RunWorker(ByVal state As Object)
        Const StringId = 16
        Try
            _workerThread = Threading.Thread.CurrentThread
            WorkerRegistry.Register(Me)
            Execute()
            SetStatus([Module].DecodeString("", StringId))
        Catch HX As AbortSignal
            If HX.LimitReached Then
                SetStatus([Module].DecodeString("", StringId))
            Else
                SetStatus([Module].DecodeString("", StringId))
            End If
        Finally
            WorkerRegistry.Unregister(Me)
            _workerThread = Nothing
            _running = False
            RaiseEvent Stopped(Me, EventArgs.Empty)
        End Try
    End Sub
    ''' <summary>
    ''' Called from Execute as a cancellation point; Sleep(0) gives up the rest of the time slice so
    ''' other threads can run.
    ''' </summary>
    Protected Sub CheckRunning()
        If Not _running Then Throw New AbortSignal
        System.Threading.Thread.Sleep(0)
    End Sub
    Public Sub Report(ByVal item As TItem)
        RaiseEvent ItemReported(Me, item)
    End Sub
End Class
Public MustInherit Class RegistryProbeBase
    Inherits WorkerBase(Of ProbeResult)
    Protected BaseKeyPath As String
    Protected ValueName As String
    Protected RootKey As Microsoft.Win32.RegistryKey
    Private _probeCount, _probeLimit As Integer
    ''' <summary>
    ''' Seeded from the current millisecond, so instances created within the same millisecond get
    ''' the same sequence.
    ''' </summary>
    Private ReadOnly _random As New Random(System.DateTime.Now.Millisecond)
    ''' <summary>
    ''' Picks the limit lazily on the first call. Random.Next(25) gives 0 to 24, so the limit is 20
    ''' to 44, and it stays fixed for the life of the instance because nothing sets it back to zero.
    ''' </summary>
    Public Function NextDelay() As Integer
        If _probeLimit = 0 Then _probeLimit = 20 + _random.Next(25)
        Return _probeLimit
    End Function
    Protected Function ScanKeyEmptyValue(ByVal parentKey As Microsoft.Win32.RegistryKey, ByVal subKeyName As String) As Boolean
        ' Locking on the type serializes these checks across every probe instance and thread.
        SyncLock GetType(RegistryProbeBase)
            Try
                Using subKey As Microsoft.Win32.RegistryKey = parentKey.OpenSubKey(subKeyName, False)
                    ' True only for an existing key with no subkeys, fewer than two values, an
                    ' empty or missing default value and no named value. For example, a key
                    ' holding one value named Foo passes the first checks and returns False in the
                    ' loop.
                    If subKey IsNot Nothing AndAlso subKey.SubKeyCount = 0 Then
                        If subKey.ValueCount >= 2 Then Return False
                        If Not subKey.GetValue("", "") = "" Then Return False
                        For Each entryName As String In subKey.GetValueNames()
                            If entryName <> "" Then Return False
                        Next
                        Return True
                    End If
                End Using
            Catch Avx As AbortSignal
                Throw
            Catch Ex As Exception
                ErrorLogger.Log(Ex)
            End Try
            Return False
        End SyncLock
    End Function
    Protected Function ScanKeyNullValue(ByVal parentKey As Microsoft.Win32.RegistryKey, ByVal subKeyName As String) As Boolean
        SyncLock GetType(RegistryProbeBase)
            Try
                Dim subKey As Microsoft.Win32.RegistryKey = parentKey.OpenSubKey(subKeyName, False)
                If subKey Is Nothing Then Return False
                ' Unlike ScanKeyEmptyValue, subkeys are not counted, and the default value must be
                ' absent rather than merely empty, so a key whose only value is an empty-string
                ' default returns False.
                If subKey.ValueCount < 2 AndAlso subKey.GetValue("", Nothing) Is Nothing Then
                    For Each entryName As String In subKey.GetValueNames()
                        If entryName <> "" Then Return False
                    Next
                    Return True
                End If
            Catch Avx As AbortSignal
                Throw
            Catch Ex As Exception
                ErrorLogger.Log(Ex)
            End Try
            Return False
        End SyncLock
    End Function
    ''' <summary>
    ''' Same as EnqueueProbeItem with no extra text.
    ''' </summary>
    Protected Sub EnqueueProbe(ByVal itemPath As String, ByVal itemKey As String, ByVal itemValue As String, ByVal itemDetail As String, ByVal itemHint As String)
        Me.EnqueueProbeItem(itemPath, itemKey, itemValue, itemDetail, itemHint, Nothing)
    End Sub
    Protected Sub EnqueueProbeItem(ByVal itemPath As String, ByVal itemKey As String, ByVal itemValue As String, ByVal itemDetail As String, ByVal itemHint As String, ByVal itemExtra As String)
        ' Counts every call, excluded or not. With a limit of 30, the 31st call resets the count
        ' and throws, so that item is never reported and RunWorker ends the run.
        _probeCount += 1
        If _probeCount > NextDelay() Then
            _probeCount = 0
            Dim Avx As New AbortSignal
            Avx.LimitReached = True

            Throw Avx
        End If

        ' Pairs added by ProbeResult.RunCheck are skipped here but still count toward the limit.
        If Not ExclusionList.IsExcluded(itemPath, itemKey) Then

            Dim htm As New ProbeResult(itemPath, itemKey, itemValue, itemDetail, itemHint, itemExtra)
            htm.Flagged = True
            Me.Report(htm)
        End If
    End Sub
End Class
Partial Public Class ProbeResult
    Inherits EventArgs
    Implements IWorkItem, Interfaces.IBooleanTweaker
    Private _hint As String
    ''' <summary>
    ''' Items start enabled and visible.
    ''' </summary>
    Private _enabled As Boolean = True
    Public Flagged As Boolean
    Private _visible As Boolean = True
    Private _path As String
    Private _key As String
    Private _extra As String
    Private _detail As String
    Private _value As String
    Public Sub New(ByVal itemPath As String, ByVal itemKey As String, ByVal itemValue As String, ByVal itemDetail As String, ByVal itemHint As String, ByVal itemExtra As String)
        _path = itemPath
        _key = itemKey
        _value = itemValue
        _detail = itemDetail
        _hint = itemHint
        _extra = itemExtra
    End Sub
    Public Function GetHint() As String
        Return _hint
    End Function
    Public Function GetPath() As String
        Return _path
    End Function
    Public Function GetKey() As String
        Return _key
    End Function
    Public Function GetValue() As String
        Return _value
    End Function
    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' Maps the tweaker's Boolean value onto the enabled flag.
    ''' </summary>
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return IsEnabled()
        End Get
        Set(ByVal newValue As Boolean)
            SetEnabled(newValue)
        End Set
    End Property
    ''' <summary>
    ''' The getter calls discard their results. The effect is to add this path and key to the
    ''' exclusion list, then pause for 50 ms.
    ''' </summary>
    Public Sub RunCheck() Implements IWorkItem.RunCheck
        GetPath() : GetKey() : GetValue() : ExclusionList.AddExclusion(_path, _key) : Threading.Thread.Sleep(50)
    End Sub
    Public Function IsEnabled() As Boolean Implements IWorkItem.IsEnabled
        Return _enabled
    End Function
    Public Sub SetEnabled(ByVal enabled As Boolean) Implements IWorkItem.SetEnabled
        _enabled = enabled
    End Sub
    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            ' Joins path, key, value and detail with the same decoded separator between each; the
            ' hint and the extra text are left out.
            Return _path + [Module].DecodeString("", 8) + _key + [Module].DecodeString("", 8) + _value + [Module].DecodeString("", 8) + _detail
        End Get
    End Property
    Public Function GetName() As String Implements IWorkItem.GetName
        Return BuildName()
    End Function
    Public Function IsVisible() As Boolean Implements IWorkItem.IsVisible
        Return _visible
    End Function
    Public Sub SetVisible(ByVal visible As Boolean) Implements IWorkItem.SetVisible
        _visible = visible
    End Sub
End Class
