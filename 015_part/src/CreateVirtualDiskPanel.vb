' Lets the user pick a drive and a folder, then creates a virtual disk from them, as a permanent
' one when the checkbox is set. The constructor loads the drives into the radio panel once
' directly and once more through AppHost.Invoke. On OK, the checked drive's name and the chosen
' folder go to VirtualDriveWrapper.
Imports Interfaces
Imports RecentCleaner

Public Class CreateVirtualDiskPanel
    Inherits CollapsiblePanel

    Private _drives As DriveSelectTweaker

    Public Sub New()

        Me.InitializeComponent()

        ' _drives must exist before SetupTweakers, which calls LoadDrives on it.
        _drives = New DriveSelectTweaker()
        SetupTweakers()

        Dim collection As New TweakerCollection()
        collection.Initialize()

        AppHost.Invoke(New MethodInvoker(AddressOf SetupTweakers))

        _Check.ForeColor = Theme.o
        _Check.BackColor = Theme.l

        Me.ApplyLocalizedText()

    End Sub

    Public Sub ApplyLocalizedText()

        TitleLabel.Text = Translations.Tr(Translations.Tr("Create Virtual Disk", 1836), 1836)
        _Folder.Title = Translations.Tr("Select Folder To Create Virtual Disk From", 1837)
        _Check.Properties.Caption = Translations.Tr("Remove as permanent", 1838)
        ssOk.Text = Translations.Tr("OK", 1839)
        SetTitle(Translations.Tr(Translations.Tr("Create Virtual Disk", 1836), 1836))

    End Sub

    Public Sub SetupTweakers()
        ' Each call reloads drives into the same instance that the radio panel is given.
        _drives.LoadDrives()
        _RadioPanel.LoadTweaker = _drives
    End Sub

    Private Sub ssOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            Dim drive As IBooleanTweaker = _RadioPanel.GetCheckedTweaker()

            ' The drive is checked before the folder, so when both are missing only the drive
            ' message is shown.
            If drive Is Nothing Then
                Notifier.c(Translations.Tr("", 1834))
            ElseIf _Folder.CurrentValue Is Nothing Then
                Notifier.c(Translations.Tr("", 1835))
            Else
                Dim name As String = drive.Name

                If _Check.Checked Then
                    VirtualDriveWrapper.CreatePermanentVirtualDisk(name & "", _Folder.CurrentValue)
                Else
                    VirtualDriveWrapper.CreateVirtualDisk(name & "", _Folder.CurrentValue)
                End If

                ' Thread.Sleep blocks the thread running the click handler for one second before
                ' EndProgress is called.
                System.Threading.Thread.Sleep(1000)
                AppHost.EndProgress()
            End If
        Catch ex As Exception
            ' Any exception from the lookup or the wrapper call is logged and not rethrown.
            ErrorLogger.Log(ex)
        End Try
    End Sub

End Class
