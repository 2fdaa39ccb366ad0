' Provides static helpers that read and write one registry value under whatever key the Shared
' RootKey holds. A caller sets RootKey, then calls a nested helper. The helper opens or creates a
' subkey, parks it in CurrentKey and reads or writes the value. Every helper catches its own
' exceptions and falls back to False, 0 or an empty string, so failures never reach the caller.
' All three fields are Shared, so every subclass and caller sees the same values.
Imports Microsoft.Win32

Public Class RegistryBase
    Public Shared ValueName As String
    Public Shared CurrentKey As RegistryKey
    ''' <summary>
    ''' Stays Nothing until a caller assigns it; a helper called before then throws inside its Try
    ''' and returns its failure default.
    ''' </summary>
    Public Shared RootKey As RegistryKey = Nothing

    Public Class DwordValues

        Public Shared Function ReadDwordFlag(ByVal keyPath As String, ByVal name As String) As Boolean
            Try
                CurrentKey = RootKey.OpenSubKey(keyPath)
                If CurrentKey Is Nothing Then
                    Return False
                End If
                Dim value As Object = CurrentKey.GetValue(name)
                If value Is Nothing Then
                    Return False
                End If
                ' Only a stored 1 gives True; 0, other numbers, a missing key and a missing value
                ' all give False.
                If value = 1 Then
                    Return True
                Else
                    Return False
                End If
            Catch
                Return False
            End Try
        End Function

        ''' <summary>
        ''' True only when enabled is set and the key holds a value whose name matches
        ''' case-insensitively and whose data is 0. A value Flag = 0 queried as "flag" gives True;
        ''' Flag = 1 gives False. ValueName is left holding the last name scanned.
        ''' </summary>
        Public Shared Function ContainsValueName(ByVal enabled As Boolean, ByVal keyPath As String, ByVal name As String) As Boolean
            If Not enabled Then
                Return False
            End If
            Try
                CurrentKey = RootKey.OpenSubKey(keyPath)
                If CurrentKey Is Nothing Then
                    Return False
                End If
                Dim names As String() = CurrentKey.GetValueNames()
                For i As Integer = 0 To names.Length - 1
                    ValueName = names(i)
                    If ValueName.ToLower() = name.ToLower() Then
                        If CurrentKey.GetValue(name) = 0 Then
                            Return True
                        End If
                    End If
                Next
                Return False
            Catch
                Return False
            End Try
        End Function

        ''' <summary>
        ''' CreateSubKey opens or creates the key. For False, DeleteValue's False argument keeps a
        ''' missing value from throwing, so ReadDwordFlag afterwards reads False.
        ''' </summary>
        Public Shared Sub WriteDwordFlag(ByVal keyPath As String, ByVal name As String, ByVal value As Boolean)
            Try
                CurrentKey = RootKey.CreateSubKey(keyPath)
                If value Then
                    CurrentKey.SetValue(name, 1, RegistryValueKind.DWord)
                Else
                    CurrentKey.DeleteValue(name, False)
                End If
            Catch
            End Try
        End Sub

        Public Shared Sub ApplyDwordFlag(ByVal enabled As Boolean, ByVal keyPath As String, ByVal name As String, ByVal value As Boolean)
            Try
                If enabled Then
                    CurrentKey = RootKey.CreateSubKey(keyPath)
                    If value Then
                        ' Writes 0, not 1, for True, so ReadDwordFlag reads this value as False
                        ' while ContainsValueName reports True.
                        CurrentKey.SetValue(name, 0, RegistryValueKind.DWord)
                    Else
                        CurrentKey.DeleteValue(name, False)
                    End If
                End If
            Catch
            End Try
        End Sub
    End Class

    Public Class StringValues

        Public Shared Function ReadStringMatches(ByVal keyPath As String, ByVal name As String, ByVal expected As String) As Boolean
            Dim result As Boolean
            Try
                CurrentKey = RootKey.OpenSubKey(keyPath)
                Dim value As Object = CurrentKey.GetValue(name)
                If value Is Nothing Then
                    result = False
                ElseIf CStr(value).ToLower() = expected.ToLower() Then
                    result = True
                Else
                    result = False
                End If
            Catch
                result = False
            End Try
            Return result
        End Function

        Public Shared Sub WriteStringValue(ByVal keyPath As String, ByVal name As String, ByVal value As String, ByVal enabled As Boolean)
            Try
                ' The key is created even when enabled is False; only the value is then deleted.
                CurrentKey = RootKey.CreateSubKey(keyPath)
                If enabled Then
                    CurrentKey.SetValue(name, value, RegistryValueKind.String)
                Else
                    CurrentKey.DeleteValue(name, False)
                End If
            Catch
            End Try
        End Sub
    End Class

    Public Class IntValues

        Public Shared Function ReadIntValue(ByVal keyPath As String, ByVal name As String) As Integer
            Dim result As Integer = 0
            Try
                CurrentKey = RootKey.OpenSubKey(keyPath)
                ' Three outcomes: the stored number, -1 when the key exists but lacks the value,
                ' and 0 when the key is missing or CInt cannot convert the data.
                result = CInt(CurrentKey.GetValue(name, -1))
            Catch ex As Exception
            Finally
                If CurrentKey IsNot Nothing Then CurrentKey.Close()
            End Try
            Return result
        End Function

        Public Shared Sub WriteIntValue(ByVal keyPath As String, ByVal name As String, ByVal value As Integer)
            Try
                CurrentKey = RootKey.CreateSubKey(keyPath)
                CurrentKey.SetValue(name, value, RegistryValueKind.DWord)
            Catch ex As Exception
            Finally
                If CurrentKey IsNot Nothing Then CurrentKey.Close()
            End Try
        End Sub
    End Class

    Public Class TextValues

        Public Shared Function ReadTextValue(ByVal keyPath As String, ByVal name As String) As String
            Try
                CurrentKey = RootKey.OpenSubKey(keyPath)
                ' A missing value gives the "" default and a missing key throws into the Catch; a
                ' DWord such as 20000 comes back as "20000" through CStr.
                Return CStr(CurrentKey.GetValue(name, ""))
            Catch ex As Exception
            End Try
            Return ""
        End Function

        Public Shared Sub WriteTextValue(ByVal keyPath As String, ByVal name As String, ByVal value As String)
            Try
                ' Creates and writes in one chain without storing the key in CurrentKey.
                RootKey.CreateSubKey(keyPath).SetValue(name, value, RegistryValueKind.String)
            Catch ex As Exception
            End Try
        End Sub
    End Class
End Class
