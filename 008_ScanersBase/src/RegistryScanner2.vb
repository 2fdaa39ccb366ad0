' Reads the value names under two HKLM registry keys, reports progress for each one, and records
' entries through addAllLinesFromFile. A value with empty data is always recorded. Otherwise its
' data and name are joined into a path, and the entry is recorded only if
' SystemPathChecker.IsProtectedPath accepts that path. Each pass has its own Try, so a failure in
' the first still lets the second run. Both passes use the key and nameKey fields.
Imports Microsoft.Win32

Public Class RegistryScanner2
    Inherits ScanBase

    Protected Overrides Sub Execute()
        ScanRegistry()
    End Sub

    Public Sub ScanRegistry()
        Dim lstrOldPath As String
        Dim namesKeys() As String
        Dim index As Integer
        Dim namesKeys2() As String
        Dim index2 As Integer
        Dim regValue As String
        ' dd is the second argument to every [Module].Decrypt call in this method.
        Dim dd As Integer = 19

        SetState([Module].Decrypt("", dd))
        Process()

        Try
            ' OpenSubKey opens the key read-only and returns Nothing if the key is absent, which
            ' the If below covers.
            key = Registry.LocalMachine.OpenSubKey("SOFTWARE")
            If key IsNot Nothing Then
                namesKeys = key.GetValueNames()
                For index = 0 To namesKeys.Length - 1
                    nameKey = namesKeys(index)
                    SetState("CurrentKey/" & nameKey)
                    Process()
                    Try
                        ' GetValue returns "" for a missing value. CStr converts numeric data, but
                        ' array data throws and is logged by the inner Catch.
                        regValue = CStr(key.GetValue(nameKey, ""))
                        If regValue <> "" Then
                            ' A separator is added only when one is missing. "C:/Apps" or
                            ' "C:/Apps/" with "tool.exe" both give "C:/Apps/tool.exe".
                            If Not regValue.EndsWith("/") Then
                                lstrOldPath = regValue & "/" & nameKey
                            Else
                                lstrOldPath = regValue & nameKey
                            End If
                            If SystemPathChecker.IsProtectedPath(lstrOldPath) Then
                                addAllLinesFromFile([Module].Decrypt("", dd), [Module].Decrypt("", dd), nameKey, regValue, [Module].Decrypt("", dd))
                            End If
                        Else
                            ' Empty data is recorded without the path check, with "" as the fourth
                            ' argument.
                            addAllLinesFromFile([Module].Decrypt("", dd), [Module].Decrypt("", dd), nameKey, "", [Module].Decrypt("", dd))
                        End If
                    Catch ex As AbortException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.HandleException(ex)
                    End Try
                Next
            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.HandleException(ex)
        End Try

        ' This pass repeats the first one. The key path, the status prefix and the separator come
        ' from [Module].Decrypt instead of literals.
        Try
            key = Registry.LocalMachine.OpenSubKey([Module].Decrypt("", dd))
            If key IsNot Nothing Then
                namesKeys2 = key.GetValueNames()
                For index2 = 0 To namesKeys2.Length - 1
                    nameKey = namesKeys2(index2)
                    SetState([Module].Decrypt("", dd) & nameKey)
                    Process()
                    Try
                        regValue = CStr(key.GetValue(nameKey, ""))
                        If regValue <> "" Then
                            If Not regValue.EndsWith([Module].Decrypt("", dd)) Then
                                lstrOldPath = regValue & [Module].Decrypt("", dd) & nameKey
                            Else
                                lstrOldPath = regValue & nameKey
                            End If
                            If SystemPathChecker.IsProtectedPath(lstrOldPath) Then
                                addAllLinesFromFile([Module].Decrypt("", dd), [Module].Decrypt("", dd), nameKey, regValue, [Module].Decrypt("", dd))
                            End If
                        Else
                            addAllLinesFromFile([Module].Decrypt("", dd), [Module].Decrypt("", dd), nameKey, "", [Module].Decrypt("", dd))
                        End If
                    Catch ex As AbortException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.HandleException(ex)
                    End Try
                Next
            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.HandleException(ex)
        End Try
    End Sub
End Class
