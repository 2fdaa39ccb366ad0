' Reads every value under one HKEY_LOCAL_MACHINE key opened for writing and reports values whose
' name passes CommandPathResolver.IsLaunchableTarget, together with their data. Any other value is
' reported only when its data converts to the number zero. Each value is handled in its own Try,
' so a conversion error is logged and the loop moves on.
Imports Microsoft.Win32

Public Class RegistryValueReporter
    Inherits RegistryProbeBase

    ' Methods
    Protected Overrides Sub RunReport()
        Me.ReportValues()
    End Sub

    Public Sub ReportValues()
        Dim names As String() = Nothing
        Dim index As Integer = 0
        Dim num As Integer = 5
        MyBase.q(Module1.a("", num))
        MyBase.k()
        Try
            Me.ah = Registry.LocalMachine.OpenSubKey(Module1.a("", num), True)
            If Me.ah Is Nothing Then
                Exit Sub
            End If
            names = Me.ah.GetValueNames()
            index = 0
            Do While index < names.Length
                Me.af = names(index)
                MyBase.q(Module1.a("", num) & Me.af)
                MyBase.k()
                Try
                    ' A value that no longer exists yields "" from the default argument.
                    Me.ag = CStr(Me.ah.GetValue(Me.af, ""))
                    If CommandPathResolver.IsLaunchableTarget(Me.af) Then
                        MyBase.Notify(Module1.a("", num), Module1.a("", num), Me.af, Me.ag, Translator.Tr(Translator.Tr(Module1.a("", num), 2228), 2228), Module1.a("", num))
                    ElseIf CDbl(Me.ag) = 0 Then
                        MyBase.Notify(Module1.a("", num), Module1.a("", num), Me.af, CStr(0), Translator.Tr(Translator.Tr(Module1.a("", num), 2228), 2228), Module1.a("", num))
                    End If
                Catch exception1 As RetryableException
                    Throw
                Catch exception2 As Exception
                    ErrorLogger.c(exception2)
                End Try
                index += 1
            Loop
        Catch exception3 As RetryableException
            Throw
        Catch exception As Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

End Class
