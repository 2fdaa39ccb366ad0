''' <summary>
''' Holds a string decoder used by the path resolver, plus an assembly-level attribute that stores a
''' file name, an integer and a flag.
''' </summary>
Friend Class [Module]

    Friend Shared Function DecodeString(ByVal value As String, ByVal offset As Integer) As String
        Dim chars As Char() = value.ToCharArray()
        ' Only the low eight bits of key affect output, so offset shifts the XOR sequence; each
        ' character consumes two key values, low byte first.
        Dim key As Integer = 1749986074 + offset
        For index As Integer = 0 To chars.Length - 1
            Dim code As Integer = AscW(chars(index))
            Dim low As Integer = ((code And 255) Xor key) And 255
            key += 1
            Dim high As Integer = ((code >> 8) Xor key) And 255
            key += 1
            ' The two XORed bytes are written back with halves swapped, and the result is interned
            ' so equal outputs share one instance.
            chars(index) = ChrW((low << 8) Or high)
        Next
        Return String.Intern(New String(chars))
    End Function
End Class

<AttributeUsage(AttributeTargets.Assembly), Runtime.InteropServices.ComVisible(False)> _
Public NotInheritable Class BrateNixUpdateable : Inherits Attribute

    Private _File As String
    Private _UpdateCrc As Boolean
    Private _Value As Integer

    Public Sub New(ByVal _File As String, ByVal _Value As Integer, ByVal _UpdateCrc As Boolean)
        Me._File = _File
        Me._Value = _Value
        Me._UpdateCrc = _UpdateCrc
    End Sub

    ''' <summary>
    ''' Name, Enabled and Priority return the file, flag and integer arguments.
    ''' </summary>
    Public ReadOnly Property Name() As String
        Get
            Return Me._File
        End Get
    End Property

    Public ReadOnly Property Enabled() As Boolean
        Get
            Return Me._UpdateCrc
        End Get
    End Property

    Public ReadOnly Property Priority() As Integer
        Get
            Return Me._Value
        End Get
    End Property
End Class
