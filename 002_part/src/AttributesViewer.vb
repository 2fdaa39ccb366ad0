''' <summary>
''' One sensor group of the hardware catalogue as a panel of MainForm's hardware page: a
''' TemperatureDisplay row for each of its sensors, which keeps itself up to date. The rows stand in
''' one inner panel, as a row updates only where it has five ancestors (this panel, the viewer, its
''' stack, the host panel, the window).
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

        Dim rows As New Panel()
        rows.Location = New Point(0, HeaderHeight)
        rows.Width = Width
        rows.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Controls.Add(rows)

        Dim top As Integer = 3
        For i As Integer = 0 To count - 1
            Dim row As New TemperatureDisplay(catalog, groupIndex, i)
            row.Location = New Point(3, top)
            row.Width = rows.Width - 6
            row.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            rows.Controls.Add(row)
            top += row.Height + 2
        Next
        rows.Height = top
        Height = HeaderHeight + top + 3
    End Sub

End Class
