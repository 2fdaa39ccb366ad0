''' <summary>
''' Contains space statistics of the processed volume.
''' </summary>
Public Class ClusterStatsEventArgs
    Inherits EventArgs

    Public Total As ULong
    Public Free As ULong
    Public Used As ULong

    ''' <summary>
    ''' The reserved space reported with these totals is not carried here.
    ''' </summary>
    Public Sub New(ByVal totalValue As ULong, ByVal freeValue As ULong, ByVal usedValue As ULong)
        Total = totalValue
        Free = freeValue
        Used = usedValue
    End Sub

End Class
