' Defines five private preset options for a selection tweak. Each preset is a ToggleTweakerBase
' whose overrides return constants: the same eight-byte array on every call, and fixed answers for
' eight flags named A through I (there is no H). The presets build on each other. Minimal sets no
' flags, Standard sets I, F and A, Advanced adds D, Extended adds G and B, and Full sets all
' eight. Each preset gets its display name from SG.Get with its own id, and every preset's
' Description is Nothing.
Imports Localizator

Partial Public Class ChoiceTweak
    Inherits RegistryHelper
    Implements Interfaces.ISelectTweaker

    ''' <summary>
    ''' The lowest preset: all eight flag overrides return False.
    ''' </summary>
    Private Class OptionMinimal
        Inherits ToggleTweakerBase

        Protected Overrides Function ReadBinaryState() As Byte()
            ' A new array is built on each call, so a caller that changes the returned bytes does
            ' not affect later calls. These bytes are identical to OptionStandard's, so the two
            ' presets differ only in their flags.
            Return New Byte() {144, 18, 1, 128, 16, 0, 0, 0}
        End Function

        Protected Overrides Function ReadFlagI() As Boolean
            Return False
        End Function

        Protected Overrides Function ReadFlagF() As Boolean
            Return False
        End Function

        Protected Overrides Function ReadFlagA() As Boolean
            Return False
        End Function

        Protected Overrides Function ReadFlagG() As Boolean
            Return False
        End Function

        Protected Overrides Function ReadFlagB() As Boolean
            Return False
        End Function

        Protected Overrides Function ReadFlagC() As Boolean
            Return False
        End Function

        Protected Overrides Function ReadFlagE() As Boolean
            Return False
        End Function

        Protected Overrides Function ReadFlagD() As Boolean
            Return False
        End Function

        ''' <summary>
        ''' The id 1792 is set apart from the other presets, whose ids run consecutively from 2386
        ''' to 2389.
        ''' </summary>
        Public Overrides ReadOnly Property Name() As String
            Get
                Return SG.Get(1792, Module1.DeString("", 6))
            End Get
        End Property

        ''' <summary>
        ''' Every preset returns Nothing here rather than an empty string, so any code that shows or
        ''' measures the description must handle null.
        ''' </summary>
        Public Overrides ReadOnly Property Description() As String
            Get
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Turns on flags I, F and A and leaves the other five off.
    ''' </summary>
    Private Class OptionStandard
        Inherits ToggleTweakerBase

        Protected Overrides Function ReadBinaryState() As Byte()
            ' These bytes are the same as OptionMinimal's.
            Return New Byte() {144, 18, 1, 128, 16, 0, 0, 0}
        End Function

        Protected Overrides Function ReadFlagI() As Boolean
            Return True
        End Function

        Protected Overrides Function ReadFlagF() As Boolean
            Return True
        End Function

        Protected Overrides Function ReadFlagA() As Boolean
            Return True
        End Function

        Protected Overrides Function ReadFlagG() As Boolean
            Return False
        End Function

        Protected Overrides Function ReadFlagB() As Boolean
            Return False
        End Function

        Protected Overrides Function ReadFlagC() As Boolean
            Return False
        End Function

        Protected Overrides Function ReadFlagE() As Boolean
            Return False
        End Function

        Protected Overrides Function ReadFlagD() As Boolean
            Return False
        End Function

        ''' <summary>
        ''' The first of four consecutive name ids, 2386 to 2389, used by Standard through Full.
        ''' </summary>
        Public Overrides ReadOnly Property Name() As String
            Get
                Return SG.Get(2386, Module1.DeString("", 5))
            End Get
        End Property

        Public Overrides ReadOnly Property Description() As String
            Get
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Keeps Standard's three flags and adds D, giving four of eight.
    ''' </summary>
    Private Class OptionAdvanced
        Inherits ToggleTweakerBase

        Protected Overrides Function ReadBinaryState() As Byte()
            ' Differs from Standard's array only in the third byte, which is 3 instead of 1.
            Return New Byte() {144, 18, 3, 128, 16, 0, 0, 0}
        End Function

        Protected Overrides Function ReadFlagI() As Boolean
            Return True
        End Function

        Protected Overrides Function ReadFlagF() As Boolean
            Return True
        End Function

        Protected Overrides Function ReadFlagA() As Boolean
            Return True
        End Function

        Protected Overrides Function ReadFlagG() As Boolean
            Return False
        End Function

        Protected Overrides Function ReadFlagB() As Boolean
            Return False
        End Function

        Protected Overrides Function ReadFlagC() As Boolean
            Return False
        End Function

        Protected Overrides Function ReadFlagE() As Boolean
            Return False
        End Function

        Protected Overrides Function ReadFlagD() As Boolean
            Return True
        End Function

        Public Overrides ReadOnly Property Name() As String
            Get
                Return SG.Get(2387, Module1.DeString("", 12))
            End Get
        End Property

        Public Overrides ReadOnly Property Description() As String
            Get
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Adds G and B to Advanced's flags, so only C and E stay False.
    ''' </summary>
    Private Class OptionExtended
        Inherits ToggleTweakerBase

        Protected Overrides Function ReadBinaryState() As Byte()
            ' Compared with Advanced, the second byte goes from 18 to 50 and the third from 3 to
            ' 7.
            Return New Byte() {144, 50, 7, 128, 16, 0, 0, 0}
        End Function

        Protected Overrides Function ReadFlagI() As Boolean
            Return True
        End Function

        Protected Overrides Function ReadFlagF() As Boolean
            Return True
        End Function

        Protected Overrides Function ReadFlagA() As Boolean
            Return True
        End Function

        Protected Overrides Function ReadFlagG() As Boolean
            Return True
        End Function

        Protected Overrides Function ReadFlagB() As Boolean
            Return True
        End Function

        Protected Overrides Function ReadFlagC() As Boolean
            Return False
        End Function

        Protected Overrides Function ReadFlagE() As Boolean
            Return False
        End Function

        Protected Overrides Function ReadFlagD() As Boolean
            Return True
        End Function

        Public Overrides ReadOnly Property Name() As String
            Get
                Return SG.Get(2388, Module1.DeString("", 3))
            End Get
        End Property

        Public Overrides ReadOnly Property Description() As String
            Get
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The top preset: all eight flag overrides return True.
    ''' </summary>
    Private Class OptionFull
        Inherits ToggleTweakerBase

        Protected Overrides Function ReadBinaryState() As Byte()
            ' Differs from Extended's array only in the second byte, which is 62 instead of 50.
            Return New Byte() {144, 62, 7, 128, 16, 0, 0, 0}
        End Function

        Protected Overrides Function ReadFlagI() As Boolean
            Return True
        End Function

        Protected Overrides Function ReadFlagF() As Boolean
            Return True
        End Function

        Protected Overrides Function ReadFlagA() As Boolean
            Return True
        End Function

        Protected Overrides Function ReadFlagG() As Boolean
            Return True
        End Function

        Protected Overrides Function ReadFlagB() As Boolean
            Return True
        End Function

        Protected Overrides Function ReadFlagC() As Boolean
            Return True
        End Function

        Protected Overrides Function ReadFlagE() As Boolean
            Return True
        End Function

        Protected Overrides Function ReadFlagD() As Boolean
            Return True
        End Function

        Public Overrides ReadOnly Property Name() As String
            Get
                Return SG.Get(2389, Module1.DeString("", 14))
            End Get
        End Property

        Public Overrides ReadOnly Property Description() As String
            Get
                Return Nothing
            End Get
        End Property
    End Class

End Class
