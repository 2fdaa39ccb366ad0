Imports System.IO
Imports System.Text

Public Class StartupPageTests

    ''' <summary>The page as the start builds it: shown, it loads its table and its menu.</summary>
    <Fact>
    Public Sub StartupPageLoadsItsGridWhenShown()
        Dim item As New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New PageListForm()})), "System", "Startup", "")
        Dim view As ItemStackPanel = item.GetView()
        view.ArrangeItems()

        Dim grid = view.Items(0).Controls.OfType(Of DevExpress.XtraGrid.GridControl)().Single()
        Assert.Equal(7, DirectCast(grid.DataSource, DataTable).Columns.Count)
        Assert.Equal(4, grid.ContextMenuStrip.Items.Count)
    End Sub

    Private Shared Sub Header(ByVal w As BinaryWriter, ByVal flags As Integer)
        w.Write(&H4C) : w.Write(New Guid("00021401-0000-0000-C000-000000000046").ToByteArray()) : w.Write(flags)
        w.Write(New Byte(51) {})
    End Sub

    <Fact>
    Public Sub ShortcutGivesLocalBasePathAndArguments()
        Dim file As String = Path.GetTempFileName()
        Using w As New BinaryWriter(IO.File.Create(file))
            Header(w, &H1 Or &H2 Or &H4 Or &H20 Or &H80)
            w.Write(CShort(4)) : w.Write(New Byte() {2, 0, 0, 0})                   ' IDList: one empty item
            Dim path As Byte() = Encoding.ASCII.GetBytes("C:\Tools\app.exe" & ChrW(0))
            w.Write(&H1C + path.Length + 1) : w.Write(&H1C) : w.Write(1) : w.Write(0)
            w.Write(&H1C) : w.Write(0) : w.Write(&H1C + path.Length)
            w.Write(path) : w.Write(CByte(0))
            For Each text As String In New String() {"App", "-min"}                 ' name, arguments
                w.Write(CShort(text.Length)) : w.Write(Encoding.Unicode.GetBytes(text))
            Next
            w.Write(0)
        End Using
        Assert.Equal("""C:\Tools\app.exe"" -min", New ShortcutReader(file).b())
    End Sub

    <Fact>
    Public Sub ShortcutWithoutLinkInfoGivesItsRelativePath()
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        Dim file As String = Path.Combine(folder, "tool.lnk")
        Using w As New BinaryWriter(IO.File.Create(file))
            Header(w, &H8)
            w.Write(CShort(8)) : w.Write(Encoding.ASCII.GetBytes("tool.exe")) : w.Write(0)
        End Using
        Assert.Equal(Path.Combine(folder, "tool.exe"), New ShortcutReader(file).b())
    End Sub

    <Fact>
    Public Sub SavedShortcutReadsBackItsCommand()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".lnk")
        Dim saved As New ShortcutReader(file)
        saved.a("""/opt/my tools/app"" --quiet")
        saved.c()
        Assert.Equal("""/opt/my tools/app"" --quiet", New ShortcutReader(file).b())
    End Sub

End Class
