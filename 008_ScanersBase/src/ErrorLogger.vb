''' <summary>
''' Records the errors the scanners catch and go on from: the exception text goes to the trace
''' listeners of the process.
''' </summary>
Friend Module ErrorLogger

	Public Sub LogError(ByVal ex As Exception)
		System.Diagnostics.Trace.TraceError(ex.ToString())
	End Sub

	Public Sub LogException(ByVal ex As Exception)
		LogError(ex)
	End Sub

End Module
