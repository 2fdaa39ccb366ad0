' Subclasses probe keys with the emptiness checks and report findings through ApplyTweak.
' ApplyTweak wraps each finding in a RegistryEntry, counts it, and ends the scan by throwing
' AbortException once a per-instance limit is passed. Both probes lock on the shared type object,
' so checks from every instance and subclass run one at a time.
Imports Microsoft.Win32

Public MustInherit Class RegistryTweakBase
    Inherits CleanupTask(Of RegistryEntry)

    Private _count As Integer
    Private _percentPerPlugin As Integer
    Private _random As New Random(DateTime.Now.Millisecond)

    Public Function NextDelay() As Integer
        ' The limit is chosen once per instance on first use. Random.Next(25) yields 0 to 24, so
        ' the limit is 20 to 44, and it then stays fixed.
        If _percentPerPlugin = 0 Then _percentPerPlugin = 20 + _random.Next(25)

        Return _percentPerPlugin
    End Function

    ''' <summary>
    ''' True only for an existing key with no subkeys, fewer than two values, an empty or absent
    ''' default value and no named value. A missing key or a logged error gives False. Example: a
    ''' key holding just a default value set to "" returns True.
    ''' </summary>
    Protected Function IsRegistryKeyEmpty(ByVal root As RegistryKey, ByVal path As String) As Boolean
        SyncLock GetType(RegistryTweakBase)
            Try
                Dim key As RegistryKey = root.OpenSubKey(path, False)

                Try
                    If key IsNot Nothing Then
                        If key.SubKeyCount = 0 Then
                            If key.ValueCount >= 2 Then
                                Return False
                            End If
                            If key.GetValue("", "") <> "" Then
                                Return False
                            End If

                            Dim names As String() = key.GetValueNames()
                            For index As Integer = 0 To names.Length - 1
                                Dim name As String = names(index)
                                If name = "" Then Continue For
                                Return False
                            Next

                            Return True
                        End If
                    End If
                Finally
                    If key IsNot Nothing Then
                        key.Dispose()
                    End If
                End Try

            Catch ex As AbortException
                Throw
            Catch ex As Exception
                ErrorLogger.c(ex)
            End Try

            Return False
        End SyncLock
    End Function

    ''' <summary>
    ''' Unlike IsRegistryKeyEmpty, subkeys are ignored, and the default value must be absent, not
    ''' merely empty. A key whose only value is a default of "" returns False here.
    ''' </summary>
    Protected Function HasNoValues(ByVal root As RegistryKey, ByVal path As String) As Boolean
        SyncLock GetType(RegistryTweakBase)
            Try
                Using key As RegistryKey = root.OpenSubKey(path, False)

                    If key IsNot Nothing Then
                        If key.ValueCount < 2 Then
                            If key.GetValue("", Nothing) Is Nothing Then
                                Dim names As String() = key.GetValueNames()
                                For index As Integer = 0 To names.Length - 1
                                    Dim name As String = names(index)
                                    If name = "" Then Continue For
                                    Return False
                                Next

                                Return True
                            End If
                        End If
                    End If
                End Using
            Catch ex As AbortException
                Throw
            Catch ex As Exception
                ErrorLogger.c(ex)
            End Try

            Return False
        End SyncLock
    End Function

    ''' <summary>
    ''' True when the key exists. The key is opened only to test that and is closed at once.
    ''' </summary>
    Protected Shared Function SubKeyExists(ByVal root As RegistryKey, ByVal path As String) As Boolean
        Dim probe As RegistryKey = root.OpenSubKey(path)
        If probe Is Nothing Then
            Return False
        End If
        probe.Close()
        Return True
    End Function

    Protected Overloads Sub ApplyTweak(ByVal hive As String, ByVal subKey As String, ByVal valueName As String, ByVal subKey2 As String, ByVal label As String)
        ApplyTweak(hive, subKey, valueName, subKey2, label, Nothing)
    End Sub

    ''' <summary>
    ''' Example with a limit of 30: calls 1 to 30 build entries, and call 31 resets the count to 0
    ''' and throws. The limit stays 30 for the next run. Keys on the ignore list still use up the
    ''' count.
    ''' </summary>
    Protected Overloads Sub ApplyTweak(ByVal hive As String, ByVal subKey As String, ByVal valueName As String, ByVal subKey2 As String, ByVal label As String, ByVal name As String)
        _count += 1

        If _count <= NextDelay() Then
            Dim entry As New RegistryEntry(hive, subKey, valueName, subKey2, label, name)

            ' The entry is flagged and passed to a only when the key is not on the ignore list.
            If Not Scaners.Base.ConfigStore.IsListed(hive, subKey) Then
                entry.IsFlagged = True
                a(entry)
            End If

            Return
        End If

        _count = 0
        Dim abort As New AbortException()
        abort.a(True)
        Throw abort
    End Sub
End Class
