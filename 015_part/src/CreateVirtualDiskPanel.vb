Imports Interfaces
Imports RecentCleaner

Public Class CreateVirtualDiskPanel
    Inherits BaseForm2

    Private _drives As DriveSelectTweaker

    Public Sub New()

        Me.InitializeComponent()

        _drives = New DriveSelectTweaker()
        SetupTweakers()

        Dim collection As New TweakerCollection()
        collection.Initialize()

        AppHost.Invoke(New MethodInvoker(AddressOf SetupTweakers))

        _Check.ForeColor = Theme.PanelForeColor
        _Check.BackColor = Theme.PanelBackColor

        Me.ApplyLocalizedText()

    End Sub

    Public Sub ApplyLocalizedText()

        _titleLabel.Text = Translations.Tr(Translations.Tr("Create Virtual Disk", 1836), 1836)
        _Folder.Caption = Translations.Tr("Select Folder To Create Virtual Disk From", 1837)
        _Check.Properties.Caption = Translations.Tr("Remove as permanent", 1838)
        ssOk.Text = Translations.Tr("OK", 1839)
        SetCaption(Translations.Tr(Translations.Tr("Create Virtual Disk", 1836), 1836))

    End Sub

    Public Sub SetupTweakers()
        _drives.LoadDrives()
        _RadioPanel.SetSelectedTweaker(_drives)
    End Sub

    Private Sub ssOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            Dim drive As IBooleanTweaker = _RadioPanel.GetCheckedTweaker()

            If drive Is Nothing Then
                MessageService.Show(Translations.Tr("", 1834))
            ElseIf _Folder.Value Is Nothing Then
                MessageService.Show(Translations.Tr("", 1835))
            Else
                Dim name As String = drive.Name

                If _Check.Checked Then
                    VirtualDriveWrapper.CreatePermanentVirtualDisk(name & "", _Folder.Value)
                Else
                    VirtualDriveWrapper.CreateVirtualDisk(name & "", _Folder.Value)
                End If

                System.Threading.Thread.Sleep(1000)
                AppHost.EndProgress()
            End If
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

End Class
