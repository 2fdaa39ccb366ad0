Imports System.IO
Imports System.Threading

Public Class DefragTests

    Private Shared Function FillFolder(ByVal count As Integer) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        For i As Integer = 1 To count
            File.WriteAllBytes(Path.Combine(folder, "f" & i & ".bin"), New Byte(10000 + i) {})
        Next
        Return folder
    End Function

    <Fact>
    Public Sub AnalysingAFolderReportsEachFileOnceAndFillsTheMap()
        Dim folder As String = FillFolder(12)
        Dim runner As New DefragRunner()
        Dim map As New CellGridControl With {.Size = New Drawing.Size(500, 120)}
        Dim reported As New List(Of String)
        Dim finished As New ManualResetEvent(False)
        AddHandler runner.ItemUpdated, Sub(s, e) reported.Add(e.Item.Path)
        AddHandler runner.FragmentFound, Sub(s, e) map.ApplyFrame(e, runner.ClustersCount)
        AddHandler runner.QueueFinished, Sub(s, e) finished.Set()

        runner.StartTasks(New DefragTask(folder, SliderLevel.Level0, 0))
        Assert.True(finished.WaitOne(30000))

        Assert.Equal(Directory.GetFiles(folder).OrderBy(Function(f) f), reported.OrderBy(Function(f) f))
        Using picture As New Drawing.Bitmap(map.Width, map.Height)
            map.DrawToBitmap(picture, New Drawing.Rectangle(0, 0, map.Width, map.Height))
            Dim onePiece As Integer = ColorCell.ColorOfStatus(SliderStep.Step1).ToArgb()
            Dim cells As Integer = 0
            For x As Integer = 0 To picture.Width - 1
                For y As Integer = 0 To picture.Height - 1
                    If picture.GetPixel(x, y).ToArgb() = onePiece Then cells += 1
                Next
            Next
            Assert.True(cells > 0)
        End Using
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub StopEndsTheRunEarly()
        Dim folder As String = FillFolder(20)
        Dim runner As New DefragRunner()
        Dim reported As Integer = 0
        Dim finished As New ManualResetEvent(False)
        AddHandler runner.ItemUpdated, Sub(s, e)
                                           reported += 1
                                           runner.StopQueue(False)
                                       End Sub
        AddHandler runner.QueueFinished, Sub(s, e) finished.Set()

        runner.StartTasks(New DefragTask(folder, SliderLevel.Level1, 0), New DefragTask(folder, SliderLevel.Level3, 0))
        Assert.True(finished.WaitOne(30000))

        Assert.Equal(1, reported)
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>The list finds a row's progress control at the row's index now, after a row above it has gone.</summary>
    <Fact>
    Public Sub AHostedControlIsFoundAtItsRowsNewIndex()
        Dim list As New EmbeddedControlListView()
        list.Columns.Add("Path")
        list.Items.Add("first")
        list.Items.Add("second")
        Dim bar As New Label()
        list.AddEmbeddedControl(bar, 0, 1)
        list.RemoveItem(0)
        Assert.Same(bar, list.FindEmbeddedControl(0, 0))
    End Sub

End Class
