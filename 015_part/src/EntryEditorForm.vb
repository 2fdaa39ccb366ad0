''' <summary>
''' Shows one image entry from a DataSource in a form. It fills the labels with localized text,
''' copies the entry's values into text boxes and adds one fileLine per file. The constructor stores
''' the image index, fills the size fields through modelCollection_updateChanges and registers
''' modelCollection_updateTabs with the source. On each change notice, updateTabs re-reads the image
''' at the stored index and refreshes only the size fields on the UI thread. Those fields are read
''' while holding a lock on the source's SyncRoot.
''' </summary>
Public Class EntryEditorForm

    ''' <summary>
    ''' Set once in the constructor, so every refresh reads whatever image the source holds at this
    ''' position.
    ''' </summary>
    Private ReadOnly indexOfCurrentImage As Integer

    Private Sub InitializeLocalizedStrings()

        lblTitle.Text = Translations.Tr("", 1251)
        lblImageName.Text = Translations.Tr("", 1402)
        lblDestination.Text = Translations.Tr("", 1403)
        lblBootVolumeLabel.Text = Translations.Tr("", 1404)
        lblIsoImageLabel.Text = Translations.Tr("", 1405)
        lblDedicateDiskSpace.Text = Translations.Tr("", 1406)
        lblEstimatedImageSizeTitle.Text = Translations.Tr("", 1384)
        lblFilesTitle.Text = Translations.Tr("", 1383)
        lblClustersTitle.Text = Translations.Tr("", 1382)
        groupHost.Text = Translations.Tr("", 1407)
        groupFreeSpaceHost.Text = Translations.Tr("", 1382)
        lblFreeSpaceHostTitle.Text = Translations.Tr("", 1408)
        lblFilesystem.Text = Translations.Tr("", 2554)
        lblImagePath.Text = Translations.Tr("", 1303)
        groupDestination.Text = Translations.Tr("", 1390)
        lblFreeSpaceTitle.Text = Translations.Tr("", 1409)
        lblNonRemovable.Text = Translations.Tr("", 1410)

    End Sub

    Public Sub New(ByVal oColl As DataSource, ByVal index As Integer)

        MyBase.New()

        InitializeComponent()
        InitializeLocalizedStrings()

        SetDelayControlsInitialization(True)

        indexOfCurrentImage = index

        Dim img As iso = oColl.images(index)

        AddHeader(img.imageName())

        txtLabel.Text = img.imageName()
        txtDestination.Text = img.imageLabel()
        txtimageLabel.Text = img.imageSizeEst()
        txtImageSizeDedication.Text = img.imageClusters()
        txtHostSizeDedication.Text = img.imageFilesystem()
        txtHostPath.Text = img.hostPath() & ""
        txtHostFilesystem.Text = img.hostFilesystem()
        txtHostFreeSpace.Text = img.sizeFreeHost() & Translations.Tr("", 1400)

        ' Fills the size fields before any change notice arrives; the first argument is only used
        ' as the lock object.
        modelCollection_updateChanges(oColl.SyncRoot, img)

        Dim filePaths As iso.ifile() = img.ifiles()

        For Each file As iso.ifile In filePaths
            ' Files are listed in array order and only here, so later change notices do not
            ' rebuild this list.
            flowFiles.Controls.Add(New fileLine(file))
        Next

        ' Will handle a change of information for a volume
        oColl.AddChanged(AddressOf modelCollection_updateTabs)

    End Sub

    Private Sub modelCollection_updateTabs(ByVal sender As Object, ByVal e As EventArgs)

        ' Change notices that arrive before the form sits inside a parent that has its own parent,
        ' or that arrive without a handle or after disposal, update nothing.
        If Parent Is Nothing Then Return
        If Parent.Parent Is Nothing Then Return

        Dim source As DataSource = DirectCast(sender, DataSource)

        If Not IsHandleCreated Then Return
        If IsDisposed Then Return

        ' Notices may come from another thread; Invoke runs the refresh on the UI thread and waits
        ' for it to finish.
        If InvokeRequired Then
            Invoke(New MethodInvoker(Sub() modelCollection_updateChanges(source.SyncRoot, source.images(indexOfCurrentImage))))
        Else
            modelCollection_updateChanges(source.SyncRoot, source.images(indexOfCurrentImage))
        End If
    End Sub

    Private Sub modelCollection_updateChanges(ByVal sender As Object, ByVal img As iso)

        SyncLock sender

            ' An index outside 0 to Length-1, such as -1, or 3 with three files, disables the box
            ' instead of indexing out of range.
            If img.selectedFileIndex() >= 0 AndAlso img.selectedFileIndex() < img.ifiles().Length Then
                txtBootLabel.Text = img.ifiles()(img.selectedFileIndex()).filePath()
            Else
                txtBootLabel.Enabled = False
            End If

            ' A value of zero or below disables the box; the file and cluster counts below follow
            ' the same rule.
            If img.sizeEst() > 0.0F Then
                txtEstimatedSize.Text = img.sizeEst() & ""
            Else
                txtEstimatedSize.Enabled = False
            End If

            If img.sizeFiles() > 0.0F Then
                txtFileCount.Text = img.sizeFiles() & ""
            Else
                txtFileCount.Enabled = False
            End If

            If img.sizecl() > 0.0F Then
                txtClusterCount.Text = img.sizecl() & ""
            Else
                txtClusterCount.Enabled = False
            End If

            ' A value of -1 disables the box instead of showing a number.
            If img.sizeContgBytes() = -1 Then
                txtPath.Enabled = False
            Else
                txtPath.Text = img.sizeContgBytes() & Translations.Tr("", 1401)
            End If

            If img.sizeContgClusters() = -1 Then
                txtBytesFreeDestination.Enabled = False
            Else
                txtBytesFreeDestination.Text = img.sizeContgClusters().ToString
            End If

        End SyncLock

    End Sub

End Class
