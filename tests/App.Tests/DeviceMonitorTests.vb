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

    ''' <summary>The disk's SMART table shows each reading of an attribute under its own column; a click on an empty table does nothing.</summary>
    <Fact>
    Public Sub SmartAttributesShowEachReadingInItsColumn()
        Dim bare As New SmartReader()
        bare.Init()
        Dim empty As DevExpress.XtraGrid.GridControl = CleanerPagesTests.Find(Of DevExpress.XtraGrid.GridControl)(New SmartDetailPanel(bare, 0)).Single()
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(empty, {EventArgs.Empty})

        Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        For Each disk As String In IO.Directory.GetDirectories("/sys/block")
            IO.File.WriteAllText(IO.Path.Combine(folder, IO.Path.GetFileName(disk) & ".txt"), "5 100 90 36 0 Reallocated Sectors")
        Next
        Environment.SetEnvironmentVariable("HDDOBSERVER_SMART_DIR", folder)
        Try
            Dim reader As New SmartReader()
            reader.Init()
            Dim grid As DevExpress.XtraGrid.GridControl = CleanerPagesTests.Find(Of DevExpress.XtraGrid.GridControl)(New SmartDetailPanel(reader, 0)).Single()
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal({"5", "Reallocated Sectors", "100", "90", "36"}, Enumerable.Range(0, 5).Select(Function(c) view.GetRowCellDisplayText(0, view.Columns(c))).ToArray())
        Finally
            Environment.SetEnvironmentVariable("HDDOBSERVER_SMART_DIR", Nothing)
        End Try
    End Sub

End Class
