''' <summary>
''' An assembly-level attribute that carries an application name, an interval in seconds and a
''' silent-setup flag, all fixed at construction and read back through three properties.
''' </summary>
<AttributeUsage(AttributeTargets.Assembly)>
<System.Runtime.InteropServices.ComVisible(False)>
Public NotInheritable Class ZalrozoDTUpdateable
    Inherits System.Attribute

    Private ReadOnly _appName As String
    Private ReadOnly _silentSetup As Boolean
    Private ReadOnly _updateNewerThanSec As Integer

    Public Sub New(ByVal applicationName As String, ByVal updateCheckIntervalInSeconds As Integer, ByVal isSilentSetup As Boolean)
        _appName = applicationName
        _updateNewerThanSec = updateCheckIntervalInSeconds
        _silentSetup = isSilentSetup
    End Sub

    Public ReadOnly Property ProductName() As String
        Get
            Return _appName
        End Get
    End Property

    ''' <summary>
    ''' Returns the silent-setup flag given to the constructor.
    ''' </summary>
    Public ReadOnly Property IsUpdateable() As Boolean
        Get
            Return _silentSetup
        End Get
    End Property

    ''' <summary>
    ''' Returns the interval in seconds passed to the constructor.
    ''' </summary>
    Public ReadOnly Property Revision() As Integer
        Get
            Return _updateNewerThanSec
        End Get
    End Property
End Class
