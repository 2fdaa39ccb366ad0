''' <summary>
''' The usage report the background check sends to the vendor's statistics service. That service
''' cannot be reached from here, so the report is written to the program's log instead.
''' </summary>
Public Class UsageReporter

    Private ReadOnly m_fields As Object()

    Public Sub New(ByVal id As String, ByVal registered As Boolean, ByVal pending As String, ByVal edition As String, ByVal system As String, ByVal build As String)
        m_fields = New Object() {id, registered, pending, edition, system, build}
    End Sub

    ''' <summary>Sends the report.</summary>
    Public Sub b()
        ErrorLogger.Log("usage: " & String.Join("; ", m_fields))
    End Sub

End Class
