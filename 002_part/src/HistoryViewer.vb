''' <summary>
''' The processors' chart as a panel of MainForm's hardware page: a ChartControl for each processor of
''' the hardware catalogue (clock and load of its cores, their temperatures with the highest and lowest
''' read), drawn again after every refresh of the catalogue.
''' </summary>
Public Class HistoryViewer
    Inherits CollapsiblePanel

    Private ReadOnly m_charts As New List(Of ChartControl)()

    Public Sub New(ByVal catalog As ItemCatalog)
        MyBase.New()

        Dim top As Integer = HeaderHeight + 3
        SyncLock catalog.j
            If catalog.Entries.Length > 0 Then
                SetTitle(catalog.a(0).n())
            End If
            For i As Integer = 0 To catalog.Entries.Length - 1
                Dim chart As New ChartControl()
                chart.Location = New Point(3, top)
                chart.Width = Width - 6
                chart.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                chart.SetDataSource(catalog.a(i))
                Controls.Add(chart)
                m_charts.Add(chart)
                top += chart.Height + 2
            Next
        End SyncLock
        Height = top + 3

        catalog.a(New EventHandler(AddressOf OnUpdated))
    End Sub

    Private Sub OnUpdated(ByVal sender As Object, ByVal e As EventArgs)
        If IsDisposed OrElse Not IsHandleCreated Then
            Return
        End If
        BeginInvoke(New MethodInvoker(
            Sub()
                For Each chart As ChartControl In m_charts
                    chart.Invalidate()
                Next
            End Sub))
    End Sub

End Class
