''' <summary>Opens the program's web page for reporting a problem.</summary>
Public Class FeedbackReport
    Implements Interfaces.IProgramsLauncher

    Private ReadOnly m_address As String

    Public Sub New(ByVal address As String)
        m_address = address
    End Sub

    Public ReadOnly Property Name() As String Implements Interfaces.IProgramsLauncher.Name
        Get
            Return "Report a problem"
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements Interfaces.IProgramsLauncher.Description
        Get
            Return "Opens the web page for reporting a problem."
        End Get
    End Property

    Public Sub a() Implements Interfaces.IProgramsLauncher.Launch
        Dim link As New WebLink(m_address)
        link.Open()
    End Sub

End Class
