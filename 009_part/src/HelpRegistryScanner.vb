' Checks the value names under the machine-wide Help and Html Help registry keys, where each
' value's data is a folder and the name is a file in it. Execute delegates to ScanHelpRegistry,
' which scans the two keys one after the other with the same loop. Entries with empty data, and
' entries whose joined path CommandPathResolver.IsLaunchableTarget accepts, go to ApplyTweak under
' the label "Invalid Help". The inherited field ae holds the open key for whichever scan is
' running.
Imports Microsoft.Win32

Public Class HelpRegistryScanner : Inherits RegistryTweakBase



    ''' <summary>
    ''' Entry point through the base class; the whole scan runs here.
    ''' </summary>
    Protected Overrides Sub Execute()
        ScanHelpRegistry()
    End Sub


    Public Sub ScanHelpRegistry()

        k("Help: SOFTWARE\Microsoft\Windows\Help")

        g()
        Try
            ' OpenSubKey returns Nothing when the key is missing, which skips the loop and leaves
            ' the Finally with nothing to close.
            ae = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\Help")
            If ae IsNot Nothing Then
                Dim keyList() As String = ae.GetValueNames()
                Dim i As Integer = 0
                Do While (i < keyList.Length)
                    ac = keyList(i)

                    k("Help: SOFTWARE\Microsoft\Windows\Help\" + ac)

                    g()


                    Dim sValue As String
                    Dim keyPath As String
                    Try
                        ' A missing or non-string value is read as empty text through the default
                        ' and CStr.
                        sValue = CStr(ae.GetValue(ac, ""))
                        If (sValue <> "") Then
                            ' Checking for a trailing backslash avoids a doubled separator: data
                            ' "C:\Help\" with name "a.hlp" gives "C:\Help\a.hlp", and data
                            ' "C:\Help" gives the same.
                            If (sValue.EndsWith("\")) Then
                                keyPath = sValue + ac
                            Else
                                keyPath = sValue & "\" & ac
                            End If
                            If (CommandPathResolver.IsLaunchableTarget(keyPath)) Then
                                ApplyTweak("HKEY_LOCAL_MACHINE", "SOFTWARE\Microsoft\Windows\Help", ac, sValue, "Invalid Help")
                            End If
                        Else
                            ' A value with no folder is reported with empty data.
                            ApplyTweak("HKEY_LOCAL_MACHINE", "SOFTWARE\Microsoft\Windows\Help", ac, "", "Invalid Help")
                        End If

                    Catch ex As AbortException
                        ' AbortException is rethrown so it ends the whole scan instead of being
                        ' logged like other errors.
                        Throw
                    Catch ex As Exception
                        ' The catch is inside the loop, so a failure on one value is passed to
                        ' ErrorLogger.c and the scan moves on to the next value name.
                        ErrorLogger.c(ex)

                    End Try
                    i = (i + 1)
                Loop
            End If
        Catch ex As AbortException
            Throw
        Catch Exception As Exception
            ErrorLogger.c(Exception)

        Finally
            ' Closing and clearing ae here lets the Html Help pass reuse the same field.
            If ae IsNot Nothing Then
                ae.Close()
                ae = Nothing
            End If
        End Try

        Try
            ae = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\Html Help")
            If ae IsNot Nothing Then
                Dim _keyList() As String = ae.GetValueNames()
                Dim _i As Integer = 0




                Do While (_i < _keyList.Length)
                    ac = _keyList(_i)

                    k("Help: SOFTWARE\Microsoft\Windows\Html Help\" + ac)

                    g()

                    Dim Value As String
                    Dim _keyPath As String
                    Try
                        ' Same folder-plus-name test as the Help key, applied to the Html Help
                        ' entries.
                        Value = CStr(ae.GetValue(ac, ""))
                        If (Value <> "") Then
                            If (Value.EndsWith("\")) Then
                                _keyPath = Value & ac
                            Else
                                _keyPath = Value & "\" & ac
                            End If
                            If (CommandPathResolver.IsLaunchableTarget(_keyPath)) Then
                                ApplyTweak("HKEY_LOCAL_MACHINE", "SOFTWARE\Microsoft\Windows\Html Help", ac, Value, "Invalid Help")
                            End If
                        Else
                            ApplyTweak("HKEY_LOCAL_MACHINE", "SOFTWARE\Microsoft\Windows\Html Help", ac, "", "Invalid Help")
                        End If

                    Catch ex As AbortException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)

                    End Try
                    _i = _i + 1
                Loop

            End If

        Catch ex As AbortException
            Throw
        Catch Exception As Exception
            ErrorLogger.c(Exception)

        End Try


    End Sub


End Class
