''' <summary>The program's message boxes.</summary>
Public Module Notifier

    ''' <summary>Shows an error.</summary>
    Public Sub b(ByVal message As String)
        MessageBox.Show(message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>Shows a notice.</summary>
    Public Sub c(ByVal message As String)
        MessageBox.Show(message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Public Sub ShowError(ByVal message As String)
        b(message)
    End Sub

    Public Function AskQuestion(ByVal question As String) As DialogResult
        Return MessageBox.Show(question, Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
    End Function

    Public Function Ask(ByVal question As String, ByVal buttons As MessageBoxButtons) As DialogResult
        Return MessageBox.Show(question, Application.ProductName, buttons, MessageBoxIcon.Question)
    End Function

    Public Function AskYesNo(ByVal question As String) As DialogResult
        Return AskQuestion(question)
    End Function

    Public Sub ShowWarning(ByVal message As String)
        MessageBox.Show(message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

End Module
