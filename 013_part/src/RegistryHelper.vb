' Groups static registry helpers for flags, strings, integers and text, all running relative to
' the shared BaseKey, which the caller must set first, and storing each opened key in the shared
' CurrentKey. Every helper catches all exceptions. Reads then return a fallback of False, 0 or an
' empty result, and writes silently do nothing. Because the state is shared, a helper uses
' whichever hive the most recent caller assigned.
Imports Microsoft.Win32

Public Class RegistryHelper
    ''' <summary>
    ''' Set only by ScanForFlag to the value name it is currently examining.
    ''' </summary>
    Public Shared CurrentValueName As String
    ''' <summary>
    ''' Holds the key most recently opened or created by the helpers, except WriteText, which does
    ''' not assign it.
    ''' </summary>
    Public Shared CurrentKey As RegistryKey
    ''' <summary>
    ''' While this is Nothing, every helper call throws inside its Try, so reads return their
    ''' fallback and writes do nothing.
    ''' </summary>
    Public Shared BaseKey As RegistryKey = Nothing

    Public Class RegistryFlags
        Public Shared Function ReadFlag(path As String, name As String) As Boolean
            Try
                CurrentKey = BaseKey.OpenSubKey(path)

                If CurrentKey Is Nothing Then
                    Return False
                End If

                Dim value As Object = CurrentKey.GetValue(name)

                If value IsNot Nothing Then
                    ' The late-bound comparison with 1 works for numeric values; a non-numeric
                    ' string throws InvalidCastException, which is caught and reads as False.
                    If value = 1 Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Catch
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Returns True only when enabled is set and the key holds a value whose name matches
        ''' case-insensitively and whose data equals 0. For example, a value Foo=0 found when
        ''' searching for "foo" gives True, while Foo=1 or no match gives False.
        ''' </summary>
        Public Shared Function ScanForFlag(enabled As Boolean, path As String, name As String) As Boolean
            Dim result As Boolean = False

            If enabled = False Then
                Return result
            End If

            Dim valueNames() As String
            Dim index As Integer

            Try
                CurrentKey = BaseKey.OpenSubKey(path)

                If CurrentKey Is Nothing Then
                    Return False
                End If

                valueNames = CurrentKey.GetValueNames()

                For index = 0 To valueNames.Length - 1
                    CurrentValueName = valueNames(index)

                    If CurrentValueName.ToLower = name.ToLower Then
                        ' The value is read by the searched name, not the listed one; registry
                        ' value names are case-insensitive, so both refer to the same value.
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
        ''' CreateSubKey opens the key or creates it, so turning the flag on works even when the
        ''' path does not exist yet.
        ''' </summary>
        Public Shared Sub WriteFlag(path As String, name As String, enabled As Boolean)
            Try
                CurrentKey = BaseKey.CreateSubKey(path)

                If enabled = False Then
                    ' Passing False makes deleting an already absent value a no-op instead of an
                    ' exception.
                    CurrentKey.DeleteValue(name, False)
                ElseIf enabled = True Then
                    CurrentKey.SetValue(name, 1, RegistryValueKind.DWord)
                End If
            Catch
            End Try
        End Sub

        ''' <summary>
        ''' Does nothing at all when enabled is False, not even creating the key. When enabled is
        ''' True, it stores 0 if keepValue is set and removes the value otherwise.
        ''' </summary>
        Public Shared Sub SyncFlag(enabled As Boolean, path As String, name As String, keepValue As Boolean)
            Try
                If enabled Then
                    CurrentKey = BaseKey.CreateSubKey(path)

                    If keepValue Then
                        CurrentKey.SetValue(name, 0, RegistryValueKind.DWord)
                    Else
                        CurrentKey.DeleteValue(name, False)
                    End If
                End If
            Catch

            End Try
        End Sub

    End Class

    Public Class RegistryStrings
        ''' <summary>
        ''' There is no Nothing check on the opened key, so a missing path throws, is caught, and
        ''' returns False.
        ''' </summary>
        Public Shared Function ValueEquals(path As String, name As String, expected As String) As Boolean
            Try
                CurrentKey = BaseKey.OpenSubKey(path)

                Dim value As Object = CurrentKey.GetValue(name)

                If value IsNot Nothing Then
                    ' CStr renders non-string data as text, so a DWORD 5 matches an expected "5",
                    ' and ToLower on both sides makes the match case-insensitive.
                    If CStr(value).ToLower = expected.ToLower Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Catch
                Return False
            End Try
        End Function

        Public Shared Sub WriteString(path As String, name As String, value As String, enabled As Boolean)
            Try
                CurrentKey = BaseKey.CreateSubKey(path)

                If enabled Then
                    CurrentKey.SetValue(name, value, RegistryValueKind.String)
                Else
                    CurrentKey.DeleteValue(name, False)
                End If
            Catch
            End Try
        End Sub
    End Class

    ' Methods here will match the Integer value
    Public Class RegistryIntegers
        ''' <summary>
        ''' Returns -1 when the key opens but the value is absent, and 0 when the key is missing or
        ''' the data cannot convert to Integer, so a stored 0 cannot be told apart from a failed
        ''' read.
        ''' </summary>
        Public Shared Function ReadInteger(cls As String, text As String) As Integer
            Dim j As Integer = 0

            Try
                CurrentKey = BaseKey.OpenSubKey(cls)

                j = CInt(CurrentKey.GetValue(text, -1))
            Catch

            End Try

            Return j
        End Function

        Public Shared Sub WriteInteger(cls As String, text As String, n As Integer)
            Try
                CurrentKey = BaseKey.CreateSubKey(cls)
                CurrentKey.SetValue(text, n, RegistryValueKind.DWord)
            Catch
            End Try
        End Sub
    End Class

    ' Methods here will operate String value
    Public Class RegistryTexts
        ''' <summary>
        ''' A missing key throws on GetValue and reaches the final Return, giving the same fallback
        ''' as a missing value; multi-string data also fails in CStr and takes that path.
        ''' </summary>
        Public Shared Function ReadText(cls As String, text As String) As String
            Try
                CurrentKey = BaseKey.OpenSubKey(cls)

                Return CStr(CurrentKey.GetValue(text, ""))
            Catch

            End Try

            Return ""
        End Function

        Public Shared Sub WriteText(cls As String, text As String, value As String)
            Try
                ' Creates the key when needed and writes through the returned key directly,
                ' leaving CurrentKey unchanged.
                BaseKey.CreateSubKey(cls).SetValue(text, value, RegistryValueKind.String)
            Catch
            End Try
        End Sub
    End Class
End Class
