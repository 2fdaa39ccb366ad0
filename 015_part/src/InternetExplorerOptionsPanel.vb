' Builds a themed options panel with two tweak checkboxes and a title label, where checking the
' hide box disables the overwrite box. The constructor gives each box its tweaker before
' UpdateControl runs, because UpdateControl refreshes the overwrite box's value.
Imports Localizator

Public Class InternetExplorerOptionsPanel

#Region "Constructors"

    Public Sub New()
        InitComponents()

        chkOverwrite.BackColor = Theme.CurrentColor
        chkHide.BackColor = chkOverwrite.BackColor

        AddHandler chkHide.CheckedChanged, AddressOf chk_CheckedChanged
        chkOverwrite.Tweaker = New InternetExplorerTweaks.AutomateSiteCheck()
        chkHide.Tweaker = New InternetExplorerTweaks.PhishingFilterSettings()

        UpdateControl()
        RefreshLabels()
    End Sub

#End Region

#Region "MultiLanguage Support"

    Public Sub RefreshLabels()
        _titleLabel.Text = Translations.Tr(Translations.Tr("Libraries tweaks", 1205), 1205)
        SetTitle(Translations.Tr(Translations.Tr("Libraries tweaks", 1205), 1205))
    End Sub

#End Region

#Region "EventHandlers"

    Private Sub chk_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateControl()
    End Sub

#End Region

#Region "Private Members"

    Private Sub UpdateControl()
        ' While the hide box is checked, the overwrite box cannot be changed. Its shown value is
        ' still reread each time.
        chkOverwrite.Enabled = Not chkHide.Checked
        chkOverwrite.RefreshValue()
    End Sub

#End Region

End Class
