''' <summary>
''' What a sensor reads (TemperatureDisplay names and units it by this).
''' </summary>
Public Enum ReadingStatus
    Voltage
    Temperature
    Fan
    Current
    Power
    Clock
    Load
    Level
    Control
    Data
    Factor
    Throughput
End Enum

''' <summary>
''' One sensor of the hardware catalogue: its name, kind, the value last read and the lowest and highest
''' value read since the program started (TemperatureDisplay shows current, lowest, highest;
''' ChartControl draws a core's temperature with its highest and lowest lines).
''' </summary>
Public Class Measurement

    Private ReadOnly m_name As String
    Private ReadOnly m_kind As ReadingStatus
    Private m_value, m_min, m_max As Single
    Private m_read As Boolean

    Public Sub New(ByVal name As String, ByVal kind As ReadingStatus)
        m_name = name
        m_kind = kind
    End Sub

    ''' <summary>Name of the sensor.</summary>
    Public Function e() As String
        Return m_name
    End Function

    ''' <summary>Kind of reading.</summary>
    Public Function b() As ReadingStatus
        Return m_kind
    End Function

    ''' <summary>Value last read.</summary>
    Public Function c() As Single
        Return m_value
    End Function

    ''' <summary>Lowest value read.</summary>
    Public Function f() As Single
        Return m_min
    End Function

    ''' <summary>Highest value read.</summary>
    Public Function a() As Single
        Return m_max
    End Function

    Friend Sub SetValue(ByVal value As Single)
        m_value = value
        If Not m_read OrElse value < m_min Then m_min = value
        If Not m_read OrElse value > m_max Then m_max = value
        m_read = True
    End Sub

End Class

''' <summary>
''' One group of sensors read together (a sensor chip, the thermal zones, a processor's loads and
''' clocks, the memory): one AttributesViewer each.
''' </summary>
Public Class MeasurementGroup

    Private ReadOnly m_name As String
    Private ReadOnly m_sensors As New List(Of Measurement)()

    Public Sub New(ByVal name As String)
        m_name = name
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return m_name
        End Get
    End Property

    ''' <summary>The sensors of the group.</summary>
    Public Function c() As Measurement()
        Return m_sensors.ToArray()
    End Function

    Friend Function Add(ByVal sensor As Measurement) As Measurement
        m_sensors.Add(sensor)
        Return sensor
    End Function

End Class
