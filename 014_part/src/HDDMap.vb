''' <summary>
''' Draws a 50-column by 12-row grid whose cells show which kind of fragment covers each slice of a
''' cluster range, and ColorCell decides each cell's color. ApplyFrame turns a fragment's start and
''' length into a row, a first and last column, and the share of each edge cell that is covered. The
''' instance _FillMap stores those weights in the cells and marks them dirty. InvalidateDirtyCells,
''' reached through _UpdateScreen, invalidates only the marked cells and clears the marks, while
''' OnPaint reads every cell's color under a lock on m_map. ResetCells replaces both arrays and
''' repaints everything.
''' </summary>
Public Class CellGridControl

    Private Const c_blocksByAxisX As Integer = 50
    Private Const c_blocksByAxisY As Integer = 12

    ''' <summary>
    ''' Has the same shape as m_map. _FillMap sets a mark for each cell that gains a segment, and
    ''' InvalidateDirtyCells clears it once that cell's area has been invalidated.
    ''' </summary>
    Private m_alreadyFilledMark(,) As Boolean
    Private m_map(,) As ColorCell

    Public Sub New()
        InitializeComponent()
        BackColor = Theme.BackgroundColor

        m_map = New ColorCell(c_blocksByAxisX - 1, c_blocksByAxisY - 1) {}
        ' The new array holds Nothing in every slot, so the cells must be created before
        ' ApplyFrame or OnPaint index them.
        _FillMap(m_map)

        m_alreadyFilledMark = New Boolean(c_blocksByAxisX - 1, c_blocksByAxisY - 1) {}

        ' With the empty OnPaintBackground, painting goes to an off-screen buffer, which reduces
        ' flicker from the full redraw in OnPaint.
        DoubleBuffered = True
    End Sub

    Public Sub StartRefresh()
        m_timer.Enabled = True
    End Sub

    Public Sub StopRefresh()
        m_timer.Enabled = False
    End Sub

#Region " Filling map "

    ''' <summary>
    ''' Discards every recorded segment and dirty mark, then repaints at once with Refresh instead
    ''' of waiting for dirty-cell invalidation.
    ''' </summary>
    Public Sub ResetCells()
        m_map = New ColorCell(c_blocksByAxisX - 1, c_blocksByAxisY - 1) {}
        _FillMap(m_map)

        m_alreadyFilledMark = New Boolean(c_blocksByAxisX - 1, c_blocksByAxisY - 1) {}

        Refresh()
    End Sub

    ''' <summary>
    ''' For example, with 6000 clusters, clustersInBlock is 500 and clustersInPercent is 10. A
    ''' fragment with Start 1234 and Length 100 gives row 2 and columns Fix(234/500*50)=23 through
    ''' Fix(334/500*50)=33. The first cell gets (10-4)*100\10=60 and the last cell 4*100\10=40.
    ''' </summary>
    Public Sub ApplyFrame(ByVal result As FragmentEventArgs, ByVal actualClusterQuantity As UInteger)

        ' Only zero is screened here. Below 600 clusters, clustersInPercent is zero (and below 12
        ' so is clustersInBlock), and the integer Mod on it throws DivideByZeroException.
        If actualClusterQuantity = 0 Then
            Return
        End If

        ' Gives the clusters per grid row, since the range is split into 12 rows; Start \
        ' clustersInBlock is the row index passed on as blockVcnForXAxis.
        Dim clustersInBlock As ULong = actualClusterQuantity \ 12
        Dim remLcnForYAxis As ULong = result.Start Mod clustersInBlock
        Dim remVcnForYAxis As ULong = (result.Start + result.Length) Mod clustersInBlock

        Dim blockVcnForXAxis As Integer = CInt(result.Start \ clustersInBlock)
        ' Scales the position inside the row to columns 0 to 49. The / operator works in Double,
        ' so the fraction survives until Fix truncates it.
        Dim blockYOffsetLcn As Integer = CInt(Fix(remLcnForYAxis / clustersInBlock * 50))
        Dim blockYOffsetVcn As Integer = CInt(Fix(remVcnForYAxis / clustersInBlock * 50))

        ' Gives the clusters per cell, since the grid has 50 × 12 = 600 cells.
        Dim clustersInPercent As ULong = actualClusterQuantity \ 600
        ' Computes the percentage of the first cell that lies between Start and that cell's end.
        Dim remLcnForYAxisPerc As ULong = clustersInPercent - result.Start Mod clustersInPercent
        remLcnForYAxisPerc = remLcnForYAxisPerc * 100UL \ clustersInPercent

        ' Computes the percentage of the last cell that lies before the fragment end.
        Dim remVcnForYAxisPerc As ULong = (result.Start + result.Length) Mod clustersInPercent
        remVcnForYAxisPerc = remVcnForYAxisPerc * 100UL \ clustersInPercent


        _FillMap(result.Kind, blockVcnForXAxis, blockYOffsetLcn, blockYOffsetVcn, remLcnForYAxisPerc, remVcnForYAxisPerc)
    End Sub

    ''' <summary>
    ''' Each marked cell's rectangle is made 2 pixels wider and taller than a cell, so rounding and
    ''' the grid lines over its edges are repainted too. Clearing the mark means the next call
    ''' touches only cells changed since.
    ''' </summary>
    Public Sub InvalidateDirtyCells()
        For x As Integer = 0 To c_blocksByAxisX - 1
            For y As Integer = 0 To c_blocksByAxisY - 1
                If m_alreadyFilledMark(x, y) Then
                    Dim rc As New Rectangle(CInt(Fix(CType(x, Single) * CType(Width, Single) / CType(c_blocksByAxisX, Single))), CInt(Fix(CType(y, Single) * CType(Height, Single) / CType(c_blocksByAxisY, Single))), Width \ c_blocksByAxisX + 2, Height \ c_blocksByAxisY + 2)
                    Invalidate(rc)
                    m_alreadyFilledMark(x, y) = False
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Adds one segment of the given kind to each cell from column yOffsetLcn to yOffsetVcn in row
    ''' initVcn. The first cell gets percentRemLcn, the last gets percentRemVcn and those between
    ''' get 100. When both offsets are equal, only percentRemLcn is used because that branch is
    ''' tested first. If yOffsetVcn is below yOffsetLcn, the loop body never runs.
    ''' </summary>
    Private Sub _FillMap(ByVal type As SliderStep, _
            ByVal initVcn As Integer, _
            ByVal yOffsetLcn As Integer, _
            ByVal yOffsetVcn As Integer, _
            ByVal percentRemLcn As ULong, _
            ByVal percentRemVcn As ULong)
        Dim x As Integer
        Dim y As Integer
        SyncLock m_map
            For offset As Integer = yOffsetLcn To yOffsetVcn
                ' Offsets at or past 50 continue at the start of the next row.
                If offset >= c_blocksByAxisX Then
                    x = offset - c_blocksByAxisX
                    y = initVcn + 1
                Else
                    x = offset
                    y = initVcn
                End If

                ' Rows past the last one are clamped onto row 11 instead of indexing outside the
                ' array.
                If Not (y < c_blocksByAxisY) Then
                    y = c_blocksByAxisY - 1
                End If

                If offset = yOffsetLcn Then
                    m_map(x, y).AddSegment(type, CInt(percentRemLcn))
                ElseIf offset = yOffsetVcn Then
                    m_map(x, y).AddSegment(type, CInt(percentRemVcn))
                Else
                    m_map(x, y).AddSegment(type, 100)
                End If

                m_alreadyFilledMark(x, y) = True
            Next
        End SyncLock
    End Sub

    ''' <summary>
    ''' Fills every slot with a fresh, empty ColorCell, which shows the Step0 color until it
    ''' receives a segment.
    ''' </summary>
    Private Shared Sub _FillMap(ByVal map(,) As ColorCell)
        For x As Integer = 0 To c_blocksByAxisX - 1
            For y As Integer = 0 To c_blocksByAxisY - 1
                map(x, y) = New ColorCell
            Next
        Next
    End Sub

#End Region

#Region " Rendering HDD map "

    ''' <summary>
    ''' Left empty so the background is not erased before OnPaint; OnPaint fills every cell and so
    ''' covers the whole client area.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
    End Sub

    ''' <summary>
    ''' Cell rectangles use float positions x*Width/50 and y*Height/12, so rounding does not build
    ''' up across a row.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        SyncLock m_map
            For x As Integer = 0 To c_blocksByAxisX - 1
                For y As Integer = 0 To c_blocksByAxisY - 1
                    ' Only the pen's Brush is used, to fill the cell with the color of that cell's
                    ' heaviest segment.
                    Dim brush As New Pen(m_map(x, y).GetCurrentColor, 1)
                    Dim rcx As New RectangleF(CType(x, Single) * CType(Width, Single) / CType(c_blocksByAxisX, Single), CType(y, Single) * CType(Height, Single) / CType(c_blocksByAxisY, Single), Width / CType(c_blocksByAxisX, Single), Height / CType(c_blocksByAxisY, Single))
                    g.FillRectangle(brush.Brush, rcx)
                Next
            Next
        End SyncLock

        ' Grid lines are drawn after all the fills so they stay on top. The loops draw each cell's
        ' left and top edges, and the two extra lines close the bottom and right sides at Height-1
        ' and Width-1, which the loops never reach.
        Dim path As New Pen(Theme.BorderColor, 1)

        Dim rcClusterWidth As Single = Width / CType(c_blocksByAxisX, Single)
        For x As Integer = 0 To c_blocksByAxisX - 1
            Dim startPt As New PointF(rcClusterWidth * x, 0)
            Dim endPt As New PointF(rcClusterWidth * x, Height)
            g.DrawLine(path, startPt, endPt)

        Next

        'final rectangle
        g.DrawLine(path, 0, Height - 1, Width - 1, Height - 1)

        Dim rcClusterHeight As Single = Height / CType(c_blocksByAxisY, Single)

        For y As Integer = 0 To c_blocksByAxisY - 1
            'draw horzontal line
            Dim startPt As New PointF(0, rcClusterHeight * y)
            Dim endPt As New PointF(Width, rcClusterHeight * y)
            g.DrawLine(path, startPt, endPt)
        Next

        'final rectangle
        g.DrawLine(path, Width - 1, 0, Width - 1, Height - 1)

    End Sub

    ''' <summary>
    ''' Has the EventHandler signature and only forwards to InvalidateDirtyCells.
    ''' </summary>
    Private Sub _UpdateScreen(ByVal sender As Object, ByVal e As EventArgs)
        InvalidateDirtyCells()
    End Sub

