''' <summary>
''' Shows a detail view of one entry of an ItemCatalog, picked by its position in info.a. The
''' constructor sets label texts from localized strings, then copies the entry's values into text
''' boxes while holding a lock on info.j, and fills up to four partition rows and up to six property
''' rows. It then hands UpdateHandler to info.a. Calls to UpdateHandler go through UpdateScreen,
''' which moves to the UI thread when needed and refills the property rows and the properties box
''' under the same lock. The stored index Number is the only state shared between the constructor
''' and these refreshes.
''' </summary>
Public Class EntryDetailForm
#Region "Data"

    ''' <summary>
    ''' Position of the shown entry in info.a; set once in the constructor and read again on every
    ''' refresh, so the form always shows whatever entry sits at that position.
    ''' </summary>
    Private ReadOnly Number As Integer

#End Region

#Region "Init"

    Public Sub New(ByVal info As ItemCatalog, ByVal index As Integer)

        InitializeComponent()
        ' Runs before the values below are filled, so the Ready-branch override of ExtraRightLabel
        ' is not replaced by the default text set there.
        InitializeLocalizedStrings()

        SetShowIcon(True)

        ' Must be assigned before PartitionInfo and UpdateProperties are called, because both read
        ' info.a(Number) rather than the index argument.
        Me.Number = index

        ' Every read of info.a(index) below happens under the lock on info.j, the same object
        ' UpdateScreen locks, so a refresh cannot read at the same time as this fill.
        SyncLock info.j
            FullNameBox.Text = info.a(index).n()
            DescsBox.Text = info.a(index).s()
            FactoryBox.Text = info.a(index).p()

            ClassBox.Text = info.a(index).t() & _
                            [Lib].Spacer & _
                            info.a(index).u()

            DeviceBox.Text = info.a(index).o() & _
                     [Lib].Spacer

            VendorIdBox.Text = info.a(index).d()
            ProductIdBox.Text = String.Format([Lib].Spacer, info.a(index).a())
            InterfaceBox.Text = String.Format([Lib].Spacer, info.a(index).c())
            SubClassCodeBox.Text = String.Format([Lib].Spacer, info.a(index).i())
            RevBox.Text = String.Format([Lib].Spacer, info.a(index).g())
            InterfaceNumBox.Text = String.Format([Lib].Spacer, info.a(index).w())
            ProtocolCodeBox.Text = info.a(index).f()
            SerialBox.Text = String.Join([Lib].Spacer, info.a(index).j())

            PropertyCountBox.Text = info.a(index).b().Length.ToString
            VendorPcIdBox.Text = info.a(index).m().ToString
            ExtraLeftBox.Text = String.Format([Lib].Spacer, info.a(index).h())
            ProductPcIdBox.Text = String.Format([Lib].Spacer, info.a(index).r())

            ' Both conditions must hold; for example an entry that is Ready but whose a() is 5
            ' keeps the default label text from InitializeLocalizedStrings.
            If info.a(index).e() = ItemStatus.Ready AndAlso info.a(index).a() >= 6 Then
                ExtraRightLabel.Text = Localizator.SG.Get(1436, [Lib].Spacer)
            End If

            ' A failure to load the image is logged and swallowed, so the form still opens, just
            ' without a background image.
            Try
                ImageBox.BackgroundImage = ImageLoader.a(System.Reflection.Assembly.GetAssembly(GetType(ItemCatalog)), [Lib].Spacer & info.a(index).l().ToLower & [Lib].Spacer)
            Catch ex As System.Exception
                ErrorLogger.b(ex)
            End Try

            ' Only as many partition rows as q() has entries are filled, up to four; with zero
            ' entries no row is touched, and entries past the fourth are not shown.
            If info.a(index).q().Length > 0 Then
                PartitionInfo(info, 0, PartitionRowLabel0, PartitionMainBox0, PartitionTypeBox0, PartitionSpaceBox0, PartitionLabelC)
            End If

            If info.a(index).q().Length > 1 Then
                PartitionInfo(info, 1, PartitionRowLabel1, PartitionMainBox1, PartitionTypeBox1, PartitionSpaceBox1, PartitionSizeC)
            End If

            If info.a(index).q().Length > 2 Then
                PartitionInfo(info, 2, PartitionRowLabel2, PartitionMainBox2, PartitionTypeBox2, PartitionSpaceBox2, PartitionLetterC)
            End If

            If info.a(index).q().Length > 3 Then
                PartitionInfo(info, 3, PartitionFreeSpaceBoxC, PartitionFreeSpaceC, PartitionFileSystemTypeBoxC, PartitionFileSystemTypeC, PartitionVisibleSizeC)
            End If

            PartitionPropertiesBox.SetDataSource(info.a(index))

        End SyncLock

        UpdateProperties(info)
        ' UpdateHandler is handed over only after the first fill, so the controls already hold
        ' values when any refresh arrives.
        info.a(New EventHandler(AddressOf UpdateHandler))

    End Sub

    Private Sub InitializeLocalizedStrings()
        TitleLabel.Text = Localizator.SG.Get(1443, Localizator.SG.Get(1443, Localizator.SG.Get(1443, [Lib].Spacer)))
        DecsLabel.Text = Localizator.SG.Get(1251, [Lib].Spacer)
        FactoryLabel.Text = Localizator.SG.Get(1402, [Lib].Spacer)
        ClassLabel.Text = Localizator.SG.Get(1444, [Lib].Spacer)
        DeviceLabel.Text = Localizator.SG.Get(1404, [Lib].Spacer)
        VendorIdLabel.Text = Localizator.SG.Get(1445, [Lib].Spacer)
        ProductIdLabel.Text = Localizator.SG.Get(1446, [Lib].Spacer)
        RevLabel.Text = Localizator.SG.Get(1447, [Lib].Spacer)
        InterfaceLabel.Text = Localizator.SG.Get(1327, [Lib].Spacer)
        InterfaceNumLabel.Text = Localizator.SG.Get(1448, [Lib].Spacer)
        SubClassCodeLabel.Text = Localizator.SG.Get(1449, [Lib].Spacer)
        ProtocolCodeLabel.Text = Localizator.SG.Get(1450, [Lib].Spacer)
        SerialLabel.Text = Localizator.SG.Get(1451, [Lib].Spacer)
        HardwareIdLabel.Text = Localizator.SG.Get(1452, [Lib].Spacer)
        DeviceInfoGroup.Text = Localizator.SG.Get(1443, [Lib].Spacer)
        VendorPcIdLabel.Text = Localizator.SG.Get(1453, [Lib].Spacer)
        ProductPcIdLabel.Text = Localizator.SG.Get(1454, [Lib].Spacer)
        ExtraRightLabel.Text = Localizator.SG.Get(1455, [Lib].Spacer)
        ExtraLeftLabel.Text = Localizator.SG.Get(1456, [Lib].Spacer)
        PartitionPropertiesGroup.Text = Localizator.SG.Get(1457, [Lib].Spacer)
        PerformanceLabel.Text = Localizator.SG.Get(1458, [Lib].Spacer)
        PartitionClusterSizeLabel.Text = Localizator.SG.Get(1459, [Lib].Spacer)
        PartitionIndexingLabel.Text = Localizator.SG.Get(1460, [Lib].Spacer)
        PropertyHeader2.Text = Localizator.SG.Get(1461, [Lib].Spacer)
        PropertyHeader1.Text = Localizator.SG.Get(1462, [Lib].Spacer)
        PropertyHeader0.Text = Localizator.SG.Get(1463, [Lib].Spacer)
        PropertyBottomRowLabel.Text = Localizator.SG.Get(1464, [Lib].Spacer)
        PropertyTopRowLabel.Text = Localizator.SG.Get(1465, [Lib].Spacer)
        PartitionsGroup.Text = Localizator.SG.Get(1466, [Lib].Spacer)
        PartitionC.Text = Localizator.SG.Get(1467, [Lib].Spacer)
        PartitionOccupiedSizeC.Text = Localizator.SG.Get(1468, [Lib].Spacer)
        PartitionOccupiedSizeBoxC.Text = Localizator.SG.Get(2558, [Lib].Spacer)
        PartitionFreeSpaceBoxC.Text = Localizator.SG.Get(1469, [Lib].Spacer)
        PartitionFreeSpaceBoxC.ToolTip = Localizator.SG.Get(1470, [Lib].Spacer)
        PartitionRowLabel2.ToolTip = Localizator.SG.Get(1470, [Lib].Spacer)
        PartitionRowLabel1.Text = Localizator.SG.Get(1469, [Lib].Spacer)
        PartitionRowLabel0.Text = Localizator.SG.Get(1469, [Lib].Spacer)
        SetTitle(Localizator.SG.Get(1443, [Lib].Spacer))
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' DirectCast throws if the sender is not an ItemCatalog, and this cast sits outside the Try in
    ''' UpdateScreen.
    ''' </summary>
    Private Sub UpdateHandler(ByVal sender As Object, _
                              ByVal e As EventArgs)
        UpdateScreen(DirectCast(sender, ItemCatalog))
    End Sub

    Private Sub UpdateScreen(ByVal info As ItemCatalog)
        Try
            ' Skips the refresh when the form is not nested two container levels deep, has no
            ' window handle yet, or is disposed, since Invoke and control updates need a live
            ' handle.
            If Parent Is Nothing OrElse Parent.Parent Is Nothing OrElse Not IsHandleCreated OrElse IsDisposed Then Exit Sub

            If InvokeRequired Then
                ' Invoke blocks the calling thread until the UI thread has run the nested call,
                ' which checks the guard again before doing any work.
                Invoke(New MethodInvoker(Sub() UpdateScreen(info)))
                Exit Sub
            End If

            ' Only the property rows and the properties box are refreshed; the text boxes and
            ' partition rows filled in the constructor keep their first values.
            SyncLock info.j
                UpdateProperties(info)
                PartitionPropertiesBox.SetDataSource(info.a(Number))
            End SyncLock
        Catch ex As System.Exception
            ' Exceptions from the refresh, including those passed back through Invoke, are logged
            ' here and not rethrown.
            ErrorLogger.a(ex)
        End Try

    End Sub

    Private Sub PartitionInfo(ByVal info As ItemCatalog, _
ByVal Par_Inf As Integer, _
ByVal PartitionLabel As Control, _
ByVal PartitionSize As Control, _
ByVal PartitionFileSystem As Control, _
ByVal PartitionOcSpaceSize As Control, _
ByVal Journaling As Control)

        ' These controls are enabled only when a partition entry exists for this row, so rows
        ' without data keep the enabled state the designer gave them.
        Journaling.Enabled = True
        PartitionOcSpaceSize.Enabled = True
        PartitionFileSystem.Enabled = True
        PartitionSize.Enabled = True
        PartitionLabel.Enabled = True

        Dim part As DetailLine = info.a(Number).q()(Par_Inf)
        Dim FileSystemType As String
        ' Maps the entry kind to a localized text; any kind other than Free, Used or Reserved
        ' falls to key 1440, so every value gets some text.
        Select Case part.b()
            Case LineKind.Free
                FileSystemType = Localizator.SG.Get(1437, [Lib].Spacer)

            Case LineKind.Used
                FileSystemType = Localizator.SG.Get(1438, [Lib].Spacer)

            Case LineKind.Reserved
                FileSystemType = Localizator.SG.Get(1439, [Lib].Spacer)

            Case Else
                FileSystemType = Localizator.SG.Get(1440, [Lib].Spacer)

        End Select

        Dim SpaceTypeText As String = FileSystemType

        PartitionLabel.Text = String.Format([Lib].Spacer, part.c(), SpaceTypeText)
        PartitionSize.Text = part.f() & Localizator.SG.Get(1441, [Lib].Spacer)
        PartitionFileSystem.Text = [Lib].Spacer & part.d()
        PartitionOcSpaceSize.Text = part.a() & Localizator.SG.Get(2553, [Lib].Spacer)
        Journaling.Text = part.e() & Localizator.SG.Get(1442, [Lib].Spacer)

    End Sub

    ''' <summary>
    ''' Row 0 is always filled; rows 1 to 5 are filled only when b() is long enough, so a length of
    ''' 3 fills rows 0, 1 and 2 and leaves rows 3 to 5 untouched.
    ''' </summary>
    Private Sub UpdateProperties(ByVal info As ItemCatalog)
        PropertyInfo(info, 0, PropertyHeader0, PartitionEncryptionLabel, PropertyBottomBox0)

        If info.a(Number).b().Length > 1 Then
            PropertyInfo(info, 1, PropertyHeader1, PropertyTopBox1, PartitionEncryptionBox)
        End If

        If info.a(Number).b().Length > 2 Then
            PropertyInfo(info, 2, PropertyHeader2, PropertyTopBox2, PartitionCompressionLabel)
        End If

        If info.a(Number).b().Length > 3 Then
            PropertyInfo(info, 3, PartitionIndexingLabel, PropertyTopBox3, PartitionCompressionBox)
        End If

        If info.a(Number).b().Length > 4 Then
            PropertyInfo(info, 4, PartitionClusterSizeLabel, PartitionJournalingLabel, PartitionIndexingBox)
        End If

        If info.a(Number).b().Length > 5 Then
            PropertyInfo(info, 5, PerformanceLabel, PartitionJournalingBox, PartitionClusterSizeBox)
        End If
    End Sub

    ''' <summary>
    ''' Fills one property row from entry Prop_Inf of b(), putting its a() value in the top box and
    ''' its b() value in the bottom box; the header label is only enabled, and its text comes from
    ''' InitializeLocalizedStrings.
    ''' </summary>
    Private Sub PropertyInfo(ByVal info As ItemCatalog, _
ByVal Prop_Inf As Integer, _
ByVal HeaderLabel As Control, _
ByVal TopBox As Control, _
ByVal BottomBox As Control)

        BottomBox.Enabled = True
        TopBox.Enabled = True
        HeaderLabel.Enabled = True

        TopBox.Text = String.Format([Lib].Spacer, info.a(Number).b()(Prop_Inf).a())
        BottomBox.Text = String.Format([Lib].Spacer, info.a(Number).b()(Prop_Inf).b())

    End Sub

#End Region
End Class
