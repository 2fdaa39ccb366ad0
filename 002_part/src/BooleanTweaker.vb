Imports Interfaces

''' <summary>
''' A yes/no setting of the program kept in its settings under its name (PersistentStore), shown by a
''' BooleanTweakEdit. It has no caption of its own, so the editor it is attached to keeps its text.
''' </summary>
Public Class BooleanTweaker
    Implements IBooleanTweaker

    Private ReadOnly m_name As String
    Private ReadOnly m_default As Boolean

    ''' <summary>A setting that is on until first changed.</summary>
    Public Sub New(ByVal name As String)
        Me.New(name, True)
    End Sub

    Public Sub New(ByVal name As String, ByVal defaultValue As Boolean)
        m_name = name
        m_default = defaultValue
    End Sub

    ''' <summary>The setting of that name.</summary>
    Public Shared Function a(ByVal name As String) As Boolean
        Return New BooleanTweaker(name).Value
    End Function

    Public ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Public Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            Return PersistentStore.d(Of Boolean)(m_name, m_default)
        End Get
        Set(ByVal value As Boolean)
            PersistentStore.c(Of Boolean)(m_name, value)
        End Set
    End Property

End Class
