' Fills a ListView with one row per record from a late-bound collection read off _dataSource.
' Columns hold record properties, an executable path taken from a command string, a status text,
' the file's last-write date and a shell icon. PopulateListView does the work and calls
' GetFileDate for the date column. Shared fields carry the collection (_cachedItem) and the record
' being read (_currentRecord). Rows are collected in a local list and added to the control in one
' BeginUpdate/EndUpdate batch, with Application.DoEvents calls between steps so the UI keeps
' pumping messages.
Partial Public Class FileListPopulator

    ''' <summary>
    ''' Gives only the date part of the last-write time, in the current culture's short format, or
    ''' an empty string if creating the FileInfo or reading the time throws.
    ''' </summary>
    Private Shared Function GetFileDate(path As String) As String
        Try
            Dim lastWrite = New System.IO.FileInfo(path).LastWriteTime
            Return lastWrite.Date.ToShortDateString()
        Catch
        End Try

        Return ""
    End Function

    Public Sub PopulateListView(target As ListView, images As ImageList)
        Dim item As ListViewItem = Nothing
        Dim fileIcon As Icon = Nothing
        Dim decodeKey As Integer = 19
        Try
            Application.DoEvents()
            Dim items = New List(Of ListViewItem)()
            target.SmallImageList = images
            ' Nine slots, one per column, reused for each record; every slot is rewritten before
            ' the item is built.
            Dim fields As String() = New String(8) {}
            target.Items.Clear()
            Application.DoEvents()
            ' Late-bound property read with one argument; the result must be enumerable, as the
            ' loop below walks it.
            _cachedItem = CallByName(_dataSource, Decode("", decodeKey), CallType.Get, Decode("", decodeKey) & WmiQuery._sharedText)

            For Each record As Object In _cachedItem
                Application.DoEvents()
                _currentRecord = record
                ' A failure inside one record drops only that row, silently, and the loop moves
                ' on.
                Try
                    fields(0) = CallByName(_currentRecord, Decode("", decodeKey), CallType.Get).ToString()
                    fields(1) = CallByName(_currentRecord, Decode("", decodeKey), CallType.Get).ToString()
                    Application.DoEvents()
                    fields(2) = CallByName(_currentRecord, Decode("", decodeKey), CallType.Get).ToString()
                    fields(3) = CallByName(_currentRecord, Decode("", decodeKey), CallType.Get).ToString()

                    If InStr(fields(3).ToLower(), Decode("", decodeKey)) > 0 Then
                        If InStr(fields(3).ToLower(), Decode("", decodeKey)) = 0 Then
                            fields(3) = fields(3).Replace(Decode("", decodeKey), Decode("", decodeKey))
                        End If
                    End If

                    ' An empty result means no path was found and leads to the same status text as
                    ' a path that does not exist.
                    fields(7) = CommandPathResolver.ExtractExecutablePath(fields(3))
                    Application.DoEvents()

                    If fields(7) <> "" Then
                        If CommandPathResolver.PathExists(fields(7)) Then
                            fields(4) = Translations.Tr(Translations.Tr(Decode("", decodeKey), 1034, New Object() {}), 1034, New Object() {})
                        Else
                            fields(4) = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Decode("", decodeKey), 1237, New Object() {}), 1237, New Object() {}), 1237, New Object() {}), 1237, New Object() {}), 1237, New Object() {}), 1237, New Object() {})
                        End If
                    Else
                        fields(4) = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Decode("", decodeKey), 1237, New Object() {}), 1237, New Object() {}), 1237, New Object() {}), 1237, New Object() {}), 1237, New Object() {}), 1237, New Object() {})
                    End If

                    Try
                        fields(5) = GetFileDate(fields(7))
                        Application.DoEvents()
                    Catch ex As Exception
                        ErrorLogger.Log(ex)
                    End Try

                    fields(6) = ""
                    Application.DoEvents()
                    fields(8) = CallByName(_currentRecord, Decode("", decodeKey), CallType.Get).ToString()
                    item = New ListViewItem(fields)

                    ' Rows carrying the not-found status text are drawn in maroon.
                    If fields(4) = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Decode("", decodeKey), 1237, New Object() {}), 1237, New Object() {}), 1237, New Object() {}), 1237, New Object() {}), 1237, New Object() {}), 1237, New Object() {}) Then
                        item.ForeColor = Color.Maroon
                    End If

                    Application.DoEvents()
                    ' The icon is appended to the shared ImageList, so the row's index is the last
                    ' position right after the add.
                    fileIcon = ShellIcons.GetShellIcon(fields(7), ShellIcons.IconSize.Small, "")
                    If fileIcon IsNot Nothing Then
                        images.Images.Add(fileIcon)
                        item.ImageIndex = images.Images.Count - 1
                    End If

                    items.Add(item)
                    Application.DoEvents()
                Catch ex As Exception
                End Try
            Next

            ' Batching the adds suspends repainting until every row is in.
            target.BeginUpdate()

            For Each entry As ListViewItem In items
                target.Items.Add(entry)
            Next

            target.EndUpdate()
        Catch ex As Exception
            ' Failures outside the per-record block, such as the data source read, are logged and
            ' leave the list cleared.
            ErrorLogger.Log(ex)
        End Try
    End Sub
End Class
