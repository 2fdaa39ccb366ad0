' Walks registry keys and values and hands matching entries to SendReport, with three scanners
' that each override Run to start their own scan. RegistryScanner walks each subkey of the keys it
' opens under Registry.LocalMachine and then Registry.CurrentUser depth-first, folds HasNoValues
' results into the shared bc flag, and reports a subkey when the flag is still True after its
' walk. RegistryValueScanner and SystemFileValueScanner each read the values of one fixed key.
' They report a value when KeyNameValidator.c accepts it, or when it passes a second check: a zero
' numeric test in the first scanner, or a path under the System folder's parent in the second. In
' every method StopScanException is rethrown so a stop unwinds the whole scan, while any other
' exception goes to ErrorLog.c and scanning moves on.
#Region " Imports "

Imports System.IO
Imports Microsoft.Win32

#End Region

Public Class RegistryScanner : Inherits ErrorReporterBase

#Region " Methods "

    ''' <summary>
    ''' Handles one key by folding HasNoValues(rootKey, keyName) into bc with And, so once any call
    ''' returns False, bc stays False until ScanRegistry resets it. A call that throws leaves bc
    ''' unchanged, since the exception is logged before the assignment completes.
    ''' </summary>
    Private Sub RecursiveProcessRegKey(ByVal rootKey As RegistryKey, ByVal keyName As String)
        Try
            k()
            q(REG_SEPARATOR & keyName)
            bc = bc And HasNoValues(rootKey, keyName)
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first walk below keyName: for each child it first handles the child itself through
    ''' RecursiveProcessRegKey, then recurses into that child's own children. Each path is built as
    ''' parent, REG_SEPARATOR, child. Example: under A with children B and C, it visits A+B,
    ''' everything below A+B, and then A+C.
    ''' </summary>
    Private Sub RecursiveProcessRegKeys(ByVal rootKey As RegistryKey, ByVal keyName As String)
        Try
            If String.Equals(keyName, "") Then
                Return
            End If

            ' OpenSubKey returns Nothing for an absent key, which ends this branch quietly. Every
            ' level reopens its key from rootKey by the full relative path.
            Dim key As RegistryKey = rootKey.OpenSubKey(keyName)
            If key Is Nothing Then
                Return
            End If

            Dim subKeys() As String = key.GetSubKeyNames()
            Dim subKeysCount As Integer = 0
            While subKeysCount < subKeys.Length
                Dim subKey As String = subKeys(subKeysCount)
                ' The per-child Try lets one failing child be logged and skipped while its
                ' siblings are still walked.
                Try
                    k()
                    q(REG_SEPARATOR & keyName & REG_SEPARATOR & subKey)
                    RecursiveProcessRegKey(rootKey, keyName & REG_SEPARATOR & subKey)
                    RecursiveProcessRegKeys(rootKey, keyName & REG_SEPARATOR & subKey)
                Catch ex As StopScanException
                    Throw
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try

                subKeysCount = subKeysCount + 1
            End While
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Run only delegates, so the scan can be started through the base class or by calling
    ''' ScanRegistry directly.
    ''' </summary>
    Protected Overrides Sub Run()
        Me.ScanRegistry()
    End Sub

    ''' <summary>
    ''' Both hive passes follow the same steps: list the subkeys, skip names that fail the filter on
    ''' af, and walk each remaining subkey. A report naming the subkey is sent if bc is still True,
    ''' then bc is set back to True so the next subkey is judged on its own.
    ''' </summary>
    Public Sub ScanRegistry()
        q("HKEY_LOCAL_MACHINE")
        k()
        Try
            ah = Registry.LocalMachine.OpenSubKey("")
            ' Returning here leaves the whole method, so the CurrentUser pass below does not run
            ' either.
            If ah Is Nothing Then
                Return
            End If

            Dim subKeys() As String = ah.GetSubKeyNames()
            Dim subKeysCount As Integer = 0
            While subKeysCount < subKeys.Length
                af = subKeys(subKeysCount)
                q("" & af)
                k()
                If af.ToLower() <> "" AndAlso af.ToLower() <> "" AndAlso af.ToLower() <> "" AndAlso af.ToLower() <> "" Then
                    RecursiveProcessRegKey(Registry.LocalMachine, "" & af)
                    RecursiveProcessRegKeys(Registry.LocalMachine, "" & af)
                    ' True only if no HasNoValues call during this subkey's walk returned False.
                    If bc Then
                        SendReport("", "" & af, "", "", "")
                    End If

                    bc = True
                End If

                subKeysCount = subKeysCount + 1
            End While
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try

        ' Same walk as above, over Registry.CurrentUser.
        Try
            ah = Registry.CurrentUser.OpenSubKey("")
            If ah Is Nothing Then
                Return
            End If

            Dim subKeys() As String = ah.GetSubKeyNames()
            Dim subKeysCount As Integer = 0
            While subKeysCount < subKeys.Length
                af = subKeys(subKeysCount)
                q("" & af)
                k()
                If af.ToLower() <> "" AndAlso af.ToLower() <> "" AndAlso af.ToLower() <> "" AndAlso af.ToLower() <> "" Then
                    RecursiveProcessRegKey(Registry.CurrentUser, "" & af)
                    RecursiveProcessRegKeys(Registry.CurrentUser, "" & af)
                    If bc Then
                        SendReport("", "" & af, "", "", "")
                    End If

                    bc = True
                End If

                subKeysCount = subKeysCount + 1
            End While
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

