''' <summary>
''' Accepts a text box whose text holds at least one non-whitespace character, so spaces alone fail,
''' and rechecks on each text change to refresh the error icon.
''' </summary>
Public Class RequiredTextBoxValidator
    Inherits ControlValidator
    Public Sub New(ByVal control__ As TextBox, ByVal text As String)
        MyBase.New(control__, text)
    End Sub


    Public Overloads Overrides Function Activate() As Boolean
        Dim t As TextBox = CType(_control, TextBox)
        Return (t.Text.Trim.Length > 0)
    End Function

    Public Overloads Overrides Sub IsActive()
        ' Revalidate whenever the text changes.
        AddHandler CType(_control, TextBox).TextChanged, AddressOf OnStateChanged
    End Sub
End Class
