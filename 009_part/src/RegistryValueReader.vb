''' <summary>
''' Reads every value of one HKEY_LOCAL_MACHINE key, which is opened writable. It enqueues an entry
''' with a footer for each value whose name matches ValueFilter or whose data converts to the number
''' zero. ReadValues leaves each name in ItemName and its data in ItemValue, and calls CheckStop
''' before each value. A StopException is rethrown, and any other error is logged.
''' </summary>
Public Class RegistryValueReader
    Inherits TweakBase

    Protected Overrides Sub Run()
        Me.ReadValues()
    End Sub

    Public Sub ReadValues()
        Dim valueNames As String()

        Me.ShowStatus(Module1.GetString("", 13))
        Me.CheckStop()

        Try
            Me.RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Module1.GetString("", 13), True)

            If Me.RegKey Is Nothing Then Return

            valueNames = Me.RegKey.GetValueNames()
            Dim index As Integer = 0
            While index < valueNames.Length
                Me.ItemName = valueNames(index)
                Me.ShowStatus(Module1.GetString("", 13) & Me.ItemName)
                Me.CheckStop()

                Try
                    Me.ItemValue = CStr(Me.RegKey.GetValue(Me.ItemName, ""))

                    ' A name match takes priority, so that value is enqueued with its real data
                    ' even when that data is zero.
                    If ValueFilter.IsMatch(Me.ItemName) Then
                        Me.EnqueueEntryWithFooter(Module1.GetString("", 13), Module1.GetString("", 13), Me.ItemName, Me.ItemValue, Localizator.SG.Tr(Localizator.SG.Tr(Module1.GetString("", 13), 2228), 2228), Module1.GetString("", 13))
                    ElseIf CDbl(Me.ItemValue) = 0 Then
                        Me.EnqueueEntryWithFooter(Module1.GetString("", 13), Module1.GetString("", 13), Me.ItemName, CStr(0), Localizator.SG.Tr(Localizator.SG.Tr(Module1.GetString("", 13), 2228), 2228), Module1.GetString("", 13))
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
