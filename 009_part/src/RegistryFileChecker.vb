''' <summary>
''' Checks the data of every value in one HKEY_LOCAL_MACHINE key against ValueFilter and enqueues
''' each match with its value name and data. CheckValues opens the key read-only into the inherited
''' RegKey, puts each value name in ItemName and calls CheckStop before handling it. A StopException
''' is rethrown so it leaves the method, while any other error is only logged.
''' </summary>
Public Class RegistryFileChecker
    Inherits TweakBase
    Protected Overrides Sub Run()
        Me.CheckValues()
    End Sub

    Public Sub CheckValues()
        Me.ShowStatus(Module1.GetString("", 9))

        Me.CheckStop()

        Try
            Me.RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Module1.GetString("", 9))

            If Me.RegKey Is Nothing Then Return

            Dim valueNames As String() = Me.RegKey.GetValueNames()
            Dim index As Integer = 0
            While index < valueNames.Length
                Me.ItemName = valueNames(index)
                Me.ShowStatus(Module1.GetString("", 9) & Me.ItemName)
                Me.CheckStop()

                Try
                    ' A value that is missing yields "" by default. CStr turns numeric data such
                    ' as a DWORD into its digits, but binary data fails to convert, so the error
                    ' is logged at the handler below and only that value is skipped.
                    Dim text As String = CStr(Me.RegKey.GetValue(Me.ItemName, ""))

                    ' The data is tested as it stands and again after a prefix: the parent of the
                    ' system folder plus a fixed string. For example, a system folder of
                    ' C:\Windows\System32 gives C:\Windows as the start of that prefix. OrElse
                    ' skips the second test when the first one matches.
                    If ValueFilter.IsMatch(text) OrElse ValueFilter.IsMatch(System.IO.Directory.GetParent(System.Environment.GetFolderPath(Environment.SpecialFolder.System)).ToString() & Module1.GetString("", 9) & text) Then
                        Me.EnqueueEntry(Module1.GetString("", 9), Module1.GetString("", 9), Me.ItemName, text, Module1.GetString("", 9))
                    End If
                Catch ex As StopException
                    Throw
                Catch ex2 As Exception
                    ErrorLogger.Log(ex2)
                End Try

                index += 1
            End While
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try

    End Sub
End Class
