' Scans the system folder and turns its files into rows of two ListView controls. PopulateLists
' reads every file once and picks a branch from its lower-cased extension. Some branches add a row
' through Fractal to the first or second list, with a localized caption. Other branches only clear
' the two notFound flags when the file name matches. After the scan it always appends one closing
' row to the second list, and Fractal decides from that row's state text whether it starts ticked.
Partial Public Class FileListPopulator

    Public Sub PopulateLists(ByVal firstList As ListView, ByVal secondList As ListView)
        ' DoEvents lets the form handle pending window messages, such as repaints and clicks,
        ' while this method runs; the loop repeats it so the UI keeps responding during a long
        ' scan.
        Application.DoEvents()
        ' Both flags start True and are only ever set to False, so they stay True when no file
        ' name in the scan matches.
        Dim notFoundFirst As Boolean = True
        Dim notFoundSecond As Boolean = True
        ' The result replaces whatever the files field held from an earlier call; folder builds a
        ' fresh DirectoryInfo on each read, so each scan sees the directory as it is now.
        files = folder.GetFiles("")
        ' Sort files
        For Each currentFile In files
            Application.DoEvents()
            ' Extension includes the leading dot, and lowering it makes the match
            ' case-insensitive: a file named Face.EMO gives ".EMO", which becomes ".emo" and
            ' reaches the ".emo" branch.
            Select Case currentFile.Extension.ToString.ToLower
                Case ""
                    Application.DoEvents()
                    ' The first three branches write to firstList and the rest to secondList; each
                    ' passes the file's byte count (a Long) as the size, which Fractal turns into
                    ' text.
                    Fractal(firstList, Localizator.SG.Get(1793, ""), currentFile.Name.ToString, currentFile.FullName.ToString, currentFile.Length)
                Case ""
                    Fractal(firstList, Localizator.SG.Get(1794, ""), currentFile.Name.ToString, currentFile.FullName.ToString, currentFile.Length)
                Case ""
                    Application.DoEvents()
                    Fractal(firstList, Localizator.SG.Get(1795, ""), currentFile.Name.ToString, currentFile.FullName.ToString, currentFile.Length)
                Case ""
                    Fractal(secondList, Localizator.SG.Get(1796, ""), currentFile.Name.ToString, currentFile.FullName.ToString, currentFile.Length)
                ' A ".emo" file adds a secondList row captioned with localized string 1797, and
                ' its state is the file name.
                Case ".emo"
                    Fractal(secondList, Localizator.SG.Get(1797, ""), currentFile.Name.ToString, currentFile.FullName.ToString, currentFile.Length)
                Case ""
                    Fractal(secondList, Localizator.SG.Get(1798, ""), currentFile.Name.ToString, currentFile.FullName.ToString, currentFile.Length)
                Case ""
                    Fractal(secondList, Localizator.SG.Get(1799, ""), currentFile.Name.ToString, currentFile.FullName.ToString, currentFile.Length)
                Case ""
                    Application.DoEvents()
                    Fractal(secondList, Localizator.SG.Get(1800, ""), currentFile.Name.ToString, currentFile.FullName.ToString, currentFile.Length)
                Case ""
                    Fractal(secondList, Localizator.SG.Get(1801, ""), currentFile.Name.ToString, currentFile.FullName.ToString, currentFile.Length)
                Case ""
                    Fractal(secondList, Localizator.SG.Get(1802, ""), currentFile.Name.ToString, currentFile.FullName.ToString, currentFile.Length)
                Case ""
                    Fractal(secondList, Localizator.SG.Get(1803, ""), currentFile.Name.ToString, currentFile.FullName.ToString, currentFile.Length)
                Case ""
                    Fractal(secondList, Localizator.SG.Get(1804, ""), currentFile.Name.ToString, currentFile.FullName.ToString, currentFile.Length)
                Case ""
                    Application.DoEvents()
                    Fractal(secondList, Localizator.SG.Get(1805, ""), currentFile.Name.ToString, currentFile.FullName.ToString, currentFile.Length)
                Case ""
                    Fractal(secondList, Localizator.SG.Get(1806, ""), currentFile.Name.ToString, currentFile.FullName.ToString, currentFile.Length)
                Case ""
                    Fractal(secondList, Localizator.SG.Get(1807, ""), currentFile.Name.ToString, currentFile.FullName.ToString, currentFile.Length)
                Case ""
                    Fractal(secondList, Localizator.SG.Get(1808, ""), currentFile.Name.ToString, currentFile.FullName.ToString, currentFile.Length)
                Case ""
                    Fractal(secondList, Localizator.SG.Get(1809, ""), currentFile.Name.ToString, currentFile.FullName.ToString, currentFile.Length)
                Case ""
                    Fractal(secondList, Localizator.SG.Get(1810, ""), currentFile.Name.ToString, currentFile.FullName.ToString, currentFile.Length)
                Case ""
                    Fractal(secondList, Localizator.SG.Get(1811, ""), currentFile.Name.ToString, currentFile.FullName.ToString, currentFile.Length)
                Case ""
                    Application.DoEvents()
                    Fractal(secondList, Localizator.SG.Get(1812, ""), currentFile.Name.ToString, currentFile.FullName.ToString, currentFile.Length)
                Case ""
                    ' These branches add no row; they only record whether the lower-cased file
                    ' name matched, and that feeds the closing row built after the loop.
                    If currentFile.Name.ToString.ToLower = "" Then
                        notFoundFirst = False
                    End If
                    If currentFile.Name.ToString.ToLower = "" Then
                        notFoundSecond = False
                    End If
                Case ""
                    If currentFile.Name.ToString.ToLower = "" Then
                        notFoundFirst = False
                    End If
                    If currentFile.Name.ToString.ToLower = "" Then
                        notFoundSecond = False
                    End If
                Case ""
                    If currentFile.Name.ToString.ToLower = "" Then
                        notFoundFirst = False
                    End If
                    If currentFile.Name.ToString.ToLower = "" Then
                        notFoundSecond = False
                    End If
                Case ""
                    If currentFile.Name.ToString.ToLower = "" Then
                        notFoundFirst = False
                    End If
                    If currentFile.Name.ToString.ToLower = "" Then
                        notFoundSecond = False
                    End If
            End Select
        Next

        ' When no file cleared notFoundFirst, the closing row's state is string 1779, the same
        ' text Fractal compares against, so that row starts ticked; otherwise the state is empty
        ' and the row is ticked only if it equals string 1779.
        If notFoundFirst Then
            If notFoundSecond Then
                ' The size argument is an empty string, so the closing row's size column is blank
                ' rather than a number, and its name column is empty too.
                Fractal(secondList, Localizator.SG.Get(1784, Localizator.SG.Get(1784, "")), Localizator.SG.Get(1779, ""), "", "")
            Else
                Fractal(secondList, Localizator.SG.Get(1784, Localizator.SG.Get(1784, "")), Localizator.SG.Get(1779, ""), "", "")
            End If
        Else
            If notFoundSecond Then
                Fractal(secondList, Localizator.SG.Get(1784, Localizator.SG.Get(1784, "")), "", "", "")
            Else
                Fractal(secondList, Localizator.SG.Get(1784, Localizator.SG.Get(1784, "")), "", "", "")
            End If
        End If
    End Sub

    ''' <summary>The folder whose files PopulateLists sorts into the lists: the system folder.</summary>
    Private ReadOnly Property folder As IO.DirectoryInfo
        Get
            Return New IO.DirectoryInfo(Environment.SystemDirectory)
        End Get
    End Property

    ''' <summary>
    ''' Holds the file array from the last PopulateLists scan; it is Nothing until the first call.
    ''' </summary>
    Private files As IO.FileInfo()

    ''' <summary>Adds a row: caption, state, size, name, and in the hidden last column whether it starts
    ''' ticked, which it does when its state is the one the lists' ItemCheck gives a ticked row.</summary>
    Private Sub Fractal(ByVal list As ListView, ByVal caption As String, ByVal state As String, ByVal name As String, ByVal size As Object)
        Dim ticked As Boolean = state = Localizator.SG.Get(1779, "")
        ' Convert.ToString accepts both the Long length and a string, so a length of 4096 becomes
        ' "4096" and "" stays ""; ticked.ToString() stores "True" or "False" in the last column.
        Dim item As New ListViewItem(New String() {caption, state, Convert.ToString(size), name, ticked.ToString()})
        ' Checked is set before the item is added, so the row enters the list already in its
        ' starting tick state.
        item.Checked = ticked
        list.Items.Add(item)
    End Sub

End Class
