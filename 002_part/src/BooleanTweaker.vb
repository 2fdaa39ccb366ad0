''' <summary>
''' A yes/no setting of the program shown by a BooleanTweakEdit, kept under its name in the program's
''' settings (PersistentStore).
''' </summary>
Public Class BooleanTweaker
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly m_name As String
    Private ReadOnly m_default As Boolean

    Public Sub New(ByVal name As String, ByVal defaultValue As Boolean)
        m_name = name
        m_default = defaultValue
    End Sub

    ''' <summary>The setting of that name, off when never set.</summary>
    Public Shared Function a(ByVal name As String) As Boolean
        Return PersistentStore.d(Of Boolean)(name, False)
    End Function

    Public ReadOnly Property Name As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return m_name
        End Get
    End Property

    Public ReadOnly Property Description As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return ""
        End Get
    End Property

    Public Property Value As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return PersistentStore.d(Of Boolean)(m_name, m_default)
        End Get
        Set(ByVal value As Boolean)
            PersistentStore.c(Of Boolean)(m_name, value)
        End Set
    End Property

End Class
