''' <summary>
''' Scans the subkeys of one fixed key, first under HKEY_LOCAL_MACHINE and then under
''' HKEY_CURRENT_USER. It enqueues each top-level subkey for which CheckRegistryKeyExists held, both
''' for that subkey and for every key below it. ScanRegistry passes over subkeys whose lower-cased
''' name equals one of several fixed strings. For every other subkey it calls CheckKey and then
''' WalkSubKeys, which recurses depth-first and calls CheckKey on each descendant. CheckKey ANDs
''' every result into the inherited AllKeysExist flag, so a single False holds until ScanRegistry
''' resets the flag to True after that subkey.
''' </summary>
Public Class RegistryWalker
    Inherits TweakBase

    ''' <summary>
    ''' A_0 is the hive and A_1 is the path under it. The flag only changes when
    ''' CheckRegistryKeyExists returns; if it throws, the error is logged and AllKeysExist keeps its
    ''' previous value.
    ''' </summary>
    Private Sub CheckKey(ByVal A_0 As Microsoft.Win32.RegistryKey, ByVal A_1 As String)

        Try

            Me.CheckStop()
            Me.ShowStatus(Module1.GetString("", 3) & A_1)

            ' VB's And evaluates both sides, so CheckRegistryKeyExists is still called after the
            ' flag has already become False.
            Me.AllKeysExist = (Me.AllKeysExist And Me.CheckRegistryKeyExists(A_0, A_1))

        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each descendant is addressed by its full path from the hive A_0. The recursion therefore
    ''' reopens keys from the root at every level, and its depth equals the depth of the key tree.
    ''' </summary>
    Private Sub WalkSubKeys(ByVal A_0 As Microsoft.Win32.RegistryKey, ByVal A_1 As String)

        Try
            Dim subKey As Microsoft.Win32.RegistryKey
            Dim subKeyName As String
            Dim subKeyNames As String()

            ' The double negation reduces to this: stop as soon as A_1 equals the fixed string.
            If Not (Not Object.Equals(A_1, Module1.GetString("", 10))) Then Return
            subKey = A_0.OpenSubKey(A_1)
            ' A key that does not exist yields Nothing and is simply not walked. An access error
            ' raised by OpenSubKey is logged by the outer handler.
            If Not Object.Equals(subKey, Nothing) Then
                subKeyNames = subKey.GetSubKeyNames()
                Dim index As Integer = 0
                While index < subKeyNames.Length
                    subKeyName = subKeyNames(index)
                    Try
                        Me.CheckStop()
                        Me.ShowStatus(Module1.GetString("", 10) & A_1 & Module1.GetString("", 10) & subKeyName)
                        ' A key is checked before its children are walked, which gives pre-order.
                        ' For example, path P with child a and grandchild b checks P, then
                        ' P+sep+a, then P+sep+a+sep+b.
                        Me.CheckKey(A_0, A_1 & Module1.GetString("", 10) & subKeyName)
                        Me.WalkSubKeys(A_0, A_1 & Module1.GetString("", 10) & subKeyName)
                    Catch ex As StopException
                        Throw
                    Catch ex2 As Exception
                        ' A failure inside one child is logged, and the loop continues with that
                        ' child's siblings.
                        ErrorLogger.Log(ex2)
                    End Try
                    index += 1
                End While


            End If


        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    Protected Overrides Sub Run()
        Me.ScanRegistry()
    End Sub

    Public Sub ScanRegistry()

        Me.ShowStatus(Module1.GetString("", 15))
        Me.CheckStop()

        Try
            Dim subKeyNames As String()

            Me.RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Module1.GetString("", 15))

            ' Returning here also skips the CurrentUser pass, which runs only once the
            ' LocalMachine key has opened.
            If Me.RegKey Is Nothing Then
                Return
            Else

                subKeyNames = Me.RegKey.GetSubKeyNames()
                Dim index As Integer = 0
                While index < subKeyNames.Length
                    ItemName = subKeyNames(index)

                    Me.ShowStatus(Module1.GetString("", 15) & ItemName)
                    Me.CheckStop()

                    ' A matching name is neither checked nor enqueued, and AllKeysExist is left
                    ' untouched.
                    If ItemName.ToLower() = Module1.GetString("", 15) OrElse ItemName.ToLower() = Module1.GetString("", 15) OrElse ItemName.ToLower() = Module1.GetString("", 15) OrElse ItemName.ToLower() = Module1.GetString("", 15) Then

                    Else

                        Me.CheckKey(Microsoft.Win32.Registry.LocalMachine, Module1.GetString("", 15) & ItemName)
                        Me.WalkSubKeys(Microsoft.Win32.Registry.LocalMachine, Module1.GetString("", 15) & ItemName)


                        ' The flag is read only after the whole subtree has been walked, so an
                        ' entry means every checked key in it passed.
                        If Me.AllKeysExist Then
                            Me.EnqueueEntry(Module1.GetString("", 15), Module1.GetString("", 15) & ItemName, "", "", Module1.GetString("", 15))
                        End If
                        ' The reset gives the next subkey a fresh True, so one failing subtree
                        ' does not suppress the entries that follow.
                        Me.AllKeysExist = True
                    End If

                    index += 1
                End While

            End If


        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try

        Try
            Dim subKeyNames As String()

            ' The same pass runs against CurrentUser. If this key is missing, the method simply
            ' ends.
            Me.RegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Module1.GetString("", 15))

            If Me.RegKey Is Nothing Then

            Else

                subKeyNames = Me.RegKey.GetSubKeyNames()
                Dim i As Integer = 0
                While i < subKeyNames.Length

                    ItemName = subKeyNames(i)

                    Me.ShowStatus(Module1.GetString("", 15) & ItemName)
                    Me.CheckStop()

                    If ItemName.ToLower() = Module1.GetString("", 15) OrElse ItemName.ToLower() = Module1.GetString("", 15) OrElse ItemName.ToLower() = Module1.GetString("", 15) OrElse ItemName.ToLower() = Module1.GetString("", 15) Then

                    Else
                        Me.CheckKey(Microsoft.Win32.Registry.CurrentUser, Module1.GetString("", 15) & ItemName)
                        Me.WalkSubKeys(Microsoft.Win32.Registry.CurrentUser, Module1.GetString("", 15) & ItemName)

                        If Me.AllKeysExist Then

                            Me.EnqueueEntry(Module1.GetString("", 15), Module1.GetString("", 15) & ItemName, "", "", Module1.GetString("", 15))

                        End If
                        Me.AllKeysExist = True
                    End If

                    i += 1
                End While
            End If
        Catch ex As StopException
            Throw
        Catch ex2 As Exception
            ErrorLogger.Log(ex2)
        End Try
    End Sub

End Class
