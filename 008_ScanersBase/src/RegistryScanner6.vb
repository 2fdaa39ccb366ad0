''' <summary>
''' Scans the value names under one machine-wide registry key and sends to Backup every value whose
''' data names a protected path. The data is tested as given and also joined onto the folder above
''' the system directory. Abort exceptions are rethrown so a scan can be cancelled, while any other
''' error is logged and skipped, for one value or for the whole key.
''' </summary>
Public Class RegistryScanner6
    Inherits ScanBase

    Protected Overrides Sub Execute()
        ScanRegistry()
    End Sub

    Public Sub ScanRegistry()
        ApplyHeaderPath("WindowsLogic")
        FlushStatusLabel()

        Try

            m_tMainKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("\Steam\")

            If m_tMainKey IsNot Nothing Then
                Dim SubKeys = m_tMainKey.GetValueNames()

                Dim i = 0
                Do While SubKeys.Length > i
                    m_sKey = SubKeys(i)
                    ' Shows each value name in the status header before it is checked.
                    ApplyHeaderPath("\Steam\" & m_sKey)
                    FlushStatusLabel()

                    Try
                        Dim ss As String
                        ' CStr throws for data such as binary arrays; the inner catch logs it and
                        ' goes on to the next value.
                        ss = CStr(m_tMainKey.GetValue(m_sKey, ""))

                        If SystemPathChecker.IsProtectedPath(ss) Then
                            Backup("\Steam\", "\Steam\", m_sKey, ss, "")
                        ElseIf SystemPathChecker.IsProtectedPath(String.Concat(IO.Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.System)), "\Steam\", ss)) Then
                            Backup("\Steam\", "\Steam\", m_sKey, ss, "")
                        End If

                    Catch ex As AbortException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.LogException(ex)
                    End Try

                    i = i + 1

                Loop
            End If

        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.LogException(ex)
        End Try

    End Sub

End Class
