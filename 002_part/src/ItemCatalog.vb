Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' The hardware catalogue of this machine (MainForm's hardware monitor): its processors (Entries),
''' disks with their volumes (Drives) and their performance (Summaries) and sensor groups
''' (AttributeMonitors), read from Linux' /proc and /sys: /proc/cpuinfo and /sys/devices/system/cpu,
''' /proc/stat, /proc/meminfo, /proc/diskstats, /sys/class/hwmon,
''' /sys/class/thermal, the disk layer's SmartReader and System.IO.DriveInfo. Refresh reads the live values
''' again and tells the viewers that subscribed; what this machine has no sensor for is not listed.
''' </summary>
Public Class ItemCatalog

    Private Const c_cpuRoot As String = "/sys/devices/system/cpu"
    Private Const c_gigabyte As Double = 1000000000.0

    ''' <summary>Held while the catalogue changes; the viewers hold it while they read.</summary>
    Public ReadOnly j As New Object()

    Private ReadOnly m_entries As New List(Of Hardware)()
    Private ReadOnly m_drives As New List(Of ItemRecord)()
    Private ReadOnly m_groups As New List(Of MeasurementGroup)()
    Private ReadOnly m_summaries As New List(Of SummarySource)()
    Private ReadOnly m_sensorFiles As New Dictionary(Of Measurement, KeyValuePair(Of String, Double))()
    Private ReadOnly m_cpuLoads As New Dictionary(Of String, Measurement)()
    Private ReadOnly m_cpuClocks As New Dictionary(Of HardwareCore, Measurement)()
    Private ReadOnly m_lastTimes As New Dictionary(Of String, Long())()
    Private ReadOnly m_logicalLoads As New Dictionary(Of Integer, Single)()
    Private m_memoryLoad, m_memoryUsed, m_memoryAvailable As Measurement
    Private m_updated As EventHandler
    Private m_running As Boolean

#Region "Members the viewers call"

    ''' <summary>Sensor groups: one per processor, per sensor chip, the thermal zones, the memory.</summary>
    Public ReadOnly Property AttributeMonitors() As MeasurementGroup()
        Get
            SyncLock j
                Return m_groups.ToArray()
            End SyncLock
        End Get
    End Property

    ''' <summary>Disks.</summary>
    Public ReadOnly Property Drives() As ItemRecord()
        Get
            SyncLock j
                Return m_drives.ToArray()
            End SyncLock
        End Get
    End Property

    ''' <summary>Processors.</summary>
    Public ReadOnly Property Entries() As Hardware()
        Get
            SyncLock j
                Return m_entries.ToArray()
            End SyncLock
        End Get
    End Property

    ''' <summary>How hard each disk works.</summary>
    Public ReadOnly Property Summaries() As SummarySource()
        Get
            SyncLock j
                Return m_summaries.ToArray()
            End SyncLock
        End Get
    End Property

    ''' <summary>Calls the handler after every refresh, with the catalogue as sender.</summary>
    Public Sub a(ByVal handler As EventHandler)
        m_updated = DirectCast([Delegate].Combine(m_updated, handler), EventHandler)
    End Sub

    ''' <summary>The processor of this index.</summary>
    Public Function a(ByVal index As Integer) As Hardware
        Return m_entries(index)
    End Function

    ''' <summary>The disk of this index.</summary>
    Public Function d(ByVal index As Integer) As ItemRecord
        Return m_drives(index)
    End Function

    ''' <summary>The sensor group of this index.</summary>
    Public Function f(ByVal index As Integer) As MeasurementGroup
        Return m_groups(index)
    End Function

#End Region

#Region "Life"

    ''' <summary>Finds this machine's processors, sensors and disks.</summary>
    Public Sub Initialize()
        SyncLock j
            m_entries.Clear()
            m_drives.Clear()
            m_groups.Clear()
            m_summaries.Clear()
            m_sensorFiles.Clear()
            m_cpuLoads.Clear()
            m_cpuClocks.Clear()
            ReadProcessors()
            ReadSensorChips()
            ReadMemoryGroup()
            ReadDisks()
            m_running = True
        End SyncLock
    End Sub

    ''' <summary>Reads the live values again and tells the subscribed viewers.</summary>
    Public Sub Refresh()
        If Not m_running Then
            Return
        End If

        SyncLock j
            ReadSensorValues()
            ReadLoads()
            ReadClocks()
            ReadMemory()
            ReadVolumes()
            ReadDiskCounters()
        End SyncLock

        Dim handlers As EventHandler = m_updated
        If handlers IsNot Nothing Then
            For Each handler As EventHandler In handlers.GetInvocationList()
                Try
                    handler(Me, EventArgs.Empty)
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            Next
        End If
    End Sub

    ''' <summary>Stops the refreshing and lets the viewers go.</summary>
    Public Sub Shutdown()
        m_running = False
        m_updated = Nothing
    End Sub

