' Fills a ListView with one row per record that comes from a COM data source. Each record's
' properties are read late-bound by name. The command text is turned into an executable path, and
' that path drives the row's status text, file date, icon and colour. Each row then goes to
' FormatItem, which runs an external process through QueryCommandOutput and writes a cut-down
' piece of its output into column 7. _dataSource is set by the constructor and used by
' PopulateList, which also keeps the current record in the shared fields _cachedItem and
' _currentRecord.
Partial Public Class FileListPopulator

    Public Sub New()
        ' The data source is a COM object: under Mono (no COM) GetObject throws, and only the lists read from it stay empty.
        Try
            _dataSource = GetObject("")
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each branch makes two WmiQuery calls in order: first a Cached-scope call, then a Raw-mode
    ''' call. The Raw call goes to Local when state matches translation 1779 and to Remote for any
    ''' other value. One Try covers both calls, so if the first throws, the second is skipped.
    ''' </summary>
    Public Sub ApplySetting(ByVal itemName As String, ByVal state As String)
        Try
            If state = Translations.Tr("", 1779) Then
                WmiQuery.QueryWmiValue("", itemName, WmiQuery.QueryScope.Cached, WmiQuery.ResultMode.Default)
                WmiQuery.QueryWmiValue("", itemName, WmiQuery.QueryScope.Local, WmiQuery.ResultMode.Raw)
            Else
                WmiQuery.QueryWmiValue("", itemName, WmiQuery.QueryScope.Cached, WmiQuery.ResultMode.Quoted)
                WmiQuery.QueryWmiValue("", itemName, WmiQuery.QueryScope.Remote, WmiQuery.ResultMode.Raw)
            End If
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a hidden process with redirected output and returns the first output line whose
    ''' lowercase form contains the marker. If no line matches or the process fails, the fixed
    ''' fallbacks below decide the result from the argument's text.
    ''' </summary>
    Public Shared Function QueryCommandOutput(ByVal argument As String) As String
        Try
            Dim proc As New Process
            proc.StartInfo.UseShellExecute = False
            proc.StartInfo.RedirectStandardOutput = True
            proc.StartInfo.CreateNoWindow = True
            proc.StartInfo.FileName = ""
            ' Quotes inside the argument are removed before the closing quote is added, so it
            ' stays one quoted token. For example, a"b becomes ab followed by a quote.
            proc.StartInfo.Arguments = "" & argument.Replace("""", "") & """"
            proc.Start()
            Dim reader As IO.StreamReader = proc.StandardOutput
            Dim line As String
            Dim found As String
            Do While Not reader.EndOfStream
                line = reader.ReadLine
                If (line.ToLower.Contains("")) Then
                    found = line
                    Return found
                End If
            Loop
            reader.Close()
            proc.Close()
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
        ' This fallback is reached only when no output line matched or an exception was logged.
        If (argument.ToLower.Contains("")) Then
            Return ""
        End If
        If (Not argument.ToLower.Contains("")) Then
            Return ""
        End If
        Return ""
    End Function

    Public Shared Sub FormatItem(ByVal item As ListViewItem, ByVal filePath As String)
        item.ForeColor = Color.Navy
        Dim output As String
        ' The query uses either filePath or the raw command text kept in subitem 3, depending on
        ' filePath.
        If (filePath = "") Then
            output = QueryCommandOutput(item.SubItems(3).Text)
        Else
            output = QueryCommandOutput(filePath)
        End If

        ' There are three outcomes: a marker match clears column 7, the second case writes
        ' translation 1732 and colours the row Maroon, and otherwise the output is trimmed.
        If (output.ToLower.Contains("") OrElse output.ToLower.Contains("")) Then
            item.SubItems(7).Text = ""
        ElseIf (output = "") Then
            item.SubItems(7).Text = Translations.Tr("", 1732)
            item.ForeColor = Color.Maroon
        Else
            ' Drops the first 40 characters, then rebuilds the text one character at a time,
            ' uppercasing the first. At a backslash, source is replaced by the text built so far.
            ' For example, ab\cd gives Ab: at index 2, source becomes Ab and the loop ends.
            Dim source As String = output.Substring(40)
            output = ""
            Dim index As Integer = 0
            Dim ch As Char
            While index < source.Length
                ch = source(index)
                If (ch = "\"c) Then
                    source = output
                Else
                    output = output & ch
                    If (index = 0) Then
                        output = output.ToUpper
                    End If
                End If
                index += 1
            End While

            ' Results shorter than 6 characters are shown as blank.
            If (output.Length >= 6) Then
                item.SubItems(7).Text = output
            Else
                item.SubItems(7).Text = ""
            End If
            item.ForeColor = Color.Navy
        End If

        ' Lets the UI repaint between rows during long population runs.
        Application.DoEvents()
    End Sub

    Public Sub PopulateList(ByVal targetList As ListView, ByVal images As ImageList)
        Dim item As ListViewItem
        Dim itemIcon As Icon
        targetList.SmallImageList = images
        targetList.BeginUpdate()
        Dim values(8) As String
        targetList.Items.Clear()
        _cachedItem = _dataSource.ac("" & WmiQuery._sharedText)
        ' Each record's properties are read with CallByName. values is reused across iterations,
        ' and slot 6 is never assigned.
        For Each _currentRecord In _cachedItem
            ' The empty Catch below skips any record whose reads or row building throw, so one bad
            ' record doesn't stop the list.
            Try
                values(0) = CallByName(_currentRecord, "", CallType.Get).ToString
                values(1) = CallByName(_currentRecord, "", CallType.Get).ToString
                values(2) = CallByName(_currentRecord, "", CallType.Get).ToString
                values(3) = CallByName(_currentRecord, "", CallType.Get).ToString

                If (InStr(values(3).ToLower, "") > 0 AndAlso InStr(values(3).ToLower, "") = 0) Then
                    values(3) = values(3).Replace("", "")
                End If

                ' The extracted path in values(7) feeds the status, date, FormatItem and icon
                ' lookup.
                values(7) = CommandPathResolver.ExtractExecutablePath(values(3))

                ' The status is translation 1034 only when a path was extracted and exists.
                ' Otherwise it is the nested translation 1237.
                If (values(7) <> "") Then
                    If (CommandPathResolver.PathExists(values(7))) Then
                        values(4) = Translations.Tr(Translations.Tr("", 1034), 1034)
                    Else
                        values(4) = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1237), 1237), 1237), 1237), 1237), 1237)
                    End If
                Else
                    values(4) = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1237), 1237), 1237), 1237), 1237), 1237)
                End If

                Try
                    values(5) = GetFileDate(values(7))
                Catch ex As Exception
                    ErrorLogger.b(ex)
                End Try

                values(8) = CallByName(_currentRecord, "", CallType.Get).ToString
                item = New ListViewItem(values)
                FormatItem(item, values(7))

                ' This runs after FormatItem, so rows with a missing executable end Maroon even if
                ' FormatItem set Navy.
                If (values(4) = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1237), 1237), 1237), 1237), 1237), 1237)) Then
                    item.ForeColor = Color.Maroon
                End If

                itemIcon = ShellIcons.GetShellIcon(values(7), ShellIcons.IconSize.Small, "")
                If (itemIcon IsNot Nothing) Then
                    If (images.Images IsNot Nothing) Then
                        images.Images.Add(itemIcon)
                    End If
                    ' The icon was just appended, so it is the last image and Count - 1 is its
                    ' index.
                    item.ImageIndex = images.Images.Count - 1
                End If

                targetList.Items.Add(item)
                Application.DoEvents()
            Catch
            End Try
        Next
        targetList.EndUpdate()
    End Sub
End Class
