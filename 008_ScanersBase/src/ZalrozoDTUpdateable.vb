''' <summary>
''' Applies to an assembly and carries a description, an integer version and an updatable flag. All
''' three are fixed by the constructor and exposed read-only through Name, Version and Enabled. The
''' attribute is hidden from COM and cannot be inherited.
''' </summary>
<System.AttributeUsage(System.AttributeTargets.Assembly)>
<System.Runtime.InteropServices.ComVisible(False)>
Public NotInheritable Class ZalrozoDTUpdateable
    Inherits Attribute

    Private _name As String
    Private _enabled As Boolean
    Private _version As Integer

    Public Sub New(Desc As String, Ver As Integer, Updatable As Boolean)
        _name = Desc
        _version = Ver
        _enabled = Updatable
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return _name
        End Get
    End Property

    Public ReadOnly Property Enabled() As Boolean
        Get
            Return _enabled
        End Get
    End Property

    Public ReadOnly Property Version() As Integer
        Get
            Return _version
        End Get
    End Property
End Class
