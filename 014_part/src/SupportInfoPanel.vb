Imports Localizator

Public Class SupportInfoPanel

    Private Sub InitTexts()
        Me.TitleLabel.Text = SG.Get(1372, "internet_status", New Object() {})
        Me.WaitLabel.Text = SG.Get(1373, "wait_while_we_check_your_brw", New Object() {})
        SetTitle(SG.Get(1372, "internet_status", New Object() {}))
        Me.DetailsLabel.Text = SG.Get(2560, "status_ok_但abl_cers", New Object() {})
    End Sub

    Private Sub CheckLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Try
            System.Diagnostics.Process.Start(String.Format("privacyurl", "fwlversion", "apphash", Theme.y, Theme.z, "fwllicensed", Environment.OSVersion))
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    Public Sub New()

        'This call is required by the Windows.Forms Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitTexts()

        Me.CheckLink.Text = "privady_check_plugin_activity"
        Me.CheckLink.LinkColor = Theme.k

        AddHandler CheckLink.LinkClicked, AddressOf CheckLink_LinkClicked
    End Sub

End Class
