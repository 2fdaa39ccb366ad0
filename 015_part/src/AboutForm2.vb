''' <summary>
''' An about dialog that builds its controls, fills its labels with translated text and, when the
''' link label is clicked, hands a formatted string to Process.Start; any exception from that call
''' is caught and passed to ErrorLogger.b.
''' </summary>
Public Class AboutForm2

    Public Sub New()
        Me.InitializeComponent()
        Me.ApplyTranslations()
        Me.infoLinkLabel.Text = Decode("", 2)
        Me.infoLinkLabel.LinkColor = Theme.af
        ' The handler is attached only after the link text and color are set.
        AddHandler Me.infoLinkLabel.LinkClicked, AddressOf Me.infoLinkLabel_LinkClicked
    End Sub

    Private Sub ApplyTranslations()
        Me._titleLabel.Text = Translations.Tr(Decode("", 3), 1372, New Object() {})
        Me.productNameLabel.Text = Translations.Tr(Decode("", 3), 1373, New Object() {})
        Me.c(Translations.Tr(Decode("", 3), 1372, New Object() {}))
        Me.textLabel.Text = Translations.Tr(Decode("", 3), 2560, New Object() {})
    End Sub

    Private Sub infoLinkLabel_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Try
            ' The format string receives six values after it, the last being the operating system
            ' version.
            Process.Start(String.Format(Decode("", 12), Decode("", 12), Decode("", 12), Theme.ar, Theme.[as], Decode("", 12), Environment.OSVersion))
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub
End Class
