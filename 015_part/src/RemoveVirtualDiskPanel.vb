' Lists the entries of a TweakerCollection in _Folder and removes the checked one, as a permanent
' one when the checkbox is set. The constructor fills the collection once directly and once more
' through AppHost.Invoke, then sets the captions.
Imports Interfaces
Imports RecentCleaner

Public Class RemoveVirtualDiskPanel
    Inherits CollapsiblePanel

    Private _virtualDisks As TweakerCollection

    Public Sub New()

        Me.InitializeComponent()

        _Check.BackColor = Theme.l

        ' The collection is created before SetupTweakers, which initializes it.
        _virtualDisks = New TweakerCollection()
        SetupTweakers()

        AppHost.Invoke(New MethodInvoker(AddressOf SetupTweakers))

        Me.ApplyLocalizedText()

    End Sub

    Public Sub ApplyLocalizedText()
        TitleLabel.Text = Translations.Tr(Translations.Tr("Create New Virtual Disk", 1842), 1842)
        _Check.Properties.Caption = Translations.Tr("Remove as permanent", 1843)
        ssOk.Text = Translations.Tr("OK", 1221)
        SetTitle(Translations.Tr(Translations.Tr("Create New Virtual Disk", 1842), 1842))
    End Sub

    Private Sub SetupTweakers()
        ' Each call re-initializes the same collection that _Folder is given.
        _virtualDisks.Initialize()
        _Folder.LoadTweaker = _virtualDisks
    End Sub

    Private Sub ssOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            Dim drive As IBooleanTweaker = _Folder.GetCheckedTweaker()

            ' With no checked entry nothing is removed and only the notifier is called.
            If drive Is Nothing Then
                Notifier.c(Translations.Tr("", 1834))
            Else
                Dim name As String = drive.Name

                If _Check.Checked Then
                    VirtualDriveWrapper.RemovePermanentVirtualDisk(name & "")
                Else
                    VirtualDriveWrapper.RemoveVirtualDisk(name & "")
                End If

                System.Threading.Thread.Sleep(1000)

                AppHost.EndProgress()
            End If

        Catch ex As Exception
            ' EndProgress runs before logging, so progress also ends when removal throws.
            AppHost.EndProgress()
            ErrorLogger.Log(ex)
        End Try

    End Sub

End Class
