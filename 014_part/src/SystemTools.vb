''' <summary>
''' Gathers running processes through WMI, turns each into an 11-slot string row, and shows the rows
''' as a parent/child process tree with shell icons. GetProcessList builds the rows, calling
''' GetPriorityName for the priority slot and ParseSystemPath plus ResolveEnvironmentPath to rebuild
''' the executable path from command lines that mention "windows". PopulateTree then places each row
''' under the node whose first column equals the row's parent id, using AppendToParent and the
''' shared lastAddedName field. SetProcessPriority takes the same localized priority names
''' GetPriorityName produces, so a name shown in the tree can be passed straight back to change a
''' process's priority class.
''' </summary>
Module SystemTools
    ''' <summary>
    ''' Carries AppendToParent's result across its recursive calls, whose return values are
    ''' discarded. PopulateTree resets it to Nothing before each search, so a value still Nothing
    ''' afterwards means no parent node was found.
    ''' </summary>
    Private lastAddedName As String
    ''' <summary>
    ''' Searches depth first for every node whose column 0 equals parentName and appends values as
    ''' its child with the same image for all three image slots. The loop does not stop after a
    ''' match found in a subtree, so duplicate parent names get one child each.
    ''' </summary>
    Private Function AppendToParent(ByVal nodes As DevExpress.XtraTreeList.Nodes.TreeListNodes, ByVal parentName As String, ByVal values As String(), ByVal imageIndex As Short) As String
        For Each cn As DevExpress.XtraTreeList.Nodes.TreeListNode In nodes
            If cn.GetValue(0) = parentName Then
                cn.TreeList.AppendNode(values, cn.Id, imageIndex, imageIndex, imageIndex)
                lastAddedName = values(0)
                Return lastAddedName
            Else
                AppendToParent(cn.Nodes, parentName, values, imageIndex)
            End If
        Next
        Return lastAddedName
    End Function
    ''' <summary>
    ''' Maps a numeric WMI priority into six bands (&lt;=4, 5-6, 7-8, 9-10, 11-13, &gt;=14), each
    ''' returning one localized name. For example, 8 falls in the 7-8 band and 13 in the 11-13 band.
    ''' </summary>
    Private Function GetPriorityName(ByVal priority As Short) As String
        If priority <= 4 Then Return Localizator.SG.Get(1715, Localizator.SG.Get(1715, "23"))
        If priority >= 5 And priority <= 6 Then Return Localizator.SG.Get(1716, Localizator.SG.Get(1716, "15"))
        If priority >= 7 And priority <= 8 Then Return Localizator.SG.Get(1717, Localizator.SG.Get(1717, "1"))
        If priority >= 9 And priority <= 10 Then Return Localizator.SG.Get(1718, Localizator.SG.Get(1718, "11"))
        If priority >= 11 And priority <= 13 Then Return Localizator.SG.Get(1719, Localizator.SG.Get(1719, "5"))
        If priority >= 14 Then Return Localizator.SG.Get(1720, Localizator.SG.Get(1720, "9"))
        Return Localizator.SG.Get(1664, "")
    End Function
    ''' <summary>
    ''' Returns "" for an empty command line, for any prefix form not listed below, or when an
    ''' exception is logged.
    ''' </summary>
    Public Function ParseSystemPath(ByVal commandLine As String) As String
        Dim exePath As String
        Try
            If commandLine <> "" Then
                ' Lowercasing happens before every prefix test below, and the later Regex test on
                ' "windows" relies on the lowercased result.
                commandLine = commandLine.ToLower()
                ' Each branch tests one prefix form and excludes a command line that is exactly
                ' that prefix with nothing after it.
                If InStr(commandLine, "\SystemRoot\System32\") = 0 AndAlso commandLine.StartsWith("\SystemRoot") AndAlso commandLine <> "\SystemRoot" Then
                    commandLine = Trim(System.Text.RegularExpressions.Regex.Split(commandLine, "\SystemRoot")(1))
                ElseIf commandLine.StartsWith("\?") AndAlso commandLine <> "\?" Then
                    commandLine = Trim(System.Text.RegularExpressions.Regex.Split(commandLine, "\?")(1))
                ElseIf commandLine.StartsWith("\SystemRoot\System32\") AndAlso commandLine <> "\SystemRoot\System32\" Then
                    commandLine = commandLine.Replace("\SystemRoot\System32\", "")
                    commandLine = Trim(System.Text.RegularExpressions.Regex.Split(commandLine, "\SystemRoot\System32\")(1))
                ElseIf commandLine.StartsWith(Environment.SystemDirectory.ToLower + "\") AndAlso commandLine <> Environment.SystemDirectory.ToLower + "\" Then
                    commandLine = Trim(System.Text.RegularExpressions.Regex.Split(commandLine, "\")(1))
                ElseIf commandLine.StartsWith(Environment.SystemDirectory.Remove(0, 1).ToLower + "\") AndAlso commandLine <> Environment.SystemDirectory.Remove(0, 1).ToLower + "\" Then
                    commandLine = Trim(System.Text.RegularExpressions.Regex.Split(commandLine, "\")(1))
                ElseIf commandLine.StartsWith("\??\" + Environment.SystemDirectory.ToLower + "\") AndAlso commandLine <> "\??\" + Environment.SystemDirectory.ToLower + "\" Then
                    commandLine = commandLine.Replace("\??\", "")
                    commandLine = Trim(System.Text.RegularExpressions.Regex.Split(commandLine, "\??\")(1))
                ElseIf commandLine.StartsWith("\??\" + Environment.SystemDirectory.Remove(0, 1).ToLower + "\") AndAlso commandLine <> "\??\" + Environment.SystemDirectory.Remove(0, 1).ToLower + "\" Then
                    commandLine = commandLine.Replace("\??\", "")
                    commandLine = Trim(System.Text.RegularExpressions.Regex.Split(commandLine, "\??\")(1))
                Else
                    Return ""
                End If
                ' Only the text before the first comma is kept, and surrounding double quotes are
                ' then removed.
                exePath = Trim(commandLine.Split(","c)(0))
                If exePath.StartsWith("""") AndAlso exePath.EndsWith("""") Then
                    exePath = exePath.Split(""""c)(1)
                End If
                ' A path starting with ":" lacks its drive letter, so the first character of the
                ' system drive root is prepended: ":\foo.exe" becomes "C:\foo.exe" when the root
                ' is "C:\".
                If exePath.StartsWith(":") Then
                    exePath = CStr(GetSystemDriveRoot()(0)) + exePath
                End If
                ' A bare name with no backslash gets a trailing "\".
                If InStr(exePath, "\") = 0 Then
                    exePath += "\"
                End If
                Return exePath
            End If
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Treats a path as existing when it names either a file or a directory, logging any exception
    ''' and reporting False.
    ''' </summary>
    Public Function PathExists(ByVal path As String) As Boolean
        Try
            If System.IO.File.Exists(path) Then Return True
            If System.IO.Directory.Exists(path) Then Return True
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Takes the last environment variable whose name is "path" in any letter case, joins each of
    ''' its semicolon-separated entries with fileName, and returns the first joined path that
    ''' PathExists accepts, or "" if none does. For example, the entry "C:\Tools" gives
    ''' "C:\Tools\a.exe".
    ''' </summary>
    Public Function ResolveEnvironmentPath(ByVal fileName As String) As String
        Dim tr As Collections.DictionaryEntry
        Dim lr As String = ""
        For Each tr In Environment.GetEnvironmentVariables()
            If tr.Key.ToString.ToLower = "path" Then
                lr = tr.Value
            End If
        Next
        Dim wr As String = ""
        Dim wf As String = ""
        For Each tw As String In lr.Split(";"c)
            ' A backslash is inserted only when the directory entry does not already end with one.
            If tw.EndsWith("\") Then
                wr = tw + fileName
            Else
                wr = (tw + "\" + fileName)
            End If
            If PathExists(wr) Then
                wf = wr
                Return wf
            End If
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Rows must have at least 11 slots, as GetProcessList builds them: slot 0 is the node key,
    ''' slot 5 the icon path, slot 10 the parent key.
    ''' </summary>
    Public Sub PopulateTree(ByVal treeList As DevExpress.XtraTreeList.TreeList, ByVal images As ImageList, ByVal processes As Generic.List(Of String()))
        Dim imageIndex As Short
        Dim processIcon As Icon
        For Each hr As String() In processes
            Try
                ' With an executable path, the new icon is appended and its index used; without
                ' one, image 0 or 1 of the existing list is chosen, and any failure falls back to
                ' image 1.
                If hr(5) IsNot Nothing Then
                    processIcon = ShellIcons.GetShellIcon(hr(5), ShellIcons.IconSize.Small, "")
                    If processIcon IsNot Nothing Then images.Images.Add(processIcon)
                    imageIndex = CShort(images.Images.Count - 1)
                ElseIf hr(1) = "" OrElse hr(1) = "" Then
                    imageIndex = 0
                Else
                    imageIndex = 1
                End If
            Catch
                imageIndex = 1
            End Try
            lastAddedName = Nothing
            ' The first row always becomes a root. Any later row whose parent is not yet in the
            ' tree, because its parent comes later in the list or has exited, also becomes a root.
            If treeList.Nodes.Count = 0 Then
                treeList.AppendNode(hr, -1, imageIndex, imageIndex, imageIndex)
            ElseIf AppendToParent(treeList.Nodes, hr(10), hr, imageIndex) <> hr(0) Then
                treeList.AppendNode(hr, -1, imageIndex, imageIndex, imageIndex)
            End If
        Next
        treeList.ExpandAll()
    End Sub
    ''' <summary>
    ''' Goes up two levels from the system directory: "C:\Windows\System32" gives "C:\Windows", then
    ''' "C:\".
    ''' </summary>
    Private Function GetSystemDriveRoot() As String
        Return System.IO.Directory.GetParent(System.IO.Directory.GetParent(Environment.SystemDirectory).ToString).ToString
    End Function
    ''' <summary>
    ''' Row slots: 0 process id, 1 description, 2 owner user, 3 priority name, 4 working set in KB,
    ''' 5 executable path, 6 command line, 7 creation time, 8 company name, 9 always "", 10 parent
    ''' process id. Each property is read in its own Try, so a property that cannot be read leaves
    ''' only its slot Nothing.
    ''' </summary>
    Public Function GetProcessList() As Generic.List(Of String())
        Dim nf As Management.ManagementObject
        Dim hf As Generic.List(Of String()) = New Generic.List(Of String())
        Dim kr As String()
        Dim pt As String
        System.Diagnostics.Process.GetProcesses()
        ' DoEvents here and in the loop pumps the UI message queue, so UI events can run while
        ' enumeration is in progress.
        Application.DoEvents()
        Dim pr As Management.ManagementClass = New Management.ManagementClass("Win32_Process")
        For Each nf In pr.GetInstances()
            Application.DoEvents()
            kr = New String(10) {}
            Dim ppr As String() = New String(2) {}
            Try
                kr(0) = CType(nf("ProcessId"), String)
            Catch
            End Try
            Try
                kr(1) = nf("Description").ToString()
            Catch
            End Try
            Try
                kr(10) = nf("ParentProcessId").ToString()
            Catch
            End Try
            Try
                ' GetOwner fills the array passed as its arguments, and element 0 receives the
                ' user name.
                nf.InvokeMethod("GetOwner", ppr)
                kr(2) = ppr(0)
            Catch
            End Try
            Try
                kr(3) = nf("Priority").ToString
                kr(3) = GetPriorityName(CShort(kr(3)))
            Catch
            End Try
            Try
                ' The byte count is divided by 1024, so 4194304 bytes becomes "4096".
                kr(4) = CInt(nf("WorkingSetSize").ToString / 1024)
            Catch
            End Try
            Try
                kr(5) = nf("ExecutablePath")
            Catch
            End Try
            Try
                kr(6) = CType(nf("CommandLine"), String)
            Catch
            End Try
            Try
                ' For command lines mentioning "windows", the executable path is rebuilt from the
                ' command line. If the parsed path does not contain "windows", it is looked up
                ' through the PATH directories instead.
                If kr(6) IsNot Nothing Then
                    If InStr(kr(6).ToLower, "windows") > 0 Then
                        pt = "windows"
                        kr(5) = ParseSystemPath(kr(6))
                        If kr(5) <> "" Then
                            If Trim(System.Text.RegularExpressions.Regex.Match(kr(5), pt).ToString) = "" Then
                                kr(5) = ResolveEnvironmentPath(kr(5))
                            End If
                        End If
                    End If
                End If
            Catch
            End Try
            Try
                If nf("CreationDate") IsNot Nothing Then
                    ' The WMI DMTF timestamp is converted to a DateTime and stored as its default
                    ' string form.
                    kr(7) = System.Management.ManagementDateTimeConverter.ToDateTime(CStr(nf("CreationDate"))).ToString
                End If
            Catch
            End Try
            Try
                If kr(5) IsNot Nothing Then
                    ' The company name is read from the version resource of the file in slot 5,
                    ' after any rebuild above.
                    kr(8) = Diagnostics.FileVersionInfo.GetVersionInfo(kr(5)).CompanyName
                End If
            Catch
            End Try
            kr(9) = ""
            hf.Add(kr)
        Next
        Return hf
    End Function
    ''' <summary>
    ''' Shows the large shell icon of filePath, and clears the picture if the icon cannot be loaded
    ''' or converted.
    ''' </summary>
    Public Sub ShowImage(ByVal targetBox As PictureBox, ByVal filePath As String)
        Try
            targetBox.Image = ShellIcons.GetShellIcon(filePath, ShellIcons.IconSize.Large, "").ToBitmap()
        Catch
            targetBox.Image = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Compares priorityName against the same localized names GetPriorityName returns. A name
    ''' matching none of them changes nothing but still returns True, while a missing process or a
    ''' refused change is logged and returns False.
    ''' </summary>
    Public Function SetProcessPriority(ByVal processId As Integer, ByVal priorityName As String) As Boolean
        Try
            Dim lr As Process = Process.GetProcessById(processId)

            Select Case priorityName
                Case Localizator.SG.Get(1720, Localizator.SG.Get(1720, "9"))
                    lr.PriorityClass = ProcessPriorityClass.RealTime
                Case Localizator.SG.Get(1719, Localizator.SG.Get(1719, "5"))
                    lr.PriorityClass = ProcessPriorityClass.High
                Case Localizator.SG.Get(1718, Localizator.SG.Get(1718, "11"))
                    lr.PriorityClass = ProcessPriorityClass.AboveNormal
                Case Localizator.SG.Get(1717, Localizator.SG.Get(1717, "1"))
                    lr.PriorityClass = ProcessPriorityClass.Normal
                Case Localizator.SG.Get(1716, Localizator.SG.Get(1716, "15"))
                    lr.PriorityClass = ProcessPriorityClass.BelowNormal
                Case Localizator.SG.Get(1715, Localizator.SG.Get(1715, "23"))
                    lr.PriorityClass = ProcessPriorityClass.Idle
            End Select
            Return True
        Catch ex As Exception
            ErrorLogger.b(ex)
            Return False
        End Try
    End Function
    Public Items As New ArrayList
End Module
