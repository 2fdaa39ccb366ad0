' Scans every value under the local machine Winlogon key and then under a second key, applying the
' same steps to each value. For each value, the data and the value name are joined into one string
' and passed to ValueChecker.c. a is called with the value when its data is empty, or when that
' check returns True. Errors are logged through ErrorLogger.c and the scan goes on, but
' ControlFlowException is rethrown out of the whole method.
Imports Utils
Imports INT
Imports Microsoft.Win32

Public Class RegistryValueScanner
    Inherits ScannerBase
    Protected Overrides Sub Execute()
        ScanRegistryValues()
    End Sub
    ''' <summary>
    ''' Returns nothing; results only leave through calls to a, and the fields ag and ae are
    ''' overwritten by each block.
    ''' </summary>
    Public Sub ScanRegistryValues()
        Dim d As String = Nothing
        Dim c() As String = Nothing
        Dim i As Integer = 0
        Dim f() As String = Nothing
        Dim j As Integer = 0
        Dim h As String
        Me.q("Программы")
        Me.k()
        Try
            ' OpenSubKey opens the key read-only and returns Nothing when it is missing, which the
            ' next check handles.
            ag = Registry.LocalMachine.OpenSubKey("Software\Microsoft\windows nt\CurrentVersion\Winlogon")
            If Not ag Is Nothing Then
                c = ag.GetValueNames()
                i = 0
                While i < c.Length
                    ae = c(i)
                    Me.q("Software\Microsoft\windows nt\CurrentVersion\Winlogon" & ae)
                    k()
                    Try
                        ' Since GetValue defaults to "", a missing value reads as empty, and CStr
                        ' turns numeric data such as DWORD 1 into "1".
                        h = CStr(ag.GetValue(ae, ""))
                        If h = "" Then
                            a(My.Resources.Programs, "Software\Microsoft\windows nt\CurrentVersion\Winlogon", ae, "", "")
                        Else
                            ' For example, data "C:\x" and name "Shell" give "C:\x\winlogonShell",
                            ' and data "C:\x\winlogon" gives the same string.
                            If h.EndsWith("\winlogon") Then
                                d = h & ae
                            Else
                                d = h & "\winlogon" & ae
                            End If
                            If ValueChecker.c(d) Then
                                a(My.Resources.Programs, "Software\Microsoft\windows nt\CurrentVersion\Winlogon", ae, h, "")
                            End If
                        End If
                    Catch ex As ControlFlowException
                        ' Caught before Exception so it is not logged and stops the entire scan.
                        Throw
                    Catch ex As Exception
                        ' Only this value is skipped; the loop moves on to the next name.
                        ErrorLogger.c(ex)
                    End Try
                    i += 1
                End While
            End If
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ' A failure opening or listing the key skips only this block, so the second block
            ' still runs.
            ErrorLogger.c(ex)
        End Try
        ' Second pass with the same per-value logic, reusing ag and ae.
        Try
            ag = Registry.LocalMachine.OpenSubKey("")
            If Not ag Is Nothing Then
                f = ag.GetValueNames()
                j = 0
                While j < f.Length
                    ae = f(j)
                    Me.q("" & ae)
                    k()
                    Try
                        h = CStr(ag.GetValue(ae, ""))
                        If h = "" Then
                            a("", "", ae, "", "")
                        Else
                            If h.EndsWith("") Then
                                d = h & ae
                            Else
                                d = h & "" & ae
                            End If
                            If ValueChecker.c(d) Then
                                a("", "", ae, h, "")
                            End If
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                    j += 1
                End While
            End If
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

End Class
