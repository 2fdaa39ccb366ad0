' Reads every value directly under HKLM SOFTWARE\Classes\Wow6432Node and queues an entry for each
' value that is empty or that passes ValueFilter.c. Run calls ScanRegistryKey, which makes two
' identical passes over the same key: the first queues with an empty last argument, the second
' with "ss_t1". Each value name is passed to q and then k before its data is read. StopException
' is always rethrown so the scan can be ended, while other errors are logged and the scan
' continues.
Imports Microsoft.Win32

Public Class RegistryScanner2
    Inherits TweakBase

    Protected Overrides Sub Run()
        Me.ScanRegistryKey()
    End Sub

    Public Sub ScanRegistryKey()
        Dim strVal As String = ""
        Dim strTmp As String = ""

        q("SOFTWARE\Classes\Wow6432Node\")
        k()

        Try

            ah = Registry.LocalMachine.OpenSubKey("SOFTWARE\Classes\Wow6432Node\")   'значение по умолчанию тоже надо проверять

            If ah Is Nothing Then
                ' If the key cannot be opened, jump to the second pass, which reopens it and
                ' leaves the sub if it is still missing.
                GoTo sts
            End If

            For Each af In ah.GetValueNames()
                q("SOFTWARE\Classes\Wow6432Node\" & af)
                k()

                Try
                    strVal = ah.GetValue(af, "")   'значение может быть null

                    If strVal = "" Then
                        ' Empty or absent data is queued as-is, without going through
                        ' ValueFilter.c.
                        EnqueueEntry("HKEY_LOCAL_MACHINE", "SOFTWARE\Classes\Wow6432Node\", af, "", "")
                    Else
                        'проверяем по наличию в значении строки вида \command
                        If strVal.EndsWith("\command") Then
                            'временно сохраняем значение
                            strTmp = strVal & af
                        Else
                            ' Example: data "C:\x\command" with name "N" gives "C:\x\commandN",
                            ' while data "C:\x" gives "C:\x\N".
                            strTmp = strVal & "\" & af
                        End If

                        If ValueFilter.c(strTmp) Then
                            EnqueueEntry("HKEY_LOCAL_MACHINE", "SOFTWARE\Classes\Wow6432Node\", af, strVal, "")
                        End If
                    End If
                Catch ex As StopException
                    ' Rethrown so that a stop is not swallowed by the per-value logging below; any
                    ' other error skips only this value.
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next

        Catch ex As StopException
            Throw
        Catch ex As Exception
            ' An error while opening or listing the key ends only the first pass, so the second
            ' pass still runs.
            ErrorLogger.c(ex)
        End Try
sts:

        Try

            ah = Registry.LocalMachine.OpenSubKey("SOFTWARE\Classes\Wow6432Node\")

            If ah Is Nothing Then
                Exit Sub
            End If

            For Each af In ah.GetValueNames()
                q("SOFTWARE\Classes\Wow6432Node\" & af)
                k()

                Try
                    strVal = ah.GetValue(af, "")   'значение может быть null

                    If strVal = "" Then
                        ' Same checks as the first pass; only the "ss_t1" tag differs.
                        EnqueueEntry("HKEY_LOCAL_MACHINE", "SOFTWARE\Classes\Wow6432Node\", af, "", "ss_t1")
                    Else
                        'проверяем по наличию в значении строки вида \command
                        If strVal.EndsWith("\command") Then
                            'временно сохраняем значение
                            strTmp = strVal & af
                        Else
                            strTmp = strVal & "\" & af
                        End If

                        If ValueFilter.c(strTmp) Then
                            EnqueueEntry("HKEY_LOCAL_MACHINE", "SOFTWARE\Classes\Wow6432Node\", af, strVal, "ss_t1")
                        End If
                    End If
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next

        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub

End Class
