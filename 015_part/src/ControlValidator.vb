Public MustInherit Class ControlValidator
    Implements IChangeNotifier

    Protected _control As Control
    Protected _errorProvider As ErrorProvider 'Предупреждение возле проверяемого объекта
    Protected _errorMessage As String                  'Текст ошибки

    Protected Sub New(ByVal control__ As Control, ByVal text As String)

        _control = control__
        _errorMessage = text
        IsActive()

        ' Bind the control's EnabledChanged event to
        ' the OnStateChanged method.
        AddHandler control__.EnabledChanged, AddressOf OnStateChanged

        ' Initialize the ErrorProvider.
        _errorProvider = New ErrorProvider()

        ' Blink only when the error text changes.
        _errorProvider.SetIconAlignment(_control, ErrorIconAlignment.MiddleRight)
        _errorProvider.SetIconPadding(_control, 0)
        _errorProvider.BlinkStyle = ErrorBlinkStyle.BlinkIfDifferentError

        ' Call the OnStateChanged event procedure manually to set
        ' the initial state of the ErrorProvider.
        OnStateChanged(Nothing, Nothing)
    End Sub
    Public MustOverride Function Activate() As Boolean
    Public MustOverride Sub IsActive()

    ' Declare the Changed event that will be raised when
    ' the validated control changes.
    Public Event Changed As EventHandler Implements IChangeNotifier.Changed


    ''' <summary>
    ''' Вывод результата проверки возле элемента
    ''' </summary>
    Public Sub ShowValidation() Implements IChangeNotifier.Activate
        If (Not IsAcceptable()) Then
            _errorProvider.SetError(_control, _errorMessage)
        Else
            _errorProvider.SetError(_control, String.Empty)
        End If
    End Sub

    Public Function IsAcceptable() As Boolean Implements IChangeNotifier.IsActive
        If (Not Activate()) Then
            Return Not _control.Enabled
        End If
        Return True
    End Function

    Protected Sub OnStateChanged(ByVal sender As Object, ByVal e As EventArgs)
        ShowValidation()
        RaiseEvent Changed(sender, e)
    End Sub

End Class
