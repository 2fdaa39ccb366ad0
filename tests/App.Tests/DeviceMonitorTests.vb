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

End Class
