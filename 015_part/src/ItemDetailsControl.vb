''' <summary>
''' Builds a details view for the record that source.d returns at the given index. Seven info boxes
''' are set from that record's values. Up to four groups of seven part boxes are set from the
''' entries of record.b(). UpdateStrings assigns fixed label texts from Translations.Tr and runs
''' both before and after the data is loaded. SetParts fills and enables one group per entry, so
''' groups beyond the number of entries keep their designer state.
''' </summary>
Public Class ItemDetailsControl

    ''' <summary>
    ''' The index is not range-checked here before it reaches source.d.
    ''' </summary>
    Public Sub New(ByVal source As DataSource, ByVal index As Integer)
        Dim record As ItemRecord
        InitializeComponent()
        UpdateStrings()

        Me.c(String.Format("", index))
        record = source.d(index)
        txtInfo0.Text = record.d()
        txtInfo1.Text = record.a() & Translations.Tr("", 1471, New Object() {})
        txtInfo2.Text = record.e()
        txtInfo3.Text = record.c()
        txtInfo4.Text = record.g()
        txtInfo5.Text = record.i()
        txtInfo6.Text = String.Format("", record.h(), record.f())

        ' Each group is filled only if record.b() has an entry at that position. For example, with
        ' two entries, groups 0 and 1 are filled and groups 2 and 3 stay as the designer left
        ' them. Entries past the fourth are not shown.
        If record.b().Length > 0 Then
            SetParts(record.b()(0), txtPart0Row1, txtPart0Row2, txtPart0Row3, txtPart0Row4, txtPart0Row5, txtPart0Row6, txtPart0Row7)
        End If
        If record.b().Length > 1 Then
            SetParts(record.b()(1), txtPart1Row1, txtPart1Row2, txtPart1Row3, txtPart1Row4, txtPart1Row5, txtPart1Row6, txtPart1Row7)
        End If
        If record.b().Length > 2 Then
            SetParts(record.b()(2), txtPart2Row1, txtPart2Row2, txtPart2Row3, txtPart2Row4, txtPart2Row5, txtPart2Row6, txtPart2Row7)
        End If
        If record.b().Length > 3 Then
            SetParts(record.b()(3), txtPart3Row1, txtPart3Row2, txtPart3Row3, txtPart3Row4, txtPart3Row5, txtPart3Row6, txtPart3Row7)
        End If

        UpdateStrings()
    End Sub

    Private Sub UpdateStrings()
        lblRow0.Text = Translations.Tr("", 1474, New Object() {})
        lblLeft6.Text = Translations.Tr("", 1475, New Object() {})
        lblLeft5.Text = Translations.Tr("", 1330, New Object() {})
        lblLeft4.Text = Translations.Tr("", 1476, New Object() {})
        lblLeft3.Text = Translations.Tr("", 1326, New Object() {})
        lblLeft2.Text = Translations.Tr("", 1477, New Object() {})
        lblLeft1.Text = Translations.Tr("", 1303, New Object() {})
        lblLeft0.Text = Translations.Tr("", 1301, New Object() {})
        lblRow1.Text = Translations.Tr("", 1478, New Object() {})
        lblRow7.Text = Translations.Tr("", 1480, New Object() {})
        lblRow3.Text = Translations.Tr("", 1432, New Object() {})
        lblRow2.Text = Translations.Tr("", 1433, New Object() {})
        lblRow4.Text = Translations.Tr("", 1431, New Object() {})
        lblRow5.Text = Translations.Tr("", 1430, New Object() {})
        lblRow6.Text = Translations.Tr("", 1479, New Object() {})
    End Sub

    Private Sub SetParts(ByVal counts As ItemRecord.RecordCounts, ByVal row1Box As Control, ByVal row2Box As Control, ByVal row3Box As Control, ByVal row4Box As Control, ByVal row5Box As Control, ByVal row6Box As Control, ByVal row7Box As Control)

        ' All seven boxes are enabled before any text is set, so a filled group is always enabled
        ' while an unfilled group keeps its designer Enabled state.
        row7Box.Enabled = True
        row6Box.Enabled = True
        row5Box.Enabled = True
        row4Box.Enabled = True
        row3Box.Enabled = True
        row2Box.Enabled = True
        row1Box.Enabled = True

        ' Only row 1 gets an extra Translations.Tr text appended; rows 2 to 6 show plain ToString
        ' values.
        row1Box.Text = counts.c() & Translations.Tr("", 1472, New Object() {})

        row2Box.Text = counts.f().ToString()
        row3Box.Text = counts.e().ToString()
        row4Box.Text = counts.d().ToString()

        row5Box.Text = counts.a().ToString()
        row6Box.Text = counts.h().ToString()
        row7Box.Text = String.Format("", counts.b())
    End Sub

    Private Sub txtPart1Row6_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtPart2Row7_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
End Class
