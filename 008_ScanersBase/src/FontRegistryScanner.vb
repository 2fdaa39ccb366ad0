' Reads every value under the machine-wide Fonts registry key, opened read-only, and queues an
' entry labelled Invalid Font when FileChecker.c reports true for its data, either as given or as
' a file name in the Fonts folder. k and g run before the scan and again before each entry.
' AbortSignal is rethrown at both levels so a stop ends the scan. Other errors are logged, and the
' loop moves on to the next entry.
Imports System.IO


Public Class FontRegistryScanner
    Inherits TweakBase


    'SharedFonts

    Protected Overrides Sub Execute()
        ScanFonts()
    End Sub

    'Installed fonts are held in the windows/fonts folder and pointed to by the registry entries for reference
    Public Sub ScanFonts()
        k("Font: SOFTWARE\Microsoft\Windows NT\CurrentVersion\Fonts")
        g()

        Try

            ae = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Fonts")
            ' If the key is absent, nothing is queued.
            If ae Is Nothing Then
                Return
            End If

            Dim nams() As String = ae.GetValueNames
            Dim i As Integer = 0
            While i < nams.Length

                'Iterate
                ac = nams(i)
                k("Font: SOFTWARE\Microsoft\Windows NT\CurrentVersion\Fonts\" & ac)
                g()

                Try

                    Dim val As String = CStr(ae.GetValue(ac, ""))

                    'Check file exist
                    If FileChecker.c(val) Then

                        QueueTweak("HKEY_LOCAL_MACHINE", "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Fonts", ac, val, "Invalid Font")

                    ElseIf FileChecker.c(System.IO.Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.System)).FullName & "\Fonts\" & val) Then

                        ' The second path comes from the system folder's parent: for example,
                        ' C:\Windows\System32 with data arial.ttf gives
                        ' C:\Windows\Fonts\arial.ttf.
                        QueueTweak("HKEY_LOCAL_MACHINE", "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Fonts", ac, val, "Invalid Font")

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
