''' <summary>
''' Fills Entries with one RegistryHiveBackup per non-empty value under a key reached through four
''' nested HKEY_LOCAL_MACHINE subkeys. Every entry shares this object's single DriveScanner.
''' </summary>
Public Class RegistryInventory
    Public Entries As List(Of RegistryHiveBackup)
    Private scanner As New DriveScanner
    Public Sub New()
        Me.Entries = New List(Of RegistryHiveBackup)
    End Sub
    Public Sub LoadEntries()
        Try
            ' If any subkey is missing, OpenSubKey returns Nothing and the next call throws. The
            ' empty outer Catch then ends loading.
            Dim registryKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Decode("", 5)).OpenSubKey(Decode("", 5)).OpenSubKey(Decode("", 5)).OpenSubKey(Decode("", 5))
            Dim valueNames As String() = registryKey.GetValueNames()
            Dim i As Integer = 0
            While i < valueNames.Length
                Dim text As String = registryKey.GetValue(valueNames(i)).ToString()
                ' Empty values are skipped.
                If text.Length <= 0 Then
                    i += 1
                Else
                    Try
                        Dim item As New RegistryHiveBackup(valueNames(i), text, Me.scanner)
                        ' Entries is never cleared, so a second call appends the same values
                        ' again.
                        Me.Entries.Add(item)
                    Catch ex As Exception
                        ' A failure on one value is logged and the loop moves on to the next.
                        ErrorLogger.c(ex)
                    End Try
                    i += 1
                End If
            End While
        Catch
        End Try
    End Sub
End Class
