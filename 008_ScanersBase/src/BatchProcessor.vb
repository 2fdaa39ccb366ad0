''' <summary>
''' Walks a shared list of scan targets in order. Each enabled target is refreshed, and then every
''' target, enabled or not, is removed from the list and passed to DoHandleEvent and DoStepHandled.
''' </summary>
Friend Class BatchProcessor(Of T1 As {EventArgs, IScanTarget})
    Inherits EntryScannerBase(Of T1)

    Private moEvents As List(Of T1)

    Public Sub New(ByVal aEvents As List(Of T1))
        moEvents = aEvents
        mbBreakOnError = False
    End Sub

    Protected Overrides Sub Execute()
        DoStopInternal()
    End Sub

    Private Sub DoStopInternal()
        Dim ev As T1
        Try
            ' The loop runs over a copy, so removing items from moEvents inside it is allowed.
            ' Removing items while enumerating the list itself would throw. moEvents is the
            ' caller's own list, so each removal is visible to the caller.
            Dim events(moEvents.Count - 1) As T1
            moEvents.CopyTo(events)
            For Each ev In events
                If ev.GetIsEnabled() Then
                    Try
                        ev.Refresh()
                    Catch ex As AbortException
                        Throw
                    Catch exp As Exception
                        ErrorLogger.HandleException(exp)
                    End Try
                End If
                moEvents.Remove(ev)
                MyBase.DoHandleEvent(ev)
                DoStepHandled()
            Next
        Catch ex As AbortException
            Throw
        Catch exp As Exception
            ErrorLogger.HandleException(exp)
        End Try
    End Sub
End Class
