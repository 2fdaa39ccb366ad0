''' <summary>
''' How hard one disk of this machine works (SummaryPanel shows it): its read and write rates and the
''' share of time it was busy, from the counters of /proc/diskstats over the last refresh of the
''' hardware catalogue.
''' </summary>
Public Class SummarySource

    Friend ReadOnly Device As String
    Private m_name As String
    Friend ReadRate, WriteRate, Busy As Single
    Friend LastCounters As Long()
    Friend LastTime As DateTime

    Public Sub New(ByVal device As String)
        Me.Device = device
        m_name = device
    End Sub

    ''' <summary>Renames the disk (SummaryPanel puts the translated words in).</summary>
    Public Sub a(ByVal name As String)
        m_name = name
    End Sub

    ''' <summary>Name of the disk.</summary>
    Public Function c() As String
        Return m_name
    End Function

    ''' <summary>Read rate, in MB/s.</summary>
    Public Function a() As Single
        Return ReadRate
    End Function

    ''' <summary>Write rate, in MB/s.</summary>
    Public Function b() As Single
        Return WriteRate
    End Function

    ''' <summary>Time the disk was busy, in percent.</summary>
    Public Function d() As Single
        Return Busy
    End Function

End Class
