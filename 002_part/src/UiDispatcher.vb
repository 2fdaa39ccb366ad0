''' <summary>Runs a piece of work on the window thread: through the first open form when called from another thread, else at once.</summary>
Public Module UiDispatcher

    Public Sub b(ByVal work As MethodInvoker)
        Dim owner As Form = If(Application.OpenForms.Count > 0, Application.OpenForms(0), Nothing)
        If owner IsNot Nothing AndAlso owner.InvokeRequired Then
            owner.Invoke(work)
        Else
            work()
        End If
    End Sub

End Module
