''' <summary>
''' EventArgs that carries the CollapsiblePanel raising the event; the parameterless constructor
''' leaves Owner Nothing.
''' </summary>
Public Class FormEventArgs
    Inherits EventArgs

    Public Owner As CollapsiblePanel

    Public Sub New()

    End Sub

    Public Sub New(ByVal sender As CollapsiblePanel)
        MyBase.New()
        Me.Owner = sender
    End Sub
End Class
