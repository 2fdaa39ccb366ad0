''' <summary>
''' Lays out a set of controls in a TableLayoutPanel grid placed below a title label, using
''' equal-width percentage columns. Each row is weighted by the tallest control in it. Every
''' constructor funnels into the full one, which records the column count, the auto-height flag and
''' the initial height, hooks SizeChanged and then calls AddElements once. AddElements computes the
''' row count, the row weights and the table height. Unless auto height is on, it also sets the form
''' height from the table height. OnWidthChanged then keeps the table width following the form
''' width.
''' </summary>
Public Class GridPanelForm

#Region "Members"
    ''' <summary>
    ''' Default column count for the constructors that take no columnCount.
    ''' </summary>
    Private Const COLUMN_MAX_WIDTH As Integer = 4
    Private Const BODY_MARGIN As Integer = 10
    Private Const VERTICAL_SPACING_BETWEEN_ROWS As Integer = 5
    Private ReadOnly _table As TableLayoutPanel
    ''' <summary>
    ''' AddElements forces this to 1 when exactly one control is given.
    ''' </summary>
    Private _expandablesColumnsCount As Integer
    ''' <summary>
    ''' Last width seen, so that SizeChanged events that change only the height are ignored.
    ''' </summary>
    Private _lastWidth As Integer
    ''' <summary>
    ''' When True, AddElements leaves the form height set by the constructor.
    ''' </summary>
    Private ReadOnly _autoHeight As Boolean

#End Region

#Region "Constructor"

    Public Sub New(ByVal title As String, ByVal ParamArray args() As Control)
        ' Height 0 is only a placeholder here, because AddElements overwrites it when auto height
        ' is False.
        MyClass.New(title, COLUMN_MAX_WIDTH, False, 0, args)
    End Sub

    Public Sub New(ByVal height As Integer, ByVal title As String, ByVal ParamArray args() As Control)
        ' Passing True for auto height lets the explicit height survive AddElements.
        Me.New(title, COLUMN_MAX_WIDTH, True, height, args)
    End Sub

    Public Sub New(ByVal title As String, ByVal columnCount As Integer, ByVal ParamArray args() As Control)
        MyClass.New(title, columnCount, False, 0, args)
    End Sub

    Public Sub New(ByVal title As String, ByVal columnCount As Integer, ByVal autoHeight As Boolean, ByVal panelHeight As Integer, ByVal ParamArray args() As Control)
        MyBase.New(title)

        InitializeComponent()
        ' Captured before layout so the first SizeChanged has a baseline to compare against.
        _lastWidth = Width
        _table = New TableLayoutPanel
        _expandablesColumnsCount = columnCount
        _autoHeight = autoHeight
        ' Set before AddElements, which may replace it.
        Me.Height = panelHeight

        AddHandler Me.SizeChanged, AddressOf OnWidthChanged

        AddElements(args)
    End Sub
#End Region

#Region "Methods"
    Private Sub OnWidthChanged(ByVal sender As Object, ByVal e As EventArgs)
        If _lastWidth <> Width Then
            _lastWidth = Width

            ' The table is kept 5 px narrower than the form; only its width is updated on resize.
            _table.Width = Width - VERTICAL_SPACING_BETWEEN_ROWS
        End If
    End Sub

    Private Sub AddElements(ByVal ParamArray args() As Control)
        ' A single control gets one column whatever count was requested, and is later docked to
        ' fill.
        If args.Length = 1 Then
            _expandablesColumnsCount = 1
        End If

        With _table
            .Margin = New Padding(0, 0, 0, 0)
            .ColumnCount = _expandablesColumnsCount
            .ColumnStyles.Clear()

            Dim i As Integer
            For i = 0 To _expandablesColumnsCount - 1
                ' Each column gets an equal share: 4 columns give 25 each.
                .ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0! / _expandablesColumnsCount))
            Next

            ' The table sits 10 px from the left edge and 5 px below the title label.
            .Location = New System.Drawing.Point(10, 5 + _titleLabel.Height)

            ' Ceiling division, so the column count must be positive: 7 controls in 3 columns give
            ' 2 + 1 = 3 rows, and no controls give 0 rows.
            .RowCount = (args.Length \ _expandablesColumnsCount) + If(args.Length Mod _expandablesColumnsCount > 0, 1, 0)
            Dim tableHeight As Integer = 0

            Dim j As Integer
            For j = 0 To args.Length - 1
                ' Control j goes to column j Mod n and row j \ n: with j = 5 and n = 3, that is
                ' column 2, row 1.
                .Controls.Add(args(j), j Mod _expandablesColumnsCount, j \ _expandablesColumnsCount)

                ' At each row's first control, the row's tallest height is added to the total:
                ' heights 20, 30 and 25 add 30.
                If j Mod _expandablesColumnsCount = 0 Then
                    Dim firstElementHeight As Integer = args(j).Height
                    Dim lastElementHeight As Integer = 0

                    For k As Integer = j + 1 To Math.Min(j + _expandablesColumnsCount, args.Length) - 1
                        ' Nothing entries among the row's later controls are skipped; the first
                        ' control of the row is not checked.
                        If args(k) IsNot Nothing AndAlso args(k).Height > lastElementHeight Then lastElementHeight = args(k).Height
                    Next

                    tableHeight += If(firstElementHeight > lastElementHeight, firstElementHeight, lastElementHeight)
                End If
            Next

            'In the loop below we try to achieve the same effect. Containers in the same row will have the same height.
            For i = 0 To _table.RowCount - 1
                ' Recomputes the same per-row maximum to give each row style its weight.
                Dim elementHeight As Int32 = args(i * _expandablesColumnsCount).Height
                Dim siblingHeight As Integer = 0
                For k As Integer = (i * _expandablesColumnsCount) + 1 To Math.Min((i + 1) * _expandablesColumnsCount, args.Length) - 1
                    If args(k).Height > siblingHeight Then siblingHeight = args(k).Height
                Next
                Dim targetHeight As Integer = siblingHeight

                If elementHeight > siblingHeight Then
                    targetHeight = elementHeight
                End If

                ' Weight is the row height over the total: rows of 30 and 20 out of 50 get 0.6 and
                ' 0.4.
                _table.RowStyles.Add(New RowStyle(SizeType.Percent, CSng(targetHeight) / tableHeight))
            Next

            ' Adds 20 percent, truncated: a total of 50 becomes 60.
            Dim adjustedTableHeight As Integer = CInt(Fix(tableHeight * 1.2))
            _table.Height = adjustedTableHeight

            If Not _autoHeight Then
                ' Form height is the table height plus the 10 px margin plus the title height.
                Me.Height = adjustedTableHeight + BODY_MARGIN + _titleLabel.Height
            End If

            If _expandablesColumnsCount = 1 Then
                For counter As Integer = 0 To args.Length - 1
                    ' In a single column, each control fills its cell.
                    args(counter).Dock = DockStyle.Fill
                Next
            End If

            ' The table is added to the form only after it is fully configured.
            Me.Controls.Add(_table)
        End With
    End Sub


#End Region

End Class
