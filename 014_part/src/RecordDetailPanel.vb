''' <summary>
''' Panel that shows one record of an ItemCatalog, picked by index, as labelled text controls. The
''' constructor builds the designer controls, fills their captions from Localizator, then copies the
''' record's values into seven row controls and up to four table columns. SetTableRow fills one
''' column from one summary, and the constructor calls it once for each summary present, in array
''' order.
''' </summary>
Public Class RecordDetailPanel

    Public Sub New(ByVal mgr As ItemCatalog, ByVal nPartitionIndex As Integer)
        Me.InitializeComponent()

        ' InitializeStrings must run after InitializeComponent, because it writes to controls that
        ' the designer code creates.
        Me.InitializeStrings()

        SetTitle(String.Format("", nPartitionIndex))

        ' The index is passed straight to mgr.d with no range check here, so any bounds handling
        ' is left to that call.
        Dim pi As ItemRecord = mgr.d(nPartitionIndex)

        txtRow0.Text = pi.d()
        txtRow1.Text = pi.a() & Localizator.SG.[Get](1471, "")
        txtRow2.Text = pi.e()
        txtRow3.Text = pi.c()
        txtRow4.Text = pi.g()
        txtRow5.Text = pi.i()
        ' The two values are joined with one space, for example 5 and x give "5 x".
        txtRow6.Text = String.Format("{0} {1}", pi.h(), pi.f())

        ' A column is filled only if the summary array has an element at that position. With two
        ' summaries, columns 1 and 2 are filled and columns 3 and 4 keep their designer state.
        ' Summaries past the fourth are never shown.
        If pi.b().Length > 0 Then
            Me.SetTableRow(pi.b()(0), txtColumn1Row1, txtColumn1Row2, txtColumn1Row3, txtColumn1Row4, txtColumn1Row5, txtColumn1Row6, txtColumn1Row7)
        End If
        If pi.b().Length > 1 Then
            Me.SetTableRow(pi.b()(1), txtColumn2Row1, txtColumn2Row2, txtColumn2Row3, txtColumn2Row4, txtColumn2Row5, txtColumn2Row6, txtColumn2Row7)
        End If
        If pi.b().Length > 2 Then
            Me.SetTableRow(pi.b()(2), txtColumn3Row1, txtColumn3Row2, txtColumn3Row3, txtColumn3Row4, txtColumn3Row5, txtColumn3Row6, txtColumn3Row7)
        End If
        If pi.b().Length > 3 Then
            Me.SetTableRow(pi.b()(3), txtColumn4Row1, txtColumn4Row2, txtColumn4Row3, txtColumn4Row4, txtColumn4Row5, txtColumn4Row6, txtColumn4Row7)
        End If
    End Sub

    Private Sub InitializeStrings()
        lblDetailHeader.Text = Localizator.SG.[Get](1474, "")
        lblRow6.Text = Localizator.SG.[Get](1475, "")
        lblRow5.Text = Localizator.SG.[Get](1330, "")
        lblRow4.Text = Localizator.SG.[Get](1476, "")
        lblRow3.Text = Localizator.SG.[Get](1326, "")
        lblRow2.Text = Localizator.SG.[Get](1477, "")
        lblRow1.Text = Localizator.SG.[Get](1303, "")
        lblRow0.Text = Localizator.SG.[Get](1301, "")
        lblDetail1.Text = Localizator.SG.[Get](1478, "")
        lblDetail7.Text = Localizator.SG.[Get](1480, "")
        lblDetail3.Text = Localizator.SG.[Get](1432, "")
        lblDetail2.Text = Localizator.SG.[Get](1433, "")
        lblDetail4.Text = Localizator.SG.[Get](1431, "")
        lblDetail5.Text = Localizator.SG.[Get](1430, "")
        lblDetail6.Text = Localizator.SG.[Get](1479, "")
    End Sub

    ''' <summary>
    ''' All seven controls are enabled before their text is set, so only columns that get a summary
    ''' become enabled here.
    ''' </summary>
    Private Sub SetTableRow(ByVal info As ItemRecord.ItemSummary, ByVal title As Control, ByVal freeAmount As Control, ByVal usedAmount As Control, ByVal bad As Control, ByVal percent As Control, ByVal currentFragment As Control, ByVal totalFragment As Control)
        totalFragment.Enabled = True
        currentFragment.Enabled = True
        percent.Enabled = True
        bad.Enabled = True
        usedAmount.Enabled = True
        freeAmount.Enabled = True
        title.Enabled = True
        title.Text = info.b() & Localizator.SG.[Get](1472, "")
        freeAmount.Text = info.f().ToString()
        usedAmount.Text = info.g().ToString()
        bad.Text = info.a().ToString()
        percent.Text = info.e().ToString()
        currentFragment.Text = info.d().ToString()
        ' The value is wrapped in parentheses, so 12 is shown as "(12)".
        totalFragment.Text = String.Format("({0})", info.c())
    End Sub

    Private Sub txtColumn2Row6_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtColumn3Row7_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

End Class