#End Region

End Class

''' <summary>
''' Collects the segments of fragment kinds that fall into one grid cell, keeping each segment's
''' weight in a parallel list at the same index.
''' </summary>
Public Class ColorCell

#Region " Members "

    Private m_clustersOrderedByWeight As List(Of SliderStep)
    Private m_clustersWeigths As List(Of Integer)

#End Region

#Region " Methods "

    Private Sub _Init()
        m_clustersOrderedByWeight = New List(Of SliderStep)()
        m_clustersWeigths = New List(Of Integer)()
    End Sub

    ''' <summary>
    ''' Both lists are created on the first segment, so a cell that never received one keeps them
    ''' Nothing. Repeated kinds stay separate entries and are not summed.
    ''' </summary>
    Public Sub AddSegment(ByVal type As SliderStep, ByVal weight As Integer)
        If m_clustersOrderedByWeight Is Nothing Then
            _Init()
        End If
        m_clustersOrderedByWeight.Add(type)
        m_clustersWeigths.Add(weight)
    End Sub

    ''' <summary>
    ''' Picks the segment with the highest single weight, and the strict &lt; keeps the earliest one
    ''' on a tie. For (Step3, 60), (Step2, 100), (Step5, 100) the result is Red from Step2.
    ''' </summary>
    Public Function GetCurrentColor() As Color
        If m_clustersOrderedByWeight Is Nothing Then
            Return ColorCell.ColorOfStatus(SliderStep.Step0)
        End If

        Dim maxWeight As Integer = m_clustersWeigths(0)
        Dim maxIndex As Integer = 0

        For i As Integer = 1 To m_clustersWeigths.Count - 1
            If maxWeight < m_clustersWeigths(i) Then
                maxWeight = m_clustersWeigths(i)
                maxIndex = i
            End If
        Next

        Return ColorCell.ColorOfStatus(m_clustersOrderedByWeight(maxIndex))
    End Function

#End Region

#Region " Functions "

    ''' <summary>
    ''' Step0 and Step7 both map to the theme background, so those cells look empty. Any value
    ''' outside Step0 to Step7 throws with localized text.
    ''' </summary>
    Public Shared Function ColorOfStatus(ByVal type As SliderStep) As Color
        Dim c As Color
        Select Case type
            Case SliderStep.Step7
                c = Theme.BackgroundColor
            Case SliderStep.Step6
                c = Drawing.Color.Yellow
            Case SliderStep.Step2
                c = Drawing.Color.Red
            Case SliderStep.Step0
                c = Theme.BackgroundColor
            Case SliderStep.Step1
                c = Drawing.Color.YellowGreen
            Case SliderStep.Step3
                c = Drawing.Color.Green
            Case SliderStep.Step5
                c = Drawing.Color.Blue
            Case SliderStep.Step4
                c = Drawing.Color.Gray
            Case Else
                Throw New Exception(Localizator.SG.Get(1261, "", New Object() {}))
        End Select
        Return c
    End Function

#End Region

End Class
