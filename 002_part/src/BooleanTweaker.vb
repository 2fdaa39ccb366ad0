Imports Interfaces

''' <summary>
''' A tick kept in the program's settings under its name (ticked until first changed). It has no
''' caption of its own, so the editor it is attached to keeps its text.
''' </summary>
Public Class BooleanTweaker
    Implements IBooleanTweaker

    Private ReadOnly m_name As String

    Public Sub New(ByVal name As String)
        m_name = name
    End Sub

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
            Return PersistentStore.ReadValue(m_name, True)
        End Get
        Set(ByVal value As Boolean)
            PersistentStore.SetValue(m_name, value)
        End Set
    End Property

End Class
