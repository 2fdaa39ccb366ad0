''' <summary>
''' Scans the machine-wide SharedDLLs registry key, opened writable, where each value name is
''' checked as a file path and each value's data as a number. An entry is queued with the label
''' Invalid SharedFile when FileChecker.c reports true for the name. Otherwise it is queued when the
''' data converts to 0, and 0 is then passed as the value. AbortSignal is rethrown, while other
''' errors are logged and the loop continues with the next entry.
''' </summary>
Public Class SharedDllScanner
    Inherits TweakBase


    Protected Overrides Sub Execute()
        ScanSharedDlls()
    End Sub

    Public Sub ScanSharedDlls()
        k("SharedDLLs: SOFTWARE\Microsoft\Windows\CurrentVersion\SharedDLLs")
        g()

        Try

            ae = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\SharedDLLs", True)
            If ae Is Nothing Then
                Return
            End If

            Dim nams() As String = ae.GetValueNames
            Dim i As Integer = 0
            While i < nams.Length

                'Iterate
                ac = nams(i)
                k("SharedDLLs: SOFTWARE\Microsoft\Windows\CurrentVersion\SharedDLLs\" & ac)
                g()

                Try

                    'Check validity
                    ad = CStr(ae.GetValue(ac, ""))
                    If FileChecker.c(ac) Then

                        QueueTweak("HKEY_LOCAL_MACHINE", "SOFTWARE\Microsoft\Windows\CurrentVersion\SharedDLLs", ac, ad, "Invalid SharedFile", "value")

                    ElseIf CDbl(ad) = 0 Then

                        ' CDbl throws on non-numeric data, so that entry is logged and skipped;
                        ' for example, data 0 is queued and data 3 is not.
                        QueueTweak("HKEY_LOCAL_MACHINE", "SOFTWARE\Microsoft\Windows\CurrentVersion\SharedDLLs", ac, CStr(0), "Invalid SharedFile", "value")

                    End If

                Catch ex As AbortSignal
                    Throw

                Catch ex As System.Exception

                    ErrorLogger.c(ex)

                End Try

                i += 1

            End While

        Catch ex As AbortSignal
            Throw

        Catch ex As System.Exception

            ErrorLogger.c(ex)

        End Try

    End Sub

End Class
