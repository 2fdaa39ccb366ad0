''' <summary>
''' Applies a non-blank rule to any control's Text, where whitespace alone fails, and rechecks it
''' whenever that text changes.
''' </summary>
Public Class RequiredTextValidator
    Inherits ControlValidator

    Public Sub New(ByVal control__ As Control, ByVal text As String)
        MyBase.New(control__, text)
    End Sub

    Public Overloads Overrides Function Activate() As Boolean
        Return (_control.Text.Trim.Length > 0)
    End Function

    Public Overloads Overrides Sub IsActive()
        ' Revalidate whenever the text changes.
        AddHandler _control.TextChanged, AddressOf OnStateChanged
    End Sub
End Class
