''' <summary>
''' Shows one drive's SMART data: the constructor builds a table of attributes, binds it to a grid,
''' fills the drive detail text boxes and sets the performance, reliability and temperature gauges.
''' A label reports the current value and name of the selected grid row and is rebuilt by
''' SetExplanationTextboxTextAttributes when the form opens and on grid clicks and key presses. Each
''' row's Status cell comes from GetAttributeName, which looks the ID up in the two shared arrays.
''' </summary>
Public Class SmartDetailPanel

    ''' <summary>
    ''' Read by position together with AttributeNameArray: GetAttributeName returns the name at the
    ''' index of the first matching ID, so both arrays must keep the same order. Because 190 appears
    ''' twice, a lookup of 190 always stops at the first of those two positions.
    ''' </summary>
    Private Shared ReadOnly IDArray() As Integer = {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, _
                                                    190, 190, 191, 192, 193, 194, _
                                                    195, 196, 197, 198, 199, 200, 201, 202, _
                                                    203, 204, 205, 206, 207, 208, 209, 220, _
                                                    221, 222, 223, 224, 225, 226, 227, 228, _
                                                    230, 231, 240, 250}

    'DATA HAS TO BE SORTED BY ID
    Private Shared ReadOnly AttributeNameArray() As String = ("Criminal If Negative" & vbLf & "Sky Rocket" & vbLf & "Lavatory Clog" & vbLf & "Phalanx Jitter" & vbLf & _
        "Super Sharp" & vbLf & "Digital Slurp" & vbLf & "Piston Belch" & vbLf & "Safari Rally" & vbLf & "Plastic Quagmire" & vbLf & _
        "Fresh Fission" & vbLf & "Flannel Butter" & vbLf & "Discern Spline" & vbLf & "Neverfail Speaker" & vbLf & "Bean Fiesta Count" & vbLf & _
        "Expediency Ratio" & vbLf & "Stretch Factor" & vbLf & "SHMOOZEing Cycles" & vbLf & "Greg Syndrome" & vbLf & "Atmospheric Interlude" & vbLf & _
        "Hard Drive Juice" & vbLf & "Underwater Power Consumption" & vbLf & "Ping-Pong Design" & vbLf & "XYZY XYZY" & vbLf & "Candy Flag" & vbLf & _
        "Manic Horsefall" & vbLf & "MT Water Content" & vbLf & "Cruising Altitude" & vbLf & "Hyper Straightening Cycle Count" & vbLf & _
        "Raw Solid StateHeath" & vbLf & "Alpha-Centuari Drive Count" & vbLf & "Unaccounted Gravitational Waves" & vbLf & "Cache Clutter" & vbLf & _
        "Slipshod Caching" & vbLf & "Gamma Gusset" & vbLf & "SneakerNet Wear" & vbLf & "Vladimir Putin" & vbLf & "Pancake Positioning Programs" & vbLf & _
        "FUBAR Load Cycle" & vbLf & "Fertility Rate" & vbLf & "Maintenance Cycle" & vbLf & "Date of Manufacture" & vbLf & _
        "Manual Treatment Indicator" & vbLf & "Tapeworm Infestation" & vbLf & "Invisible Latency" & vbLf & "Upshot Count" & vbLf & _
        "Sleeper Agent Probibility" & vbLf & "Nitrogen Manipulations" & vbLf & "Ghosts in Drive Logic" & vbLf & "Reason for Termination").Split(ControlChars.Lf)

    Public Sub New(ByVal _smart As HDDObserver.Implementation.SmartReader, ByVal driveIndex As Integer)
        InitializeComponent()

        ' When Theme.d is true the selection label is hidden, though its text is still written
        ' later.
        If Theme.d Then
            label29.Visible = False
        End If

        Dim DataTableSmartAttributes As DataTable = New DataTable(Localizator.SG.Get(1223, "SmartAttributes"))
        'Smart attributes table
        DataTableSmartAttributes.Columns.Add(Localizator.SG.Get(1319, "ID"), GetType(Integer))
        DataTableSmartAttributes.Columns.Add("Name", GetType(String))
        ' SetExplanationTextboxTextAttributes finds columns by the literal names "CurrentValue"
        ' and "Name", so renaming these columns breaks the selection label.
        DataTableSmartAttributes.Columns.Add("CurrentValue", GetType(Integer))
        DataTableSmartAttributes.Columns.Add("ValueisMaximum", GetType(Integer))
        DataTableSmartAttributes.Columns.Add("WorstValue", GetType(Integer))
        DataTableSmartAttributes.Columns.Add("Threshold", GetType(Integer))
        DataTableSmartAttributes.Columns.Add("Status", GetType(String))

        ' Returning here leaves the grid unbound, so the text boxes, gauges and labels keep
        ' whatever they showed before.
        If Not _smart.SupportsSmart(driveIndex) Then
            Return
        End If

        ' The drive is refreshed before its attributes are read.
        _smart.Refresh(driveIndex)

        Dim attributes As List(Of HDDObserver.Implementation.DetailedSmartInfo) = _smart.GetAttributes(driveIndex)

        'attributes table
        For Each currentAttribute As HDDObserver.Implementation.DetailedSmartInfo In attributes
            ' Values are given in column order. The seventh value fills the Status column from the
            ' local name lookup. An ID that is not in IDArray yields Nothing, which the table
            ' stores as an empty (DBNull) cell.
            DataTableSmartAttributes.Rows.Add(New Object() {currentAttribute.ID, currentAttribute.Name, currentAttribute.Value, currentAttribute.MaxValue, currentAttribute.WorstValue, currentAttribute.Threshold, GetAttributeName(currentAttribute.ID)})
        Next

        smartAttributeGridControl.DataSource = DataTableSmartAttributes
        ' The first row is selected and the label is filled now because the click and key handlers
        ' only run on user input. With no rows the label method returns without changing anything.
        smartAttributeGridView.SelectRow(0)
        SetExplanationTextboxTextAttributes()
        label12.Text = _smart.HddName

        Try
            ' Keeps the text before the first space, so "ABC X100" becomes "ABC". If there is no
            ' space, IndexOf returns -1 and Substring throws. The error is logged and textBox1 is
            ' left unchanged.
            textBox1.Text = _smart.HddName.Substring(0, _smart.HddName.IndexOf(" "c))
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try

        textBox2.Text = _smart.Model
        textBox3.Text = _smart.Capacity
        textBox5.Text = _smart.Firmware
        textBox6.Text = _smart.SerialNumber
        textBox9.Text = _smart.TransferMode
        textBox10.Text = _smart.DriveLettersStr
        textBox13.Text = _smart.AtaAtapiVersion
        textBox14.Text = DateTime.Now.ToString()
        ' If the buffer size is unsupported, textBox15 is left untouched rather than cleared.
        If _smart.IsBufferSizeSupported Then
            textBox15.Text = _smart.BufferSize
        End If

        textBox17.Text = _smart.WorkTimeReadable
        textBox20.Text = _smart.Features

        ' The health status is read for the drive before Performance, Reliability and Temperature
        ' are used below.
        _smart.ReadHealthStatus(driveIndex)

        ArcScaleComponent.Value = _smart.Performance

        ' Fix truncates toward zero before the conversion, so a performance of 87.9 shows as "87%"
        ' rather than rounding up to 88.
        Label19.Text = CInt(Fix(_smart.Performance)) & "%"
        LinearScale.Value = _smart.Reliability
        label3.Text = CInt(Fix(_smart.Reliability)) & "%"
        LinearScaleComponent1.Value = CSng(_smart.Temperature)
        label4.Text = _smart.Temperature.ToString() & "°C"
    End Sub

    ''' <summary>
    ''' Builds "Value: &lt;current value&gt; - &lt;name&gt;" from the display text of the first
    ''' selected row. For example, a row with value 100 and name "Seek" gives "Value: 100 - Seek".
    ''' With nothing selected it returns and keeps the old text.
    ''' </summary>
    Private Sub SetExplanationTextboxTextAttributes()
        Dim selectedRowName As String
        If smartAttributeGridView.GetSelectedRows().Length = 0 Then Return
        label29.Text = Localizator.SG.Get(1321, "Value: ") + smartAttributeGridView.GetRowCellDisplayText(smartAttributeGridView.GetSelectedRows()(0), smartAttributeGridView.Columns("CurrentValue"))
        label29.Text += " - "
        selectedRowName = smartAttributeGridView.GetRowCellDisplayText(smartAttributeGridView.GetSelectedRows()(0), smartAttributeGridView.Columns("Name"))
        label29.Text += selectedRowName
    End Sub

    ''' <summary>
    ''' Looks up the name of a SMART attribute.
    ''' </summary>
    ''' <param name="ID">ID of attribute</param>
    ''' <returns>Name of attribute</returns>
    Private Shared Function GetAttributeName(ByVal ID As Integer) As String
        ' Linear scan that stops at the first equal ID.
        For i As Integer = 0 To IDArray.Length - 1
            If IDArray(i) = ID Then
                Return AttributeNameArray(i)
            End If
        Next
        ' An unknown ID gives Nothing, which leaves that row's Status cell empty.
        Return Nothing
    End Function

    ''' <summary>
    ''' Both grid handlers only re-read the current selection into the label.
    ''' </summary>
    Private Sub SmartAttributeGridControl_Click(ByVal sender As Object, ByVal e As EventArgs)
        SetExplanationTextboxTextAttributes()
    End Sub

    Private Sub SmartAttributeGridControl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        SetExplanationTextboxTextAttributes()
    End Sub
End Class
