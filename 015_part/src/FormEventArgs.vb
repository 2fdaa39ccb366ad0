Public Class FormEventArgs
    Inherits EventArgs

    Public Owner As BaseForm2

    Public Sub New()

    End Sub

    Public Sub New(ByVal sender As BaseForm2)
        MyBase.New()
        Me.Owner = sender
    End Sub
End Class
