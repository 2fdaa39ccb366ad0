''' <summary>
''' Binds two tweak check boxes so that the automatic site check can be edited only while the
''' phishing filter box is unchecked. EnableAutocheck applies this at construction and after every
''' change of that box, then reloads the site check's value.
''' </summary>
Public Class InternetExplorerPanel

#Region "Constructor"

    Public Sub New()

        Me.InitializeComponent()

        autoCheck.BackColor = Theme.l
        phishFilter.BackColor = Theme.l

        AddHandler phishFilter.CheckedChanged, AddressOf OnCheckedChanged

        autoCheck.Tweak = New InternetExplorerTweaks.AutomateSiteCheck()
        phishFilter.Tweak = New InternetExplorerTweaks.PhishingFilterSettings()

        EnableAutocheck()
    End Sub

    Private Sub OnCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        EnableAutocheck()
    End Sub

    Private Sub EnableAutocheck()
        autoCheck.Enabled = Not phishFilter.Checked
        autoCheck.RefreshValue()
    End Sub

#End Region

End Class
