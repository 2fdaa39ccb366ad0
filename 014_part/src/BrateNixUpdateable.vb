''' <summary>
''' Assembly-level attribute that holds a name, an integer level and a required flag, all set once
''' through the constructor and exposed as read-only properties; the shown code does not read them.
''' </summary>
<AttributeUsage(AttributeTargets.Assembly)>
<Runtime.InteropServices.ComVisible(False)>
Public NotInheritable Class BrateNixUpdateable
    Inherits Attribute

    Private _name As String
    Private _isRequired As Boolean
    Private _level As Integer

    Public Sub New(ByVal name As String, ByVal level As Integer, ByVal isRequired As Boolean)
        _name = name
        _level = level
        _isRequired = isRequired
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return _name
        End Get
    End Property

    Public ReadOnly Property IsRequired As Boolean
        Get
            Return _isRequired
        End Get
    End Property

    Public ReadOnly Property Level As Integer
        Get
            Return _level
        End Get
    End Property

End Class
