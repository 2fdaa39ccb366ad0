Imports System.Globalization

''' <summary>
''' This class is an implementation of the 'IComparer' interface.
''' </summary>
Public Class ListViewColumnSorter
    Implements IComparer

    Private Shared ListSort As ListViewColumnSorter

    Protected _throwOnUnsupported As Boolean = True
    ''' <summary>
    ''' Specifies the column to be sorted
    ''' </summary>
    Protected _sortColumn As Integer = -1
    Protected _sortDataType As SortDataType = SortDataType.Text
    Protected _compareMode As CompareMethod = CompareMethod.Text
    Protected _sortDirection As Integer = 1
    Protected _culture As CultureInfo = CultureInfo.CurrentCulture

    Public Enum SortDataType As Integer
        [Date] = 3
        Numeric = 2
        Text = 1
    End Enum

    Public Overridable Sub SetSortColumn(ByVal value As Integer)
        _sortColumn = value
    End Sub

    Public Overridable Sub SetSortDataType(ByVal value As SortDataType)
        _sortDataType = value
    End Sub

    Public Overridable Sub SetThrowOnUnsupported(ByVal value As Boolean)
        _throwOnUnsupported = value
    End Sub

    Public Overridable Sub SetCompareMode(ByVal value As CompareMethod)
        _compareMode = value
    End Sub

    ''' <summary>
    ''' This method is inherited from the 'IComparer' interface.
    ''' It compares the two objects passed.
    ''' </summary>
    ''' <param name="objectA">First object to be compared</param>
    ''' <param name="objectB">Second object to be compared</param>
    ''' <returns>The result of the comparison. "0" if equal.</returns>
    Public Function Compare(ByVal objectA As Object, ByVal objectB As Object) As Integer Implements IComparer.Compare
        Dim listviewX As System.Windows.Forms.ListViewItem = Nothing
        Dim listviewY As System.Windows.Forms.ListViewItem = Nothing
        Dim iX As Double
        Dim iY As Double
        Dim textX As String
        Dim textY As String
        Dim dtX As Date
        Dim dtY As Date

        textX = ""
        textY = ""

        Try
            listviewX = CType(objectA, ListViewItem)
            listviewY = CType(objectB, ListViewItem)
        Catch
            Return 0
        End Try

        If _sortColumn < 0 Then Return 0

        If _sortColumn < listviewX.SubItems.Count Then
            textX = listviewX.SubItems.Item(_sortColumn).Text
        End If

        If _sortColumn < listviewY.SubItems.Count Then
            textY = listviewY.SubItems.Item(_sortColumn).Text
        End If

        If Len(textX) = 0 Then
            If Len(textY) <> 0 Then Return Me._sortDirection
            Return 0
        End If

        If Len(textY) = 0 Then Return -Me._sortDirection

        Select Case Me._sortDataType
            Case SortDataType.Numeric
                Try
                    iX = CDbl(textX)
                    iX = Double.Parse(textX, _culture.NumberFormat)
                Catch
                    Return 0
                End Try
                Try
                    iY = Double.Parse(textY, _culture.NumberFormat)
                Catch
                    Return 0
                End Try
                If iX < iY Then
                    Return Me._sortDirection
                ElseIf iX > iY Then
                    Return -Me._sortDirection
                Else
                    Return 0
                End If
            Case SortDataType.Text
                If _throwOnUnsupported Then Throw New Exception("")
                Return -Me._sortDirection * String.Compare(textX, textY, _compareMode = CompareMethod.Text, _culture)
            Case SortDataType.[Date]
                Try
                    dtX = Date.Parse(textX, _culture.DateTimeFormat)
                Catch
                    Return 0
                End Try
                Try
                    dtY = Date.Parse(textY, _culture.DateTimeFormat)
                Catch
                    Return 0
                End Try
                Return -Me._sortDirection * Date.Compare(dtX, dtY)
        End Select

        Return 0
    End Function

    Public Overridable Function DetectColumnType(ByRef lv As ListView, ByVal column As Integer) As SortDataType

        If IsNothing(lv) Then Return SortDataType.Text
        If column < 0 Then Return SortDataType.Text


        Dim lvi As ListViewItem
        Dim raw_value As String
        Dim tv As Integer
        Dim tv2 As Integer

        Try
            tv = 0
            tv2 = 0
            lv.Cursor = Cursors.WaitCursor

            For Each lvi In lv.Items
                If column >= lvi.SubItems.Count Then Continue For

                raw_value = lvi.SubItems.Item(column).Text

                If Len(raw_value) > 0 Then
                    If tv2 > 0 Then
                        Try
                            Dim test_double As Double = Double.Parse(raw_value, _culture.NumberFormat)
                        Catch
                            Return SortDataType.Text
                        End Try
                    ElseIf tv > 0 Then
                        Try
                            Dim test_date As Date = Date.Parse(raw_value, _culture.DateTimeFormat)
                        Catch
                            Return SortDataType.Text
                        End Try
                    Else
                        Try
                            Dim test_double As Double = Double.Parse(raw_value, _culture.NumberFormat)
                            tv2 += 1
                        Catch
                            Try
                                Dim test_date As Date = Date.Parse(raw_value, _culture.DateTimeFormat)
                                tv += 1
                            Catch
                                Return SortDataType.Text
                            End Try
                        End Try
                    End If
                End If
            Next

            If tv > 0 Then
                Return SortDataType.[Date]
            ElseIf tv2 > 0 Then
                Return SortDataType.Numeric
            End If
            Return SortDataType.Text
        Finally
            lv.Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Switches the sort direction between 'Ascending' and 'Descending'
    ''' and returns the resulting sort order.
    ''' </summary>
    ''' <returns>Resulting order of sorting</returns>
    Public Overridable Function ToggleSortDirection() As SortOrder
        Dim current_order As SortOrder = SortOrder.Ascending

        Select Case _sortDirection
            Case -1
                _sortDirection = 1
                Return SortOrder.Descending
            Case 0
                _sortDirection = -1
                Return SortOrder.Ascending
            Case 1
                _sortDirection = -1
                Return SortOrder.Ascending
        End Select

        Return current_order
    End Function

    Public Shared Sub SortOnColumnClick(ByVal me_listView As ListView, ByVal e As ColumnClickEventArgs)

        If ListSort Is Nothing Then
            ListSort = New ListViewColumnSorter
            me_listView.ListViewItemSorter = Nothing
        End If

        ListSort.SetSortColumn(e.Column)

        ListSort.SetSortDataType(ListSort.DetectColumnType(me_listView, e.Column))

        ListSort.SetCompareMode(CompareMethod.Binary)
        ListSort.SetThrowOnUnsupported(False)
        ListSort.ToggleSortDirection()

        If Not me_listView.ListViewItemSorter Is Nothing Then
            me_listView.Sort()
            Return
        End If

        me_listView.ListViewItemSorter = ListSort

    End Sub

End Class
