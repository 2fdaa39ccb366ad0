''' <summary>
''' A sealed panel whose constructor fills its caption, group title, three value edits and three
''' labels from a SummarySource and localized strings.
''' </summary>
Public NotInheritable Class SummaryPanel
    Public Sub New(ByVal csi As SummarySource)
        MyBase.New()
        InitializeComponent()
        If Theme.d Then
            ' Only when Theme.d is set, the three TD markers in csi.c() are replaced by localized
            ' strings and the result is handed to csi.a.
            csi.a(csi.c().Replace(TD.tdr, Localizator.SG.Get(1381, "")).Replace(TD.tds, Localizator.SG.Get(1379, "")).Replace(TD.tdh, Localizator.SG.Get(1380, "")))
        End If


        ' The caption and the group title get the same text: csi.c() followed by localized string
        ' 1380.
        Me.Text = csi.c() + Localizator.SG.Get(1380, "")
        Me.summaryGroup.Text = csi.c() + Localizator.SG.Get(1380, "")

        Me.firstValueEdit.Text = String.Format("", csi.a())
        Me.secondValueEdit.Text = String.Format("", csi.b())
        Me.thirdValueEdit.Text = String.Format("", csi.d())
        UpdateModules()

    End Sub

    ''' <summary>
    ''' Sets the three label captions from localized keys 1382 to 1384; the constructor calls it
    ''' last.
    ''' </summary>
    Private Sub UpdateModules()
        Me.thirdLabel.Text = Localizator.SG.Get(1382, "")
        Me.secondLabel.Text = Localizator.SG.Get(1383, "")
        Me.firstLabel.Text = Localizator.SG.Get(1384, "")
    End Sub

    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            MyBase.Text = value
        End Set
    End Property

End Class
