''' <summary>
''' One sensor group of the hardware catalogue as a panel of MainForm's hardware page: a
''' TemperatureDisplay row for each of its sensors, which keeps itself up to date.
''' </summary>
Public Class AttributesViewer
    Inherits CollapsiblePanel

    Public Sub New(ByVal catalog As ItemCatalog, ByVal groupIndex As Integer)
        MyBase.New()

        Dim count As Integer
        SyncLock catalog.j
            SetTitle(catalog.f(groupIndex).Name)
            count = catalog.f(groupIndex).c().Length
        End SyncLock

        Dim top As Integer = HeaderHeight + 3
        For i As Integer = 0 To count - 1
            Dim row As New TemperatureDisplay(catalog, groupIndex, i)
            row.Location = New Point(3, top)
            row.Width = Width - 6
            row.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            Controls.Add(row)
            top += row.Height + 2
        Next
        Height = top + 3
    End Sub

End Class
