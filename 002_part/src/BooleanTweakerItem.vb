''' <summary>
''' One option of a select tweak that has no setting behind it: its name, its description and whether
''' it is on, kept by the option itself from the value it is made with.
''' </summary>
Public Class BooleanTweakerItem
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly m_name As String
    Private ReadOnly m_description As String
    Private m_value As Boolean

    Public Sub New(ByVal name As String, ByVal description As String, ByVal value As Boolean)
        m_name = name
        m_description = description
        m_value = value
    End Sub

    Public ReadOnly Property Name As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return m_name
        End Get
    End Property

    Public ReadOnly Property Description As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return m_description
        End Get
    End Property

    Public Property Value As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return m_value
        End Get
        Set(ByVal value As Boolean)
            m_value = value
        End Set
    End Property

End Class
