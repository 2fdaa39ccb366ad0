''' <summary>
''' Describes a fragment reported by the defragmenter.
''' </summary>
Public Class FragmentEventArgs
    Inherits EventArgs

    ''' <summary>
    ''' Kind of the fragment.
    ''' </summary>
    Public Kind As SliderStep

    ''' <summary>
    ''' Length of the fragment.
    ''' </summary>
    Public Length As ULong

    ''' <summary>
    ''' Start of the fragment.
    ''' </summary>
    Public Start As ULong

    ''' <summary>
    ''' Kind arrives as an integer and is cast by the runner without a range check.
    ''' </summary>
    Public Sub New(ByVal startValue As ULong, ByVal lengthValue As ULong, ByVal kindValue As SliderStep)
        Start = startValue
        Length = lengthValue
        Kind = kindValue
    End Sub

End Class
