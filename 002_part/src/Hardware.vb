''' <summary>
''' The processor's maker, as far as EntryDetailForm tells them apart: Ready is Intel (whose family 6
''' and up changes a label), Other any other maker named in /proc/cpuinfo.
''' </summary>
Public Enum ItemStatus
    Unknown
    Ready
    Other
End Enum

''' <summary>
''' Kind of a cache level (EntryDetailForm names it): Free = data, Used = instruction,
''' Reserved = unified.
''' </summary>
Public Enum LineKind
    Free
    Used
    Reserved
    Other
End Enum

''' <summary>
''' One cache level of a processor, from /sys/devices/system/cpu/cpuN/cache/indexK.
''' </summary>
Public Class DetailLine

    Friend Level As Integer
    Friend Kind As LineKind
    Friend SizeKB As Integer
    Friend Ways As String = ""
    Friend LineSize As Integer
    Friend Count As Integer

    ''' <summary>Cache level (1, 2, 3).</summary>
    Public Function c() As Integer
        Return Level
    End Function

    ''' <summary>Data, instruction or unified.</summary>
    Public Function b() As LineKind
        Return Kind
    End Function

    ''' <summary>Size of one cache, in KB.</summary>
    Public Function f() As Integer
        Return SizeKB
    End Function

    ''' <summary>Ways of associativity.</summary>
    Public Function d() As String
        Return Ways
    End Function

    ''' <summary>Line size, in bytes.</summary>
    Public Function a() As Integer
        Return LineSize
    End Function

    ''' <summary>How many of this cache the processor has (one per group of CPUs sharing it).</summary>
    Public Function e() As Integer
        Return Count
    End Function

End Class

''' <summary>
''' One core of a processor: its clock and load, read on every refresh, and its temperature sensor
''' where the machine has one (ChartControl draws them; EntryDetailForm lists clock and load).
''' </summary>
Public Class HardwareCore

    Friend CoreId As String
    Friend Cpus As New List(Of Integer)()
    Friend Clock As Single
    Friend Load As Single
    Friend Temperature As Measurement

    ''' <summary>Clock, in MHz.</summary>
    Public Function a() As Single
        Return Clock
    End Function

    ''' <summary>Load, in percent.</summary>
    Public Function b() As Single
        Return Load
    End Function

    ''' <summary>Temperature sensor of the core, or Nothing.</summary>
    Public Function c() As Measurement
        Return Temperature
    End Function

End Class

''' <summary>
''' One processor (package) of this machine, from /proc/cpuinfo and /sys/devices/system/cpu
''' (EntryDetailForm shows it, ChartControl draws its cores).
''' </summary>
Public Class Hardware

    Friend Id As String
    Friend Vendor As String = ""
    Friend ModelName As String = ""
    Friend Family, Model, Stepping As Integer
    Friend Microcode As String = ""
    Friend Flags As String() = New String() {}
    Friend Threads As Integer
    Friend MaxClock As Single
    Friend Cores As New List(Of HardwareCore)()
    Friend Caches As New List(Of DetailLine)()

    ''' <summary>Name of the processor.</summary>
    Public Function n() As String
        Return ModelName
    End Function

    ''' <summary>Code name: not told by Linux.</summary>
    Public Function s() As String
        Return ""
    End Function

    ''' <summary>Package: not told by Linux.</summary>
    Public Function p() As String
        Return ""
    End Function

    ''' <summary>Technology (size): not told by Linux.</summary>
    Public Function t() As String
        Return ""
    End Function

    ''' <summary>Technology (unit): not told by Linux.</summary>
    Public Function u() As String
        Return ""
    End Function

    ''' <summary>Core voltage: not told by Linux.</summary>
    Public Function o() As String
        Return ""
    End Function

    ''' <summary>Specification: the processor's brand string.</summary>
    Public Function d() As String
        Return ModelName
    End Function

    ''' <summary>Family (the base family of CPUID).</summary>
    Public Function a() As Integer
        Return If(Family >= 15, 15, Family)
    End Function

    ''' <summary>Model (the base model of CPUID).</summary>
    Public Function c() As Integer
        Return If(Family = 6 OrElse Family >= 15, Model And 15, Model)
    End Function

    ''' <summary>Stepping.</summary>
    Public Function i() As Integer
        Return Stepping
    End Function

    ''' <summary>Extended family (as Linux counts it).</summary>
    Public Function g() As Integer
        Return Family
    End Function

    ''' <summary>Extended model (as Linux counts it).</summary>
    Public Function w() As Integer
        Return Model
    End Function

    ''' <summary>Revision: the microcode revision.</summary>
    Public Function f() As String
        Return Microcode
    End Function

    ''' <summary>Instruction sets (the cpu flags).</summary>
    Public Function j() As String()
        Return Flags
    End Function

    ''' <summary>Cores.</summary>
    Public Function b() As HardwareCore()
        Return Cores.ToArray()
    End Function

    ''' <summary>Threads (logical processors).</summary>
    Public Function m() As Integer
        Return Threads
    End Function

    ''' <summary>Bus speed: not told by Linux.</summary>
    Public Function h() As Single
        Return 0
    End Function

    ''' <summary>Rated bus / link speed: not told by Linux.</summary>
    Public Function r() As Single
        Return 0
    End Function

    ''' <summary>Maker.</summary>
    Public Function e() As ItemStatus
        If Vendor = "GenuineIntel" Then Return ItemStatus.Ready
        If Vendor.Length > 0 Then Return ItemStatus.Other
        Return ItemStatus.Unknown
    End Function

    ''' <summary>Maker's name (names the maker's picture).</summary>
    Public Function l() As String
        Select Case Vendor
            Case "GenuineIntel"
                Return "Intel"
            Case "AuthenticAMD"
                Return "AMD"
        End Select
        Return Vendor
    End Function

    ''' <summary>Cache levels.</summary>
    Public Function q() As DetailLine()
        Return Caches.ToArray()
    End Function

    ''' <summary>Highest clock of the processor, in MHz (its rated maximum where Linux tells it,
    ''' else the highest clock read).</summary>
    Public Function v() As Integer
        Return CInt(MaxClock)
    End Function

End Class
