''' <summary>
''' Deletes a list view's selected items, then selects and scrolls to the item now at the first
''' removed position, or the top item if that position is past the end.
''' </summary>
Public Class ListViewHelper
    Public Shared Sub RemoveSelectedItems(ByVal listView As ListView)
        If listView.SelectedItems.Count > 0 Then
            Dim item As ListViewItem
            Dim selectedIndex As Short
            selectedIndex = CShort(listView.SelectedItems(0).Index)
            For Each item In listView.SelectedItems
                item.Remove()
            Next

            If listView.Items.Count > 0 Then
                ' For example, removing the last of five items leaves four, so index 4 equals the
                ' count and item 0 is chosen.
                If selectedIndex = listView.Items.Count Then
                    listView.Items.Item(0).EnsureVisible()

                    listView.Items.Item(0).Selected = True
                Else
                    With listView.Items(selectedIndex)
                        .EnsureVisible()

                        .Selected = True
                    End With
                End If
            End If

            listView.Focus()
        End If
    End Sub
End Class