#End Region

#Region "Processors"

    Private Sub ReadProcessors()
        If Not File.Exists("/proc/cpuinfo") Then
            Return
        End If

        Dim packages As New Dictionary(Of String, Hardware)()
        For Each block As String In Regex.Split(ReadText("/proc/cpuinfo"), "\n\s*\n")
            Dim fields As New Dictionary(Of String, String)()
            For Each line As String In block.Split(ControlChars.Lf)
                Dim colon As Integer = line.IndexOf(":"c)
                If colon > 0 Then
                    fields(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
                End If
            Next
            If Not fields.ContainsKey("processor") Then
                Continue For
            End If

            Dim number As Integer
            If Not Integer.TryParse(fields("processor"), number) Then
                Continue For
            End If

            Dim packageId As String = Field(fields, "physical id", ReadLine(CpuPath(number, "topology/physical_package_id"), "0"))
            Dim cpu As Hardware = Nothing
            If Not packages.TryGetValue(packageId, cpu) Then
                cpu = New Hardware()
                cpu.Id = packageId
                cpu.Vendor = Field(fields, "vendor_id", "")
                cpu.ModelName = Field(fields, "model name", "")
                Integer.TryParse(Field(fields, "cpu family", "0"), cpu.Family)
                Integer.TryParse(Field(fields, "model", "0"), cpu.Model)
                Integer.TryParse(Field(fields, "stepping", "0"), cpu.Stepping)
                cpu.Microcode = Field(fields, "microcode", "")
                cpu.Flags = Field(fields, "flags", "").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                cpu.MaxClock = CSng(ReadNumber(CpuPath(number, "cpufreq/cpuinfo_max_freq"), 0) / 1000.0)
                ReadCaches(cpu, number)
                packages(packageId) = cpu
                m_entries.Add(cpu)
            End If

            cpu.Threads += 1
            Dim coreId As String = Field(fields, "core id", ReadLine(CpuPath(number, "topology/core_id"), number.ToString()))
            Dim core As HardwareCore = cpu.Cores.Find(Function(c) c.CoreId = coreId)
            If core Is Nothing Then
                core = New HardwareCore()
                core.CoreId = coreId
                cpu.Cores.Add(core)
            End If
            core.Cpus.Add(number)
        Next

        For Each cpu As Hardware In m_entries
            Dim group As New MeasurementGroup(cpu.ModelName)
            m_groups.Add(group)
            For Each core As HardwareCore In cpu.Cores
                m_cpuClocks(core) = group.Add(New Measurement("cpu" & core.Cpus(0), ReadingStatus.Clock))
            Next
            If m_entries.Count = 1 Then
                m_cpuLoads("cpu") = group.Add(New Measurement("cpu", ReadingStatus.Load))
            End If
            For Each core As HardwareCore In cpu.Cores
                For Each number As Integer In core.Cpus
                    m_cpuLoads("cpu" & number) = group.Add(New Measurement("cpu" & number, ReadingStatus.Load))
                Next
            Next
        Next
    End Sub

    Private Sub ReadCaches(ByVal cpu As Hardware, ByVal number As Integer)
        Dim cacheRoot As String = CpuPath(number, "cache")
        If Not Directory.Exists(cacheRoot) Then
            Return
        End If

        Dim indexes As String() = Directory.GetDirectories(cacheRoot, "index*")
        Array.Sort(indexes)
        For Each index As String In indexes
            Dim line As New DetailLine()
            Integer.TryParse(ReadLine(Path.Combine(index, "level"), "0"), line.Level)
            Select Case ReadLine(Path.Combine(index, "type"), "")
                Case "Data"
                    line.Kind = LineKind.Free
                Case "Instruction"
                    line.Kind = LineKind.Used
                Case "Unified"
                    line.Kind = LineKind.Reserved
                Case Else
                    line.Kind = LineKind.Other
            End Select
            line.SizeKB = CInt(ParseSize(ReadLine(Path.Combine(index, "size"), "0")) / 1024)
            line.Ways = ReadLine(Path.Combine(index, "ways_of_associativity"), "")
            Integer.TryParse(ReadLine(Path.Combine(index, "coherency_line_size"), "0"), line.LineSize)
            line.Count = CountCacheInstances(Path.GetFileName(index), ReadLine(Path.Combine(index, "shared_cpu_list"), ""))
            cpu.Caches.Add(line)
        Next
    End Sub

    ' How many distinct groups of CPUs share a cache of this index, among the CPUs of the package
    ' whose first CPU lists the given group.
    Private Shared Function CountCacheInstances(ByVal indexName As String, ByVal firstGroup As String) As Integer
        Dim groups As New List(Of String)()
        groups.Add(firstGroup)
        Dim firstPackage As String = Nothing
        For Each cpuDir As String In Directory.GetDirectories(c_cpuRoot, "cpu*")
            If Not Regex.IsMatch(Path.GetFileName(cpuDir), "^cpu\d+$") Then
                Continue For
            End If
            Dim package As String = ReadLine(Path.Combine(cpuDir, "topology/physical_package_id"), "0")
            Dim sharedCpus As String = ReadLine(Path.Combine(cpuDir, "cache/" & indexName & "/shared_cpu_list"), "")
            If sharedCpus = firstGroup Then
                firstPackage = package
            End If
        Next
        For Each cpuDir As String In Directory.GetDirectories(c_cpuRoot, "cpu*")
            If Not Regex.IsMatch(Path.GetFileName(cpuDir), "^cpu\d+$") Then
                Continue For
            End If
            Dim sharedCpus As String = ReadLine(Path.Combine(cpuDir, "cache/" & indexName & "/shared_cpu_list"), "")
            If ReadLine(Path.Combine(cpuDir, "topology/physical_package_id"), "0") = firstPackage AndAlso sharedCpus.Length > 0 AndAlso Not groups.Contains(sharedCpus) Then
                groups.Add(sharedCpus)
            End If
        Next
        Return groups.Count
    End Function

    ' Per-CPU load from the time counters of /proc/stat since the last refresh.
    Private Sub ReadLoads()
        If Not File.Exists("/proc/stat") Then
            Return
        End If

        For Each line As String In ReadText("/proc/stat").Split(ControlChars.Lf)
            If Not line.StartsWith("cpu") Then
                Continue For
            End If
            Dim parts As String() = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim times(parts.Length - 2) As Long
            For k As Integer = 1 To parts.Length - 1
                Long.TryParse(parts(k), times(k - 1))
            Next
            Dim total As Long = 0
            For Each time As Long In times
                total += time
            Next
            ' idle and iowait are the idle time
            Dim idle As Long = times(3) + If(times.Length > 4, times(4), 0)

            Dim last As Long() = Nothing
            If m_lastTimes.TryGetValue(parts(0), last) AndAlso total > last(0) Then
                Dim load As Single = CSng(Math.Round(100.0 * (1.0 - (idle - last(1)) / (total - last(0))), 1))
                Dim sensor As Measurement = Nothing
                If m_cpuLoads.TryGetValue(parts(0), sensor) Then
                    sensor.SetValue(load)
                End If
                Dim number As Integer
                If parts(0).Length > 3 AndAlso Integer.TryParse(parts(0).Substring(3), number) Then
                    m_logicalLoads(number) = load
                End If
            End If
            m_lastTimes(parts(0)) = New Long() {total, idle}
        Next

        For Each cpu As Hardware In m_entries
            For Each core As HardwareCore In cpu.Cores
                Dim sum As Single = 0
                For Each number As Integer In core.Cpus
                    Dim load As Single
                    If m_logicalLoads.TryGetValue(number, load) Then
                        sum += load
                    End If
                Next
                core.Load = CSng(Math.Round(sum / core.Cpus.Count, 1))
            Next
        Next
    End Sub

    ' Per-core clock from cpufreq where the kernel has it, else from /proc/cpuinfo.
    Private Sub ReadClocks()
        Dim cpuinfoClocks As New Dictionary(Of Integer, Single)()
        Dim number As Integer = -1
        If File.Exists("/proc/cpuinfo") Then
            For Each line As String In ReadText("/proc/cpuinfo").Split(ControlChars.Lf)
                Dim colon As Integer = line.IndexOf(":"c)
                If colon <= 0 Then
                    Continue For
                End If
                Dim key As String = line.Substring(0, colon).Trim()
                Dim value As String = line.Substring(colon + 1).Trim()
                If key = "processor" Then
                    Integer.TryParse(value, number)
                ElseIf key = "cpu MHz" Then
                    Dim mhz As Double
                    If Double.TryParse(value, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, mhz) Then
                        cpuinfoClocks(number) = CSng(mhz)
                    End If
                End If
            Next
        End If

        For Each cpu As Hardware In m_entries
            For Each core As HardwareCore In cpu.Cores
                Dim first As Integer = core.Cpus(0)
                Dim clock As Single = CSng(ReadNumber(CpuPath(first, "cpufreq/scaling_cur_freq"), 0) / 1000.0)
                If clock <= 0 Then
                    cpuinfoClocks.TryGetValue(first, clock)
                End If
                If clock <= 0 Then
                    Continue For
                End If
                core.Clock = CSng(Math.Round(clock))
                m_cpuClocks(core).SetValue(core.Clock)
                If core.Clock > cpu.MaxClock AndAlso Not File.Exists(CpuPath(first, "cpufreq/cpuinfo_max_freq")) Then
                    cpu.MaxClock = core.Clock
                End If
            Next
        Next
    End Sub

#End Region

#Region "Sensors"

    ' One group per hwmon chip (a processor's temperature chip joins that processor's group, "Core N"
    ' becoming core N's temperature); the thermal zones where the machine has no hwmon chip.
    Private Sub ReadSensorChips()
        Dim pattern As New Regex("^(in|temp|fan|curr|power|freq)(\d+)_input$|^(pwm)(\d+)$")
        Dim cpuChips As Integer = 0
        Dim hwmonRoot As String = "/sys/class/hwmon"
        Dim chips As String() = If(Directory.Exists(hwmonRoot), Directory.GetDirectories(hwmonRoot), New String() {})
        Array.Sort(chips)

        For Each chip As String In chips
            Dim dir As String = chip
            If Directory.GetFiles(dir, "*_input").Length = 0 AndAlso Directory.Exists(Path.Combine(chip, "device")) Then
                dir = Path.Combine(chip, "device")
            End If
            Dim chipName As String = ReadLine(Path.Combine(chip, "name"), ReadLine(Path.Combine(dir, "name"), Path.GetFileName(chip)))

            Dim group As MeasurementGroup = Nothing
            Dim cpu As Hardware = Nothing
            If (chipName = "coretemp" OrElse chipName = "k10temp" OrElse chipName = "zenpower") AndAlso m_entries.Count > 0 Then
                cpu = m_entries(Math.Min(cpuChips, m_entries.Count - 1))
                cpuChips += 1
                For Each labelFile As String In Directory.GetFiles(dir, "temp*_label")
                    Dim package As Match = Regex.Match(ReadLine(labelFile, ""), "^Package id (\d+)$")
                    If package.Success Then
                        cpu = If(m_entries.Find(Function(h) h.Id = package.Groups(1).Value), cpu)
                    End If
                Next
                group = m_groups(m_entries.IndexOf(cpu))
            Else
                group = New MeasurementGroup(chipName)
            End If

            Dim files As String() = Directory.GetFiles(dir)
            Array.Sort(files, New NaturalComparer())
            For Each file As String In files
                Dim match As Match = pattern.Match(Path.GetFileName(file))
                If Not match.Success Then
                    Continue For
                End If
                Dim prefix As String = If(match.Groups(1).Success, match.Groups(1).Value, match.Groups(3).Value)
                Dim number As String = If(match.Groups(2).Success, match.Groups(2).Value, match.Groups(4).Value)
                Dim label As String = ReadLine(Path.Combine(dir, prefix & number & "_label"), prefix & number)

                Dim kind As ReadingStatus
                Dim scale As Double
                Select Case prefix
                    Case "in"
                        kind = ReadingStatus.Voltage : scale = 0.001
                    Case "temp"
                        kind = ReadingStatus.Temperature : scale = 0.001
                    Case "fan"
                        kind = ReadingStatus.Fan : scale = 1
                    Case "curr"
                        kind = ReadingStatus.Current : scale = 0.001
                    Case "power"
                        kind = ReadingStatus.Power : scale = 0.000001
                    Case "freq"
                        kind = ReadingStatus.Clock : scale = 0.000001
                    Case Else
                        kind = ReadingStatus.Control : scale = 100.0 / 255.0
                End Select

                Dim sensor As Measurement = group.Add(New Measurement(label, kind))
                m_sensorFiles(sensor) = New KeyValuePair(Of String, Double)(file, scale)

                If cpu IsNot Nothing AndAlso kind = ReadingStatus.Temperature Then
                    Dim coreLabel As Match = Regex.Match(label, "^Core (\d+)$")
                    If coreLabel.Success Then
                        Dim core As HardwareCore = cpu.Cores.Find(Function(c) c.CoreId = coreLabel.Groups(1).Value)
                        If core IsNot Nothing Then
                            core.Temperature = sensor
                        End If
                    End If
                End If
            Next

            If cpu Is Nothing AndAlso group.c().Length > 0 Then
                m_groups.Add(group)
            End If
        Next

        Dim thermalRoot As String = "/sys/class/thermal"
        If chips.Length = 0 AndAlso Directory.Exists(thermalRoot) Then
            Dim group As New MeasurementGroup(Path.GetFileName(thermalRoot))
            Dim zones As String() = Directory.GetDirectories(thermalRoot, "thermal_zone*")
            Array.Sort(zones, New NaturalComparer())
            For Each zone As String In zones
                If File.Exists(Path.Combine(zone, "temp")) Then
                    Dim sensor As Measurement = group.Add(New Measurement(ReadLine(Path.Combine(zone, "type"), Path.GetFileName(zone)), ReadingStatus.Temperature))
                    m_sensorFiles(sensor) = New KeyValuePair(Of String, Double)(Path.Combine(zone, "temp"), 0.001)
                End If
            Next
            If group.c().Length > 0 Then
                m_groups.Add(group)
            End If
        End If
    End Sub

    Private Sub ReadSensorValues()
        For Each pair As KeyValuePair(Of Measurement, KeyValuePair(Of String, Double)) In m_sensorFiles
            Dim raw As Double
            If Double.TryParse(ReadLine(pair.Value.Key, ""), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, raw) Then
                pair.Key.SetValue(CSng(Math.Round(raw * pair.Value.Value, 3)))
            End If
        Next
    End Sub

    Private Sub ReadMemoryGroup()
        If Not File.Exists("/proc/meminfo") Then
            Return
        End If
        Dim group As New MeasurementGroup("Memory")
        m_memoryLoad = group.Add(New Measurement("Memory", ReadingStatus.Load))
        m_memoryUsed = group.Add(New Measurement("Used", ReadingStatus.Data))
        m_memoryAvailable = group.Add(New Measurement("Available", ReadingStatus.Data))
        m_groups.Add(group)
    End Sub

    ' Memory load in percent, used and available memory in GB, from /proc/meminfo.
    Private Sub ReadMemory()
        If m_memoryLoad Is Nothing Then
            Return
        End If
        Dim values As New Dictionary(Of String, Long)()
        For Each line As String In ReadText("/proc/meminfo").Split(ControlChars.Lf)
            Dim parts As String() = line.Split(New Char() {":"c, " "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim kilobytes As Long
            If parts.Length >= 2 AndAlso Long.TryParse(parts(1), kilobytes) Then
                values(parts(0)) = kilobytes
            End If
        Next
        If Not values.ContainsKey("MemTotal") OrElse values("MemTotal") = 0 Then
            Return
        End If

        Dim total As Long = values("MemTotal")
        Dim available As Long
        If values.ContainsKey("MemAvailable") Then
            available = values("MemAvailable")
        Else
            For Each key As String In New String() {"MemFree", "Buffers", "Cached"}
                If values.ContainsKey(key) Then
                    available += values(key)
                End If
            Next
        End If

        m_memoryLoad.SetValue(CSng(Math.Round(100.0 * (total - available) / total, 1)))
        m_memoryUsed.SetValue(CSng(Math.Round((total - available) / 1048576.0, 2)))
        m_memoryAvailable.SetValue(CSng(Math.Round(available / 1048576.0, 2)))
    End Sub

#End Region

#Region "Disks"

    ' The machine's disks as the disk layer (HDDObserver's SmartReader) lists them, with the places
    ' their volumes are mounted.
    Private Sub ReadDisks()
        Dim reader As New HDDObserver.Implementation.SmartReader()
        reader.Init()
        For i As Integer = 0 To reader.HddCount - 1
            reader.Refresh(i)
            Dim record As New ItemRecord()
            record.Name = reader.HddName
            Dim capacity As Double
            Double.TryParse(reader.Capacity.Split(" "c)(0), Globalization.NumberStyles.Float, Globalization.CultureInfo.CurrentCulture, capacity)
            record.CapacityGB = capacity
            record.Model = reader.Model
            record.Firmware = reader.Firmware
            record.Serial = reader.SerialNumber
            record.TransferMode = reader.TransferMode
            For Each mountPoint As String In reader.DriveLettersStr.Split(New String() {", "}, StringSplitOptions.RemoveEmptyEntries)
                Dim volume As New ItemRecord.ItemSummary()
                volume.MountPoint = mountPoint
                record.Volumes.Add(volume)
            Next
            m_drives.Add(record)
        Next

        For Each line As String In ReadText("/proc/diskstats").Split(ControlChars.Lf)
            Dim parts As String() = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If parts.Length >= 14 AndAlso Directory.Exists("/sys/block/" & parts(2) & "/device") Then
                m_summaries.Add(New SummarySource(parts(2)))
            End If
        Next
    End Sub

    ' Read and write rates and busy time of each disk since the last refresh, from /proc/diskstats
    ' (sectors read, sectors written, milliseconds spent doing I/O).
    Private Sub ReadDiskCounters()
        Dim now As DateTime = DateTime.Now
        For Each line As String In ReadText("/proc/diskstats").Split(ControlChars.Lf)
            Dim parts As String() = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If parts.Length < 14 Then
                Continue For
            End If
            Dim source As SummarySource = m_summaries.Find(Function(x) x.Device = parts(2))
            If source Is Nothing Then
                Continue For
            End If
            Dim counters(2) As Long
            Long.TryParse(parts(5), counters(0))
            Long.TryParse(parts(9), counters(1))
            Long.TryParse(parts(12), counters(2))
            If source.LastCounters IsNot Nothing Then
                Dim seconds As Double = (now - source.LastTime).TotalSeconds
                If seconds > 0 Then
                    source.ReadRate = CSng(Math.Round((counters(0) - source.LastCounters(0)) * 512.0 / 1000000.0 / seconds, 2))
                    source.WriteRate = CSng(Math.Round((counters(1) - source.LastCounters(1)) * 512.0 / 1000000.0 / seconds, 2))
                    source.Busy = CSng(Math.Min(100.0, Math.Round((counters(2) - source.LastCounters(2)) / 10.0 / seconds, 1)))
                End If
            End If
            source.LastCounters = counters
            source.LastTime = now
        Next
    End Sub

    ' Size, free space, file system and label of each volume, from DriveInfo.
    Private Sub ReadVolumes()
        For Each record As ItemRecord In m_drives
            For Each volume As ItemRecord.ItemSummary In record.Volumes
                Try
                    Dim info As New DriveInfo(volume.MountPoint)
                    volume.TotalGB = Math.Round(info.TotalSize / c_gigabyte, 2)
                    volume.FreeGB = Math.Round(info.AvailableFreeSpace / c_gigabyte, 2)
                    volume.FileSystem = info.DriveFormat
                    volume.Label = info.VolumeLabel
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            Next
        Next
    End Sub

#End Region

#Region "Files"

    Private Shared Function CpuPath(ByVal number As Integer, ByVal name As String) As String
        Return c_cpuRoot & "/cpu" & number & "/" & name
    End Function

    Private Shared Function Field(ByVal fields As Dictionary(Of String, String), ByVal key As String, ByVal fallback As String) As String
        Dim value As String = Nothing
        If fields.TryGetValue(key, value) Then
            Return value
        End If
        Return fallback
    End Function

    Private Shared Function ReadText(ByVal file As String) As String
        Try
            Return IO.File.ReadAllText(file)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ' The first line of a /proc or /sys file, trimmed; the fallback where there is none or it cannot be read.
    Private Shared Function ReadLine(ByVal file As String, ByVal fallback As String) As String
        Try
            If IO.File.Exists(file) Then
                Dim text As String = IO.File.ReadAllText(file).Split(ControlChars.Lf)(0).Trim()
                If text.Length > 0 Then
                    Return text
                End If
            End If
        Catch ex As Exception
        End Try
        Return fallback
    End Function

    Private Shared Function ReadNumber(ByVal file As String, ByVal fallback As Double) As Double
        Dim value As Double
        If Double.TryParse(ReadLine(file, ""), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, value) Then
            Return value
        End If
        Return fallback
    End Function

    ' "48K", "1024K", "32M" in bytes.
    Private Shared Function ParseSize(ByVal text As String) As Double
        Dim match As Match = Regex.Match(text, "^(\d+)\s*([KMG]?)")
        If Not match.Success Then
            Return 0
        End If
        Dim value As Double = Double.Parse(match.Groups(1).Value, Globalization.CultureInfo.InvariantCulture)
        Select Case match.Groups(2).Value
            Case "K"
                Return value * 1024
            Case "M"
                Return value * 1024 * 1024
            Case "G"
                Return value * 1024 * 1024 * 1024
        End Select
        Return value
    End Function

    ' Orders "temp2_input" before "temp10_input" and "thermal_zone2" before "thermal_zone10".
    Private NotInheritable Class NaturalComparer
        Implements IComparer(Of String)

        Public Function Compare(ByVal x As String, ByVal y As String) As Integer Implements IComparer(Of String).Compare
            Dim key As Func(Of String, String) = Function(s) Regex.Replace(s, "\d+", Function(m) m.Value.PadLeft(10, "0"c))
            Return String.CompareOrdinal(key(x), key(y))
        End Function
    End Class

#End Region

End Class
