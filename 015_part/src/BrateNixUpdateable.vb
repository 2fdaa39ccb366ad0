''' <summary>
''' Stores an assembly-level name, integer priority and update flag, all set once by the constructor
''' and only readable afterwards. AttributeUsage allows it only on assemblies, and it is hidden from
''' COM. ProgramLauncherButton.vb applies it as ("UIComponents", 1000, True).
''' </summary>
<AttributeUsage(AttributeTargets.Assembly)>
<Runtime.InteropServices.ComVisible(False)>
Public NotInheritable Class BrateNixUpdateable
    Inherits Attribute

    Private ReadOnly mName As String
    Private ReadOnly mIsUpdateable As Boolean
    Private ReadOnly mPriority As Integer

    Public Sub New(ByVal name As String, ByVal priority As Integer, ByVal isUpdateable As Boolean)
        mName = name
        mPriority = priority
        mIsUpdateable = isUpdateable
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return mName
        End Get
    End Property

    Public ReadOnly Property IsUpdateable() As Boolean
        Get
            Return mIsUpdateable
        End Get
    End Property

    Public ReadOnly Property Priority() As Integer
        Get
            Return mPriority
        End Get
    End Property
End Class
