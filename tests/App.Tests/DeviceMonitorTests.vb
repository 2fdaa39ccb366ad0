Imports HDDObserver.Implementation

Public Class DeviceMonitorTests

    <Fact>
    Public Sub ListsThisMachinesDisksAndTheirVolumes()
        Dim catalog As New ItemCatalog()
        catalog.Initialize()
        catalog.Refresh()
        Try
            Dim reader As New SmartReader()
            reader.Init()
            Assert.Equal(reader.HddCount, catalog.Drives.Length)

            Dim root As ItemRecord.ItemSummary = catalog.Drives.SelectMany(Function(d) d.b()).First(Function(v) v.b() = "/")
            Dim drive As New IO.DriveInfo("/")
            Assert.Equal(drive.TotalSize / 1000000000.0, root.a(), 1)
            Assert.True(catalog.Entries.Length > 0)
        Finally
            catalog.Shutdown()
        End Try
    End Sub

    <Fact>
    Public Sub TheSensorRowsShowTheirNamesWhereTheWindowHostsThem()
        Dim catalog As New ItemCatalog()
        catalog.Initialize()
        catalog.Refresh()
        Try
            ' As MainForm: the item's view fills the host panel of the window.
            Dim item As New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New AttributesViewer(catalog, 0)})), "Tools", "", "")
            Using window As New Form()
                Dim host As New Panel() With {.Dock = DockStyle.Fill}
                window.Controls.Add(host)
                item.GetView().Dock = DockStyle.Fill
                host.Controls.Add(item.GetView())
                window.Show()
                Application.DoEvents()

                Dim names As String()
                SyncLock catalog.j
                    names = catalog.f(0).c().Select(Function(sensor) sensor.e()).ToArray()
                End SyncLock
                Assert.NotEmpty(names)
                Dim rows As List(Of TemperatureDisplay) = CleanerPagesTests.Find(Of TemperatureDisplay)(item.GetView())
                Assert.Equal(names, rows.Select(Function(row) String.Concat(row.Controls.OfType(Of Label)().Select(Function(l) l.Text))))
            End Using
        Finally
            catalog.Shutdown()
        End Try
    End Sub

End Class