#End Region

End Class

Public Class RegistryValueScanner : Inherits ErrorReporterBase

#Region " Methods "

    Protected Overrides Sub Run()
        Me.ScanValues()
    End Sub

    Public Sub ScanValues()
        q(REG_SEPARATOR & "AppInit_DLLs")
        k()
        Try
            ' The second argument True requests write access. If the process lacks that
            ' permission, OpenSubKey throws and the outer catch logs it, ending this scan.
            ah = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Windows", True)
            If ah Is Nothing Then
                Return
            End If

            Dim vals() As String = ah.GetValueNames()
            Dim valsCount As Integer = 0
            While valsCount < vals.Length
                af = vals(valsCount)
                q("" & af)
                k()
                Try
                    ag = CStr(ah.GetValue(af, ""))
                    ' There are two report cases. If the name passes KeyNameValidator.c, the data
                    ' is reported as read. Otherwise, data that converts to the number 0 is
                    ' reported as "0". Example: data "0" gives CDbl 0 and a report, while data
                    ' "abc" makes CDbl throw InvalidCastException, which the inner catch logs
                    ' before the next value.
                    If KeyNameValidator.c(af) Then
                        SendReport("", "", af, ag, Localizator.SG.Tr(Localizator.SG.Tr("", 2228), 2228), "")
                    ElseIf CDbl(ag) = 0 Then
                        SendReport("", "", af, CStr(0), Localizator.SG.Tr(Localizator.SG.Tr("", 2228), 2228), "")
                    End If
                Catch ex As StopScanException
                    Throw
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try

                valsCount = valsCount + 1
            End While
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

#End Region

End Class

Public Class SystemFileValueScanner : Inherits ErrorReporterBase

#Region " Methods "

    Protected Overrides Sub Run()
        Me.ScanValueFiles()
    End Sub

    Public Sub ScanValueFiles()
        Dim sval As String

        q(REG_SEPARATOR & "Services")
        k()
        Try
            ' Reads the values of the key that REG_PROCKEY_SERVICES names under
            ' Registry.LocalMachine, opened without write access.
            ah = Registry.LocalMachine.OpenSubKey(REG_PROCKEY_SERVICES)
            If ah Is Nothing Then
                Return
            End If

            Dim vals() As String = ah.GetValueNames()
            Dim valsCount As Integer = 0
            While valsCount < vals.Length
                af = vals(valsCount)
                q("" & af)
                k()
                Try
                    sval = CStr(ah.GetValue(af, ""))
                    ' Each value is reported at most once. Its data is checked first as is, then,
                    ' through ElseIf, prefixed with the System folder's parent and REG_SEPARATOR.
                    ' Example: with the System folder at C:\Windows\System32, data X is checked
                    ' second as C:\Windows joined to X. Both branches send the same report, with
                    ' the value name and the original data.
                    If KeyNameValidator.c(sval) Then
                        SendReport("", "", af, sval, "")
                    ElseIf KeyNameValidator.c(String.Concat(Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.System)), REG_SEPARATOR, sval)) Then
                        SendReport("", "", af, sval, "")
                    End If
                Catch ex As StopScanException
                    Throw
                Catch ex As Exception
                    ErrorLog.c(ex)
                End Try

                valsCount = valsCount + 1
            End While
        Catch ex As StopScanException
            Throw
        Catch ex As Exception
            ErrorLog.c(ex)
        End Try
    End Sub

#End Region

End Class
