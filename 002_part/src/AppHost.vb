''' <summary>
''' What a screen's job asks of the program around it: the views to refresh once a job has ended, so that
''' every screen shows what the job changed.
''' </summary>
Public Module AppHost

    Private ReadOnly s_refreshers As New List(Of MethodInvoker)

    ''' <summary>Keeps a view's refresh; it is run each time a job ends.</summary>
    Public Sub Invoke(ByVal refresh As MethodInvoker)
        s_refreshers.Add(refresh)
    End Sub

    ''' <summary>A job has ended: the kept refreshes run.</summary>
    Public Sub EndProgress()
        For Each refresh As MethodInvoker In s_refreshers
            refresh()
        Next
    End Sub

End Module
