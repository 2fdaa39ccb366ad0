' Provides registry helpers for the tweak classes. Reads and writes open the subkey below a given
' root for each call and close it through Using. WriteValue creates a missing key and retries
' itself, and Copy and MoveSubKey rest on the recursive RestoreRegistryBackup. DeleteValue,
' DeleteKeyTree, ReadValue and WriteValue log unexpected exceptions through ErrorLogger and
' rethrow them, while an absent key or value counts as success.
Imports Microsoft.Win32

Class RegistryHelper

    Private Shared Sub Copy(ByVal from As RegistryKey, ByVal name As String, ByVal newkeyname As String)
        ' The target is created even when the source is missing. In that case source is Nothing,
        ' which Using allows, and RestoreRegistryBackup swallows the NullReferenceException,
        ' leaving an empty copy.
        Using newkey As RegistryKey = from.CreateSubKey(newkeyname), source As RegistryKey = from.OpenSubKey(name)
            RestoreRegistryBackup(source, newkey)
        End Using
    End Sub

    ' Deletes registry value
    Public Shared Function DeleteValue(ByVal key As RegistryKey, ByVal path As String, ByVal name As String) As Boolean
        Try
            Using dw As RegistryKey = key.OpenSubKey(path, True)
                If dw IsNot Nothing Then
                    ' An absent value raises ArgumentException, which the empty catch turns into
                    ' success, so this function returns True or throws.
                    dw.DeleteValue(name)
                Else
                    Return True
                End If
            End Using
        Catch argEx As ArgumentException
        Catch ex As Exception
            ErrorLogger.LogError(ex)
            Throw
        End Try
        Return True
    End Function

    ' Deletes registry key
    Public Shared Function DeleteKeyTree(ByVal key As RegistryKey, ByVal name As String) As Boolean
        Try
            ' DeleteSubKeyTree throws ArgumentException when the subkey is absent, and that case
            ' is treated as already deleted. An empty name names the hive itself, which .NET on
            ' Windows refuses with the same exception and Mono would empty, so it is refused here.
            If name = "" Then Throw New ArgumentException(name)
            key.DeleteSubKeyTree(name)
        Catch argEx As ArgumentException
        Catch ex As Exception
            ErrorLogger.LogError(ex)
            Throw
        End Try
        Return True
    End Function

    ' Runs a command through the command interpreter without a window
    Public Shared Sub RunCommand(ByVal command As String)
        Try
            Dim startInfo As ProcessStartInfo = New ProcessStartInfo("cmd.exe", "/c " & command) With {
                .RedirectStandardError = False,
                .RedirectStandardInput = False,
                .RedirectStandardOutput = False,
                .UseShellExecute = False,
                .CreateNoWindow = True
            }
            ' Dispose only frees the Process object, and cmd.exe keeps running with nothing
            ' waiting for it. Start failures are only logged, so callers never learn the outcome.
            Using proc As Process = New Process() With {.StartInfo = startInfo}
                proc.Start()
            End Using
        Catch ex As Exception
            ErrorLogger.LogError(ex)
        End Try
    End Sub

    Public Shared Function ReadFlag(ByVal key As RegistryKey, ByVal path As String, ByVal name As String, ByVal defaultval As Object, ByVal revRes As Boolean) As Boolean
        ' Values compare as text, so DWORD 0 and string "0" both give "0". defaultval must not be
        ' Nothing when the value may be absent, since ToString runs on the result.
        Dim ret As String = ReadValue(key, path, name, defaultval).ToString()
        ' For example, a stored 1 gives "1", so revRes True returns True and revRes False returns
        ' False; a stored 0 gives the opposite.
        If revRes Then
            Return Not (ret Is Nothing Or ret = "0")
        End If
        If ret Is Nothing Or ret = "0" Then
            Return True
        End If
        Return False
    End Function

    ' Retrieves value of registry key
    Public Shared Function ReadValue(ByVal key As RegistryKey, ByVal path As String, ByVal name As String, ByVal defaultval As Object) As Object
        Try
            Using reg As RegistryKey = key.OpenSubKey(path, False)
                If reg Is Nothing Then
                    Return defaultval
                End If
                Return reg.GetValue(name, defaultval)
            End Using
        Catch ex As Exception
            ErrorLogger.LogError(ex)
            Throw
        End Try
    End Function

    ' Restores registry backup
    Private Shared Sub RestoreRegistryBackup(ByVal from As RegistryKey, ByVal [to] As RegistryKey)
        Try
            For Each s As String In from.GetValueNames()
                Dim value As [Object] = from.GetValue(s)
                ' Keeping the kind stops DWORD, binary or multi-string values from being rewritten
                ' as another type. Same-named target values are overwritten, and target-only
                ' values remain.
                Dim kind As RegistryValueKind = from.GetValueKind(s)
                [to].SetValue(s, value, kind)
            Next

            For Each s As String In from.GetSubKeyNames()
                ' A subkey that cannot be opened gives Nothing. The recursive call then throws
                ' inside its own Try and returns, so only that subtree is skipped and the loop
                ' goes on.
                Using fromSub As RegistryKey = from.OpenSubKey(s), toSub As RegistryKey = [to].CreateSubKey(s)
                    RestoreRegistryBackup(fromSub, toSub)
                End Using
            Next
        Catch nullArgEx As ArgumentNullException
        Catch nullRefEx As NullReferenceException
        End Try
    End Sub


    ' Sets registry value
    Public Shared Function WriteValue(ByVal key As RegistryKey, ByVal path As String, ByVal name As String, ByVal val As [Object], ByVal kind As RegistryValueKind) As Boolean
        Try
            Using reg As RegistryKey = key.OpenSubKey(path, True)

                ' Если такой вообще нет, то надо его создать.
                If reg Is Nothing Then
                    ' The new key is closed at once and the write is retried through a fresh open
                    ' that now finds it. False tells the caller the key had to be created, though
                    ' the value was still written.
                    key.CreateSubKey(path).Close()
                    WriteValue(key, path, name, val, kind)
                    Return False
                End If

                reg.SetValue(name, val, kind)
                Return True
            End Using
        Catch e As Exception
            ErrorLogger.LogError(e)
            Throw
        End Try

    End Function


    Public Shared Function MoveSubKey(ByVal k As RegistryKey, ByVal path As String, ByVal name As String) As Boolean
        Try
            ' Copy runs first so that the data exists under the new name before the old tree is
            ' removed.
            Copy(k, path, name)

            k.DeleteSubKeyTree(path)
            Return True
        Catch argEx As ArgumentException
            ' A missing path ends here with True, after Copy has left an empty key under name.
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Deletes a cleaner's finding: the value valueName of the key, or the key itself when valueName
    ''' is empty. hive is the root's name (HKEY_LOCAL_MACHINE, ...), key the path below it.
    ''' </summary>
    Public Shared Sub a(ByVal hive As String, ByVal key As String, ByVal valueName As String)
        ' hive is compared with each root's Name, such as "HKEY_CURRENT_USER". The five names
        ' differ, so at most one root acts, and an unknown hive changes nothing.
        For Each root As RegistryKey In New RegistryKey() {Registry.ClassesRoot, Registry.CurrentUser, Registry.LocalMachine, Registry.Users, Registry.CurrentConfig}
            If root.Name = hive Then
                If valueName = "" Then
                    DeleteKeyTree(root, key)
                Else
                    DeleteValue(root, key, valueName)
                End If
            End If
        Next
    End Sub

End Class
