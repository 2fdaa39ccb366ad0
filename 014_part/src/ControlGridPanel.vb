''' <summary>
''' Titled panel that lays out child controls in a TableLayoutPanel grid with a given number of
''' columns, four by default. Every constructor chains to the five-argument one, which stores the
''' settings and calls LayoutControls once. Each row's height share comes from the tallest child in
''' that row. The panel's height follows the table unless fixedHeight is set, and SizeChanged keeps
''' the table 5 pixels narrower than the panel.
''' </summary>
Public Class ControlGridPanel

    Private pv_iColumns As Integer
    Private ReadOnly pv_oTable As System.Windows.Forms.TableLayoutPanel
    Private pv_iLastWidth As Integer
    Private ReadOnly pv_bFixedHeight As Boolean

#Region " Constructors "

    Public Sub New(ByVal title As String, ByVal ParamArray children() As Control)
        Me.New(title, 4, False, 0, children)
    End Sub

    Public Sub New(ByVal panelHeight As Integer, ByVal title As String, ByVal ParamArray children() As Control)
        Me.New(title, 4, True, panelHeight, children)
    End Sub

    Public Sub New(ByVal title As String, ByVal columns As Integer, ByVal ParamArray children() As Control)
        Me.New(title, columns, False, 0, children)
    End Sub

    Public Sub New(ByVal title As String, ByVal columns As Integer, ByVal fixedHeight As Boolean, ByVal panelHeight As Integer, ByVal ParamArray children() As Control)
        MyBase.New(title)
        Me.InitializeComponent()

        ' Starting width, so OnSizeChanged resizes the table only when the width has really
        ' changed.
        Me.pv_iLastWidth = Me.Width
        Me.pv_oTable = New TableLayoutPanel()
        Me.pv_iColumns = columns
        Me.pv_bFixedHeight = fixedHeight
        Me.Height = panelHeight

        AddHandler Me.SizeChanged, AddressOf Me.OnSizeChanged

        Me.LayoutControls(children)
    End Sub

#End Region

#Region " Layout "

    Private Sub OnSizeChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Me.pv_iLastWidth <> Me.Width Then
            Me.pv_iLastWidth = Me.Width
            Me.pv_oTable.Width = Me.Width - 5
        End If
    End Sub

    Private Sub LayoutControls(ByVal ParamArray children() As Control)
        ' A single child forces one column, and the step near the end then docks it to fill the
        ' cell.
        If children.Length = 1 Then
            Me.pv_iColumns = 1
        End If

        Me.pv_oTable.Margin = New Padding(0, 0, 0, 0)
        Me.pv_oTable.ColumnCount = Me.pv_iColumns
        Me.pv_oTable.ColumnStyles.Clear()

        For i As Integer = 0 To Me.pv_iColumns - 1
            ' Columns share the width equally: with 4 columns each gets 25 percent.
            Me.pv_oTable.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F / Me.pv_iColumns))
        Next

        Me.pv_oTable.Location = New Point(10, 5 + Me.TitleLabel.Height)
        ' Rounds the row count up: 10 children in 4 columns give 2 full rows plus 1 partial row,
        ' so 3 rows.
        Me.pv_oTable.RowCount = children.Length \ Me.pv_iColumns + If(children.Length Mod Me.pv_iColumns > 0, 1, 0)

        Dim totalHeight As Integer = 0

        For n As Integer = 0 To children.Length - 1
            ' Child n goes to column n Mod columns and row n \ columns; with 4 columns, child 5
            ' lands in column 1, row 1.
            Me.pv_oTable.Controls.Add(children(n), n Mod Me.pv_iColumns, n \ Me.pv_iColumns)

            ' At the first child of each row, the row's tallest height is added to the total;
            ' heights 20, 30 and 25 add 30.
            If n Mod Me.pv_iColumns = 0 Then
                Dim firstHeight As Integer = children(n).Height
                Dim secondHeight As Integer = 0

                ' Math.Min stops the scan at the last child, so a partial final row is not read
                ' past the array.
                For m As Integer = n + 1 To Math.Min(n + Me.pv_iColumns, children.Length) - 1
                    If children(m) IsNot Nothing AndAlso children(m).Height > secondHeight Then secondHeight = children(m).Height
                Next

                totalHeight += If(firstHeight > secondHeight, firstHeight, secondHeight)
            End If
        Next

        For row As Integer = 0 To Me.pv_oTable.RowCount - 1
            Dim firstHeight As Integer = children(row * Me.pv_iColumns).Height
            Dim secondHeight As Integer = 0

            For m As Integer = row * Me.pv_iColumns + 1 To Math.Min((row + 1) * Me.pv_iColumns, children.Length) - 1
                If children(m).Height > secondHeight Then secondHeight = children(m).Height
            Next

            Dim rowHeight As Integer = If(firstHeight > secondHeight, firstHeight, secondHeight)
            ' Each row's weight is its height over the total: rows of 30 and 20 give 0.6 and 0.4.
            Me.pv_oTable.RowStyles.Add(New RowStyle(SizeType.Percent, CSng(rowHeight) / CSng(totalHeight)))
        Next

        ' The table gets 20 percent extra over the summed row heights: a total of 50 gives 60.
        Dim tableHeight As Integer = CInt(Fix(totalHeight * 1.2))
        Me.pv_oTable.Height = tableHeight

        If Not Me.pv_bFixedHeight Then
            ' Title height and 10 pixels of padding are added; with fixedHeight the panelHeight
            ' passed to the constructor is kept.
            Me.Height = tableHeight + 10 + Me.TitleLabel.Height
        End If

        If Me.pv_iColumns = 1 Then
            For k As Integer = 0 To children.Length - 1
                children(k).Dock = DockStyle.Fill
            Next
        End If

        Me.Controls.Add(Me.pv_oTable)
    End Sub

#End Region

End Class
