' Shared helpers that read and write values under HKEY_CLASSES_ROOT and fill a ListView from it.
' TrySetExpandValue, SetExpandValue and DeleteExpandValue each open a subkey of the given key for
' writing; only SetExpandValue lets exceptions reach the caller, and TrySetExpandValue reports
' success as a Boolean. LoadShellHandlers walks the root subkeys with a matching name prefix,
' follows each one's default value to a second key, loads an icon from a location stored beneath
' that key and adds a five-column row. ReadHandlerCommand supplies that row's second column,
' preferring a resource-resolved string over the key's default value.
Imports Microsoft.Win32

Friend NotInheritable Class ShellRegistry

    Public Shared Function TrySetExpandValue(ByVal keyName As String, ByVal newValue As String) As Boolean
        Try
            ' Writable open, and RegistryValueKind.ExpandString stores the text unexpanded so
            ' environment variables stay as written; any failure, including a missing subkey,
            ' yields False.
            Registry.ClassesRoot.OpenSubKey(keyName & Decode("", 15), True).SetValue(Decode("", 15), newValue, RegistryValueKind.ExpandString)
        Catch ex As System.Exception
            ErrorLogger.b(ex)
            Return False
        End Try
        Return True
    End Function

    Public Shared Sub SetExpandValue(ByVal keyName As String, ByVal newValue As String)
        ' Writes the unnamed default value, and with no Try any registry error goes straight to
        ' the caller.
        Registry.ClassesRoot.OpenSubKey(keyName & Decode("", 1), True).SetValue("", newValue, RegistryValueKind.ExpandString)
    End Sub

    Public Shared Sub DeleteExpandValue(ByVal keyName As String)
        Try
            Registry.ClassesRoot.OpenSubKey(keyName & Decode("", 5), True).DeleteValue(Decode("", 5))
        Catch ex As System.Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    Public Shared Sub LoadShellHandlers(ByVal listView As System.Windows.Forms.ListView, ByVal icons As ImageList)
        Dim extension As String
        Dim columns As String() = New String(4) {}
        ' Lets pending UI messages run before the enumeration of every root subkey, which can take
        ' a while.
        Application.DoEvents()
        Dim keyNames As String() = Registry.ClassesRoot.GetSubKeyNames()
        For Each extension In keyNames
            If extension.StartsWith(Decode("", 15)) Then
                Dim extensionKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(extension)
                If (Not extensionKey Is Nothing) Then
                    ' The key's default value names the second key to follow, and an empty default
                    ' skips this entry.
                    Dim progId As String = extensionKey.GetValue("", "").ToString
                    If Not progId = "" Then
                        Try
                            Dim iconKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(progId & Decode("", 15))
                            If (Not iconKey Is Nothing) Then
                                ' Both locations are expanded before use, so a stored path with
                                ' environment variables compares and loads as the real path.
                                Dim iconPath As String = Environment.ExpandEnvironmentVariables(iconKey.GetValue("", "").ToString)
                                Dim savedIconPath As String = Environment.ExpandEnvironmentVariables(iconKey.GetValue(Decode("", 15), "").ToString)
                                If (Not iconPath = "") Then
                                    ' ParseIconLocation's first element is the file and its second
                                    ' is converted with CInt into the icon index, and a Nothing
                                    ' icon means no row is added.
                                    Dim icon As Drawing.Icon = ShellIcons.GetIconFromFile(ShellIcons.ParseIconLocation(iconPath)(0), CInt(ShellIcons.ParseIconLocation(iconPath)(1)))
                                    If (Not icon Is Nothing) Then
                                        columns(0) = extension
                                        columns(1) = ReadHandlerCommand(progId)
                                        columns(2) = iconPath
                                        columns(3) = progId
                                        columns(4) = savedIconPath
                                        Dim itm As New System.Windows.Forms.ListViewItem(columns)
                                        icons.Images.Add(icon)
                                        ' Points the row at the icon just appended, so the third
                                        ' icon added gives Count 3 and index 2; rows and images
                                        ' stay paired because both are added together.
                                        itm.ImageIndex = (icons.Images.Count - 1)
                                        If (Not columns(4) = "") Then
                                            ' Compared case-insensitively after expansion, so a
                                            ' saved location that differs from the current one
                                            ' only in letter case is not marked red.
                                            If Not Environment.ExpandEnvironmentVariables(columns(2)).ToLower = Environment.ExpandEnvironmentVariables(columns(4)).ToLower Then
                                                itm.ForeColor = Drawing.Color.Red
                                            End If
                                        End If
                                        listView.Items.Add(itm)
                                    End If
                                End If
                            End If
                        Catch
                        End Try
                    End If
                End If
            End If
        Next
    End Sub

    Public Shared Function ReadHandlerCommand(ByVal keyName As String) As String
        Dim resourceFile As String = ""
        Dim resourceIndex As Integer = 0
        Dim resolved As String = ""
        Dim folder As String
        Dim objRegistryKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(keyName)
        ' The named value may hold a resource reference, and when it is empty the default value at
        ' the end is returned.
        folder = objRegistryKey.GetValue(Decode("", 7), "").ToString
        If Not folder = "" Then
            resolved = ""
            If folder.StartsWith(Decode("", 7)) Then
                folder = folder.Remove(0, 1)
            End If
            If InStr(folder, Decode("", 7)) > 0 Then
                resourceFile = folder.Split(","c)(0)
                ' When this branch runs, a value such as "x.dll,-101" gives the file "x.dll" and
                ' index -101, which is then made positive as 101; a non-numeric part after the
                ' comma throws out of the method.
                resourceIndex = CInt(folder.Split(","c)(1))
                If resourceIndex < 0 Then
                    resourceIndex = -resourceIndex
                End If
            Else
                resourceFile = folder
                resourceIndex = 0
            End If
            If Not resourceFile = "" Then
                ' A non-empty result from ResourceResolver.a wins, and an empty one falls through
                ' to the key's default value.
                resolved = ResourceResolver.a(resourceFile, resourceIndex)
                If Not resolved = "" Then
                    Return resolved
                End If
            End If
        End If
        Return objRegistryKey.GetValue("", "").ToString
    End Function

End Class
