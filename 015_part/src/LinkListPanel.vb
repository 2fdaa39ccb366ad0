' Sets the translated title, link and window caption texts once the designer-built controls exist,
' and can be called again to reapply them.
Partial Public Class LinkListPanel

    Public Sub New()
        InitializeComponent()
        ApplyLocalizedTexts()
    End Sub

    Public Sub ApplyLocalizedTexts()

        Me.TitleLabel.Text = Translations.Tr(Translations.Tr("System Automation Settings", 1751), 1751)

        Me.linkLabel1.Text = Translations.Tr("Home", 1589)
        Me.aboutLinkLabel.Text = Translations.Tr("About", 1298)

        Me.Text = Translations.Tr(Translations.Tr("System Automation Settings", 1751), 1751)
    End Sub
End Class
