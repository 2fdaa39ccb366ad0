Imports Localizator

Public Class SupportNoticePanel

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.UploadLink.Text = "upload_this_info"
        Me.UploadLink.LinkColor = Theme.k

        AddHandler UploadLink.LinkClicked, AddressOf UploadLink_LinkClicked

    End Sub

    Private Sub UploadLink_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Try

            System.Diagnostics.Process.Start(String.Format("bugreporturl", "fwlversion", "apphash", Theme.y, Theme.z, "repversion", "fwllicensed", Environment.OSVersion))

        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub


End Class
