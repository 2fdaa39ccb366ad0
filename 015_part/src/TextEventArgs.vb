Public Class TextEventArgs
    Inherits EventArgs

    Public Text As String

    ''' <summary>
    ''' Text is stored as passed, so handlers may receive Nothing.
    ''' </summary>
    Public Sub New(ByVal AText As String)
        Text = AText
    End Sub
End Class
