''' <summary>
''' Describes one logical disk found through WMI and keeps a shared cache of every disk found.
''' GetDrives walks from each physical disk to its partitions and from each partition to its logical
''' disks, adding one object per logical disk. Only the call that finds the cache empty runs the WMI
''' query; every call returns a new array copied from the cached list. The size and device id are
''' fixed at construction, while FreeSpace asks the system each time it is read.
''' </summary>
Public Class DiskDrive

    Private Shared s_DiskInfo As Generic.List(Of DiskDrive)

    Public Sub New(ByVal capt As String, ByVal volName As String, ByVal size As Long, ByVal deviceIdentifier As String)
        m_Capt = capt
        m_VolName = volName
        m_Size = size
        m_DeviceID = deviceIdentifier
    End Sub

    Private ReadOnly m_DeviceID As String
    Private ReadOnly m_Size As Long

    Private m_Capt As String
    Private m_VolName As String

    Public ReadOnly Property VolumeLabel() As String
        Get
            ' A missing caption falls back to a localized text.
            If m_Capt Is Nothing Then Return Localizator.SG.Get(2183, "")
            Return m_Capt
        End Get
    End Property

    Public ReadOnly Property FormattedSize() As String
        Get
            Return ScanSetup.FormatGigabytes(m_Size)
        End Get
    End Property

    Public ReadOnly Property TotalSize() As Long
        Get
            Return m_Size
        End Get
    End Property

    Public ReadOnly Property DeviceId() As String
        Get
            Return m_DeviceID
        End Get
    End Property

    Public ReadOnly Property FreeSpace() As Double
        Get
            Dim f, total, totalFree As Long

            ' A failed call gives 0; otherwise the third output value is returned, widened to
            ' Double.
            If DiskSpaceInterop.GetDiskFreeSpaceEx(VolumeLabel, f, total, totalFree) = False Then
                Return 0
            End If

            Return totalFree
        End Get

    End Property

    Public Shared Function GetDrives() As DiskDrive()

        Try

            ' Locking on the type object stops two first callers from both filling the list.
            SyncLock GetType(DiskDrive)
                If s_DiskInfo Is Nothing Then
                    s_DiskInfo = New Generic.List(Of DiskDrive)
                    Using wmi As New Management.ManagementClass("win32_diskdrive")

                        For Each Dsk As Management.ManagementObject In wmi.GetInstances
                            Dim Parts As Management.ManagementObjectCollection = Dsk.GetRelated("Win32_DiskPartition")

                            For Each p As Management.ManagementObject In Parts
                                Dim Logical As Management.ManagementObjectCollection = p.GetRelated("Win32_LogicalDisk")

                                For Each Partition As Management.ManagementBaseObject In Logical
                                    ' The caption comes from the logical disk name, for example
                                    ' "C:", the volume name from the partition name, and the size
                                    ' from the WMI Size text. A missing Size makes the call throw
                                    ' and GetDrives return an empty array.
                                    s_DiskInfo.Add(New DiskDrive(Partition("name").ToString(), p("name").ToString(), Long.Parse(Partition("Size").ToString()), Partition("deviceid").ToString()))
                                Next
                            Next
                        Next
                    End Using
                End If
                ' Callers get a copy, so they cannot change the cached list.
                Return s_DiskInfo.ToArray()
            End SyncLock
        Catch ex As Exception
            ErrorLogger.LogException(ex)
            ' On any failure callers get an empty array rather than Nothing.
            Return New DiskDrive() {}
        End Try
    End Function


    Public Overrides Function ToString() As String
        Return String.Format(Localizator.SG.Get(2184, ""), m_Capt, m_VolName)
    End Function
End Class
