''' <summary>
''' Scope.None as Priority lets a later StartJobs replace a queue that starts with this job.
''' </summary>
Public Class DefragJob

    Public Rate As Double
    Public Priority As Scope
    Public Path As String
    ''' <summary>
    ''' Stays 100 unless the four-argument constructor is used.
    ''' </summary>
    Public Limit As Integer = 100

    Public Sub New(ByVal jobPath As String, ByVal jobPriority As Scope, ByVal jobRate As Double)
        Me.Path = jobPath
        Me.Priority = jobPriority
        Me.Rate = jobRate
    End Sub

    Public Sub New(ByVal jobPath As String, ByVal jobPriority As Scope, ByVal jobRate As Double, ByVal jobLimit As Integer)
        Me.Path = jobPath
        Me.Priority = jobPriority
        Me.Rate = jobRate
        Me.Limit = jobLimit
    End Sub

End Class
