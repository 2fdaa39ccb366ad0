''' <summary>
''' The disks' performance as a panel of MainForm's performance page (DataSourcePanel): a SummaryPanel
''' for each disk of the hardware catalogue, with its rates as they were when the page was opened.
''' </summary>
Public Class DataSourceItem
    Inherits CollapsiblePanel

    Public Sub New(ByVal catalog As ItemCatalog)
        MyBase.New()
        SetTitle(Localizator.SG.Get(1043, ""))

        Dim top As Integer = HeaderHeight + 3
        SyncLock catalog.j
            For Each source As SummarySource In catalog.Summaries
                Dim panel As New SummaryPanel(source)
                panel.Location = New Point(3, top)
                Controls.Add(panel)
                top += panel.Height + 2
            Next
        End SyncLock
        Height = top + 3
    End Sub

End Class
