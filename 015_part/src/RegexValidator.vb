' Checks a text box's text against an address pattern with one at sign and a dotted domain,
' rechecking on every text change through the base class.
Imports System.Text.RegularExpressions

Public Class RegexValidator
    Inherits ControlValidator

    Public Sub New(ByVal control__ As TextBox, ByVal text As String)
        MyBase.New(control__, text)
    End Sub

    Public Overloads Overrides Function Activate() As Boolean
        Return MatchesPattern(_control.Text)
    End Function

    Public Function MatchesPattern(ByVal text As String) As Boolean
        Dim r As Regex = New Regex("^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$")
        If (text IsNot Nothing) AndAlso (r.IsMatch(text)) Then Return True
        Return False
    End Function

    Public Overloads Overrides Sub IsActive()
        ' Revalidate whenever the text changes.
        AddHandler _control.TextChanged, AddressOf OnStateChanged
    End Sub
End Class
