' An assembly-level attribute that stores a link string, an integer and a flag from its
' constructor and hands them back through read-only properties.
Imports System.Runtime.InteropServices
Imports System.Management

<AttributeUsage(AttributeTargets.Assembly, AllowMultiple:=False, Inherited:=True)> <ComVisible(False)> Public NotInheritable Class BrateNixUpdateable : Inherits Attribute
    Private _euLink As String
    Private _eu As Boolean
    Private _id As Integer

    ''' <summary>
    ''' Values are stored as given, with no null or range checks; Name returns the link, Level the
    ''' id and Enabled the flag.
    ''' </summary>
    Public Sub New(ByVal enduserLink As String, ByVal id As Integer, ByVal enduser As Boolean)
        MyBase.New()

        Me._euLink = enduserLink
        Me._id = id
        Me._eu = enduser
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return Me._euLink
        End Get
    End Property
    Public ReadOnly Property Enabled() As Boolean
        Get
            Return Me._eu
        End Get
    End Property

    Public ReadOnly Property Level() As Integer
        Get
            Return Me._id
        End Get
    End Property
End Class
