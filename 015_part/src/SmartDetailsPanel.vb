' A Windows Forms panel that shows the SMART data of one disk, chosen by index from a SmartReader.
' The constructor first fills every label and text box with translated texts. If the disk supports
' SMART, it refreshes the reader, loads the attribute list into a DataTable bound to the grid, and
' copies the drive's identity fields and its performance, reliability and temperature gauges from
' the reader. A lookup table pairs each known attribute ID with a description by position.
' Clicking the grid or pressing a key in it rebuilds the detail text from the selected row.
Partial Public Class SmartDetailsPanel

    Sub New(ByVal srw As HDDObserver.Implementation.SmartReader, ByVal nHddIndex As Integer)
        'Initialize the Form
        InitializeComponent()
        ' This runs after InitializeComponent because the controls must exist, and before the
        ' SMART block so that real data overwrites the translated placeholder texts.
        ApplyLocalizedTexts()

        If Theme.y Then
            texbox_DataNotAvail.Visible = False
        End If

        ' The seven columns are positional: the values added per attribute below must keep this
        ' order and these types. The ID and Threshold column names must equal the FieldName set on
        ' the grid columns in ApplyLocalizedTexts, or those grid columns bind to nothing.
        Dim dt As New DataTable(Translations.Tr("3089", 1223))
        dt.Columns.Add(Translations.Tr("3089", 1319), GetType(Integer))
        dt.Columns.Add("", GetType(String))
        dt.Columns.Add("", GetType(Integer))
        dt.Columns.Add("", GetType(Integer))
        dt.Columns.Add("", GetType(Integer))
        dt.Columns.Add(Translations.Tr("3089", 1320), GetType(Integer))
        dt.Columns.Add("", GetType(String))

        ' When SMART is not supported, everything below is skipped. The grid then gets no data
        ' source and every text box keeps its translated placeholder.
        If srw.SupportsSmart(nHddIndex) Then
            ' The reader is refreshed before GetAttributes, so the rows reflect a fresh read
            ' rather than earlier state.
            srw.Refresh(nHddIndex)

            Dim nl As List(Of HDDObserver.Implementation.DetailedSmartInfo) = srw.GetAttributes(nHddIndex)
            For Each ssi As HDDObserver.Implementation.DetailedSmartInfo In nl
                ' The row values follow the column order above. The last cell is the description
                ' found by attribute ID, or Nothing for an ID not in the table.
                dt.Rows.Add(ssi.ID, ssi.Name, ssi.Value, ssi.MaxValue, ssi.WorstValue, ssi.Threshold, SearchSmartAttribute(ssi.ID))
            Next

            dataGrid.DataSource = dt
            ' The first row is selected before the detail text is built, because
            ' setCurrentVersionNullLabel reads the selected row and returns early when none is
            ' selected, as with an empty attribute list.
            dataGrid_dataView.SelectRow(0)
            setCurrentVersionNullLabel()
            Me.label_Performance1.Text = srw.HddName

            Try
                ' This keeps the text before the first space, so a name like "ABC 500GB" gives
                ' "ABC". A name with no space makes IndexOf return -1, and Substring(0, -1)
                ' throws. A Nothing name throws too. Both are caught so the rest of the fields
                ' still fill.
                textBox_Expiration_date.Text = srw.HddName.Substring(0, srw.HddName.IndexOf(" "c))
            Catch ex As Exception
                ErrorLogger.a(ex)
            End Try

            textBox_Model.Text = srw.Model
            textBox_Size.Text = srw.Capacity
            textBox_FirmWare.Text = srw.Firmware
            textBox_Serial_number.Text = srw.SerialNumber
            textBox_Transfer_mode.Text = srw.TransferMode
            textBox_Volume.Text = srw.DriveLettersStr
            textBox_Version.Text = srw.AtaAtapiVersion
            textBox_Last_upd_date.Text = DateTime.Now.ToString
            ' When the buffer size is not supported, the box keeps its translated placeholder.
            If srw.IsBufferSizeSupported Then textBox_Buffer_size.Text = srw.BufferSize
            textBox_Hour_of_work.Text = srw.WorkTimeReadable
            textBox_Features.Text = srw.Features
            ' ReadHealthStatus is called before Performance, Reliability and Temperature are read
            ' for the gauges and labels.
            srw.ReadHealthStatus(nHddIndex)
            arcScaleComponent1.Value = srw.Performance
            ' Fix truncates toward zero before the integer conversion, so 87.9 shows as "87%".
            label_Performance_Value.Text = CInt(Fix(srw.Performance)) & "%"
            linearScaleComponent1.Value = srw.Reliability
            label_Reliability_Value.Text = CInt(Fix(srw.Reliability)) & "%"
            linearScaleComponent2.Value = srw.Temperature
            ' Concatenating with a string turns the numeric temperature into its text form.
            label_Temperature_Value.Text = srw.Temperature & ""
        End If

    End Sub

    ''' <summary>
    ''' Sets the translated label texts, the placeholder text in each value box, and the grid column
    ''' captions. The constructor calls it before any disk data is written.
    ''' </summary>
    Public Sub ApplyLocalizedTexts()
        Me.label_Expiration_date.Text = Translations.Tr("3089", 1322)
        Me.label_CurrentHdd.Text = Translations.Tr("3089", 1323)
        Me.label_Performance.Text = Translations.Tr("3089", 1101)
        Me.label_Performance1.Text = Translations.Tr("3089", 1324)
        ' The translation result is passed back in as the key twelve times, each time with index
        ' 1325. The same nesting repeats for every value box below.
        Me.textBox_Expiration_date.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.label_Model.Text = Translations.Tr("3089", 1326)
        Me.label_FirmWare.Text = Translations.Tr("3089", 1327)
        Me.textBox_Model.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.label_Size.Text = Translations.Tr("3089", 1328)
        Me.textBox_Size.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.label_Serial_number.Text = Translations.Tr("3089", 1329)
        Me.textBox_FirmWare.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.label_Transfer_mode.Text = Translations.Tr("3089", 1330)
        Me.textBox_Serial_number.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.label_Volume.Text = Translations.Tr("3089", 1331)
        Me.textBox_Transfer_mode.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.label_Version.Text = Translations.Tr("3089", 1332)
        Me.textBox_Volume.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.label_Last_upd_date.Text = Translations.Tr("3089", 1333)
        Me.textBox_Version.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)

        Me.label_Temperature.Text = Translations.Tr("3089", 1334)
        Me.textBox_Last_upd_date.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)

        Me.label_Buffer_size.Text = Translations.Tr("3089", 1335)
        Me.textBox_Buffer_size.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.label_Hour_of_work.Text = Translations.Tr("3089", 1336)
        Me.textBox_Hour_of_work.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)
        Me.label_Features.Text = Translations.Tr("3089", 1337)
        Me.textBox_Features.Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("3089", 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325), 1325)

        ' Caption, FieldName and Name all take the same translation. FieldName must match the
        ' DataTable column name the constructor creates for the ID column.
        Me.id.Caption = Translations.Tr("3089", 1319)
        Me.id.FieldName = Translations.Tr("3089", 1319)
        Me.id.Name = Translations.Tr("3089", 1319)

        Me.colName.Caption = Translations.Tr("3089", 1251)

        Me.colValue.Caption = Translations.Tr("3089", 1338)

        Me.colMaxValue.Caption = Translations.Tr("3089", 2577)

        Me.colWorstValue.Caption = Translations.Tr("3089", 1339)

        ' The same rule applies as for the ID column: FieldName must match the Threshold column
        ' name in the constructor's DataTable.
        Me.colThreshold.Caption = Translations.Tr("3089", 1320)
        Me.colThreshold.FieldName = Translations.Tr("3089", 1320)
        Me.colThreshold.Name = Translations.Tr("3089", 1320)

        Me.colDescription.Caption = Translations.Tr("3089", 1223)

        Me.texbox_DataNotAvail.Text = Translations.Tr("3089", 1340)

        Me.rightLabelSecondColor.Text = Translations.Tr("3089", 1341)
    End Sub

    ''' <summary>
    ''' Rebuilds the detail text from the first selected grid row. It starts from a translated
    ''' prefix plus that row's cell display text. It does nothing when no row is selected, which
    ''' keeps the index into GetSelectedRows in range.
    ''' </summary>
    Private Sub setCurrentVersionNullLabel()
        If dataGrid_dataView.GetSelectedRows().Length = 0 Then Return
        texbox_DataNotAvail.Text = Translations.Tr("3089", 1321) + _
        dataGrid_dataView.GetRowCellDisplayText((dataGrid_dataView.GetSelectedRows)(0), dataGrid_dataView.Columns(""))

        texbox_DataNotAvail.Text += ""
        ' Reads the same selected row and column as above, and its display text is appended after
        ' the prefix text.
        Dim tmp_attribute As String = dataGrid_dataView.GetRowCellDisplayText((dataGrid_dataView.GetSelectedRows)(0), dataGrid_dataView.Columns(""))
        texbox_DataNotAvail.Text += tmp_attribute
    End Sub

    Private Shared ReadOnly SMART_ATTRIBUTE_DESCRIPTOR_DELIMITER() As String = "".Split(ChrW(10))
    ''' <summary>
    ''' Attribute IDs whose position is the index of their description in the descriptor array. The
    ''' two arrays must stay aligned entry for entry. ID 190 appears twice, and the search returns
    ''' on the first match, so only the earlier position is ever used for it.
    ''' </summary>
    Private Shared ReadOnly realAttributes() As Integer = {1, 2, 3, 4, 5, 6, 7, 8, _
     9, 10, 11, 12, 13, 190, 190, 191, _
     192, 193, 194, 195, 196, 197, 198, 199, _
     200, 201, 202, 203, 204, 205, 206, 207, _
     208, 209, 220, 221, 222, 223, 224, 225, _
     226, 227, 228, 230, 231, 240, 250}

    ''' <summary>
    ''' A linear search over realAttributes. A hit returns the descriptor at the same index, and an
    ''' ID not in the table returns Nothing.
    ''' </summary>
    Private Shared Function SearchSmartAttribute(ByVal var As Integer) As String
        For i As Integer = 0 To realAttributes.Length - 1
            If realAttributes(i) = var Then
                Return SMART_ATTRIBUTE_DESCRIPTOR_DELIMITER(i)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' A click in the grid can change the selection, so the detail text is rebuilt from the current
    ''' selected row.
    ''' </summary>
    Private Sub Event_Click_arrow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dataGrid.Click
        setCurrentVersionNullLabel()
    End Sub

    ''' <summary>
    ''' A key press in the grid also rebuilds the detail text from the selected row, the same path
    ''' the click handler uses.
    ''' </summary>
    Private Sub Event_KeyDown_arrow(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dataGrid.KeyPress
        setCurrentVersionNullLabel()
    End Sub
End Class
