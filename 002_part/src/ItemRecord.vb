''' <summary>
''' One disk of this machine with its mounted volumes (RecordDetailPanel shows it). The disk's facts
''' come from the disk layer's SmartReader, the volumes' sizes from System.IO.DriveInfo.
''' </summary>
Public Class ItemRecord

    ''' <summary>
    ''' One mounted volume of the disk (a column of RecordDetailPanel).
    ''' </summary>
    Public Class ItemSummary

        Friend MountPoint As String
        Friend FileSystem As String = ""
        Friend Label As String = ""
        Friend TotalGB, FreeGB As Double

        ''' <summary>Where the volume is mounted (its drive).</summary>
        Public Function b() As String
            Return MountPoint
        End Function

        ''' <summary>Free space, in GB.</summary>
        Public Function f() As Double
            Return FreeGB
        End Function

        ''' <summary>Used space, in GB.</summary>
        Public Function g() As Double
            Return Math.Round(TotalGB - FreeGB, 2)
        End Function

        ''' <summary>Size, in GB.</summary>
        Public Function a() As Double
            Return TotalGB
        End Function

        ''' <summary>Free space, in percent of the size.</summary>
        Public Function e() As Integer
            If TotalGB <= 0 Then Return 0
            Return CInt(Math.Round(FreeGB * 100.0 / TotalGB))
        End Function

        ''' <summary>File system.</summary>
        Public Function d() As String
            Return FileSystem
        End Function

        ''' <summary>Volume label.</summary>
        Public Function c() As String
            Return Label
        End Function

    End Class

    Friend Name As String
    Friend CapacityGB As Double
    Friend Firmware As String = ""
    Friend Model As String = ""
    Friend Serial As String = ""
    Friend TransferMode As String = ""
    Friend Volumes As New List(Of ItemSummary)()

    ''' <summary>Name of the disk (maker and model, or the kernel's name).</summary>
    Public Function d() As String
        Return Name
    End Function

    ''' <summary>Capacity, in GB.</summary>
    Public Function a() As Double
        Return CapacityGB
    End Function

    ''' <summary>Firmware revision.</summary>
    Public Function e() As String
        Return Firmware
    End Function

    ''' <summary>Model.</summary>
    Public Function c() As String
        Return Model
    End Function

    ''' <summary>Serial number.</summary>
    Public Function g() As String
        Return Serial
    End Function

    ''' <summary>Transfer mode (the bus the disk is on).</summary>
    Public Function i() As String
        Return TransferMode
    End Function

    ''' <summary>Number of mounted volumes (shown before f()).</summary>
    Public Function h() As Integer
        Return Volumes.Count
    End Function

    ''' <summary>Where the volumes are mounted (after their number).</summary>
    Public Function f() As String
        Dim points As New List(Of String)()
        For Each volume As ItemSummary In Volumes
            points.Add(volume.MountPoint)
        Next
        Return String.Join(", ", points.ToArray())
    End Function

    ''' <summary>The mounted volumes.</summary>
    Public Function b() As ItemSummary()
        Return Volumes.ToArray()
    End Function

End Class
