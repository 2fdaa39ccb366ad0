' Shows one computer record from a shared DataSource in a localized detail form: general hardware
' fields, up to four disk groups, up to six adapter rows and a temperature chart. The constructor
' fills everything while holding data._lock, then subscribes to the source's change notification.
' On each change, ShowInfo moves to the UI thread and refreshes only the adapter rows and the
' chart. Both passes locate the record through the stored index, so the record's position in
' Computers must not change while the form is alive.
Imports Localizator

Public Class EntryDetailPanel
    Inherits BaseForm2

    ''' <summary>
    ''' Position of the shown record in data.Computers, fixed at construction; every later lookup,
    ''' including refreshes, reads through it.
    ''' </summary>
    Private ReadOnly mComputerIndex As Integer

#Region "Events"

    Public Sub New(ByVal data As DataSource, ByVal idx As Integer)
        InitializeComponent()
        ' Runs before the record is read, so the values assigned below replace the default
        ' localized texts where both touch the same control.
        InitializeStrings()
        AllowDisposingEvent(True)

        mComputerIndex = idx

        ' Init lables
        SyncLock data._lock
            Me.compName.Text = data.Computers(idx).Name()
            model.Text = data.Computers(idx).Model()
            Cpu.Text = data.Computers(idx).CpuName()
            OsVersion.Text = data.Computers(idx).OsName() & "" & data.Computers(idx).OsVersion()
            BiosVer.Text = data.Computers(idx).BiosVersion() & ""
            os.Text = data.Computers(idx).OsDetails()
            VideoAdapter.Text = String.Format("", data.Computers(idx).VideoMemory())
            txtTotalMemory.Text = String.Format("", data.Computers(idx).TotalMemory())
            txtMemorySlots.Text = String.Format("", data.Computers(idx).MemorySlotCount())
            InfoFromMb.Text = String.Format("", data.Computers(idx).MotherboardInfo())
            txtVideoAdapterInfo.Text = String.Format("", data.Computers(idx).VideoAdapterInfo())
            txtHddsInfo.Text = data.Computers(idx).HddInfo()
            txtCdDrives.Text = String.Join("", data.Computers(idx).CdDrives())
            textEdit6.Text = data.Computers(idx).Adapters().Length.ToString()
            textEdit1.Text = data.Computers(idx).MonitorCount().ToString()
            GraphicsCount.Text = String.Format("", data.Computers(idx).GraphicsCount())
            textEdit5.Text = String.Format("", data.Computers(idx).ExtraInfo())

            ' Overrides the default text that InitializeStrings gave lblExtraInfo. For example, a
            ' Server record with VideoMemory 8 gets the alternate text, while one with 4, or any
            ' non-server record, keeps the default.
            If data.Computers(idx).Kind() = RecordKind.Server AndAlso data.Computers(idx).VideoMemory() >= 6 Then
                lblExtraInfo.Text = Translations.Tr("", 1436)
            End If

            ' Image loading failures are only logged, so a missing or unreadable embedded resource
            ' leaves the picture box empty instead of aborting construction.
            Try
                If (Not data.Computers(idx).ImageName() Is Nothing) Then
                    ' The resource is looked up in the assembly that defines DataSource, with the
                    ' image name lowercased.
                    Me.netAdapterPictureBox.BackgroundImage = ImageLoader.LoadImage(
                        Reflection.Assembly.GetAssembly(GetType(DataSource)),
                        "" & data.Computers(idx).ImageName().ToLower() & "")
                End If
            Catch ex As Exception
                ErrorLogger.Log("", ex)
            End Try

            ' Only the first four disks have control groups. With two disks, groups 0 and 1 are
            ' filled and enabled; groups 2 and 3 keep their designer state; a fifth disk is never
            ' shown.
            If data.Computers(idx).Hdds().Length > 0 Then
                SetHddInfoToGroup(data, 0, textEdit1_18, txtSlot1Size, textEdit1_17, textEdit1_16, textEdit3)
            End If
            If data.Computers(idx).Hdds().Length > 1 Then
                SetHddInfoToGroup(data, 1, textEdit1_14, textEdit1_15, textEdit1_12, textEdit1_11, labelControl22)
            End If
            If data.Computers(idx).Hdds().Length > 2 Then
                SetHddInfoToGroup(data, 2, textEdit1_9, textEdit1_10, textEdit1_7, label12, label11)
            End If
            If data.Computers(idx).Hdds().Length > 3 Then
                SetHddInfoToGroup(data, 3, textEdit1_5, textEdit1_4, textEdit1_2, textEdit1_3, ezTextEdit2)
            End If

            temperatureChart.SetData(data.Computers(idx))
        End SyncLock

        ' Placed after the lock is released; from here on the adapter rows are also refreshed by
        ' ShowInfo on every change.
        FillAdaptersInfo(data)

        ' After subscribing, changes update only adapters and the chart; the other labels stay as
        ' filled here.
        data.AddChanged(AddressOf OnChangedEvent)
    End Sub

#End Region

    ''' <summary>
    ''' Assigns the localized caption and label texts, including the fixed name texts for the
    ''' adapter model controls that FillControlWithInfoAdapter later only enables.
    ''' </summary>
    Private Sub InitializeStrings()
        ' Init all labels of interface with Localizator text.
        _titleLabel.Text = Translations.Tr(Translations.Tr(Translations.Tr("", 1443), 1443), 1443)

        lblCompName.Text = Translations.Tr("", 1251)
        lblModel.Text = Translations.Tr("", 1402)
        lblBiosVer.Text = Translations.Tr("", 1444)
        lblOsVersion.Text = Translations.Tr("", 1404)
        lblNumOfCpu.Text = Translations.Tr("", 1445)
        lblProcArch.Text = Translations.Tr("", 1446)
        lblNumOfProc.Text = Translations.Tr("", 1447)
        lblTotalMemory.Text = Translations.Tr("", 1327)
        lblNumOfMem.Text = Translations.Tr("", 1448)
        lblInfoFromMb.Text = Translations.Tr("", 1449)
        lblVideoAdapter.Text = Translations.Tr("", 1450)
        lblHddsInfo.Text = Translations.Tr("", 1451)
        lblCdDrivesInfo.Text = Translations.Tr("", 1452)
        ezGroupControl1.Text = Translations.Tr("", 1443)
        HeaderLabel2.Text = Translations.Tr("", 1453)
        HeaderLabel1.Text = Translations.Tr("", 1454)
        lblExtraInfo.Text = Translations.Tr("", 1455)
        lblGraphicsCount.Text = Translations.Tr("", 1456)
        ezGroupControl2.Text = Translations.Tr("", 1457)
        textEdit28.Text = Translations.Tr("", 1458)
        textEdit27.Text = Translations.Tr("", 1459)
        textEdit26.Text = Translations.Tr("", 1460)
        lblHdd3Model.Text = Translations.Tr("", 1461)
        lblSensor2.Text = Translations.Tr("", 1462)
        lblSensor1.Text = Translations.Tr("", 1463)
        lblHdd3Partitions4.Text = Translations.Tr("", 1464)
        lblHdd3Partitions3.Text = Translations.Tr("", 1465)
        groupControl3.Text = Translations.Tr("", 1466)
        textEdit2.Text = Translations.Tr("", 1467)
        textEdit1_1.Text = Translations.Tr("", 1468)
        textEdit4.Text = Translations.Tr("", 2558)
        textEdit1_5.Text = Translations.Tr("", 1469)
        textEdit1_5.ToolTip = Translations.Tr("", 1470)
        textEdit1_9.ToolTip = Translations.Tr("", 1470)
        textEdit1_14.Text = Translations.Tr("", 1469)
        textEdit1_18.Text = Translations.Tr("", 1469)
        Me.SetCaption(Translations.Tr("", 1443))

    End Sub

    ''' <summary>
    ''' Relies on the notifying DataSource passing itself as sender; any other sender type makes the
    ''' cast throw.
    ''' </summary>
    Private Sub OnChangedEvent(ByVal sender As Object, ByVal e As EventArgs)
        ShowInfo(CType(sender, DataSource))
    End Sub

    ''' <summary>
    ''' Can be called from any thread. The refresh is skipped while the form lacks a grandparent
    ''' container or a window handle, or after it has been disposed.
    ''' </summary>
    Private Sub ShowInfo(ByVal data As DataSource)
        Try
            If Parent Is Nothing OrElse Parent.Parent Is Nothing OrElse Not IsHandleCreated OrElse IsDisposed Then
                Return
            End If

            ' Invoke blocks until the UI thread has rerun this method, which rechecks the guards
            ' before touching controls.
            If (InvokeRequired) Then
                Invoke(New System.Windows.Forms.MethodInvoker(Sub() ShowInfo(data)))
                Return
            End If

            SyncLock data._lock
                FillAdaptersInfo(data)
                temperatureChart.SetData(data.Computers(mComputerIndex))
            End SyncLock
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills one disk's group of five controls and enables them. number must be below the record's
    ''' Hdds length; the constructor checks this before each call.
    ''' </summary>
    Private Sub SetHddInfoToGroup(ByVal data As DataSource, ByVal number As Integer, ByVal modelControl As System.Windows.Forms.Control, ByVal physicalControl As System.Windows.Forms.Control, ByVal partitionsControl As System.Windows.Forms.Control, ByVal serialControl As System.Windows.Forms.Control, ByVal freeSpaceControl As System.Windows.Forms.Control)
        Dim hdd As SlotItem
        Dim stateText As String

        freeSpaceControl.Enabled = True
        serialControl.Enabled = True
        partitionsControl.Enabled = True
        physicalControl.Enabled = True
        modelControl.Enabled = True

        hdd = data.Computers(mComputerIndex).Hdds()(number)

        ' Maps the disk state to a localized word; any state other than Good, Warning or Bad falls
        ' through to a generic text.
        If hdd.State() = SlotState.Good Then
            stateText = Translations.Tr("", 1437)
        ElseIf hdd.State() = SlotState.Warning Then
            stateText = Translations.Tr("", 1438)
        ElseIf hdd.State() = SlotState.Bad Then
            stateText = Translations.Tr("", 1439)
        Else
            stateText = Translations.Tr("", 1440)
        End If

        modelControl.Text = String.Format("", hdd.Model(), stateText)
        ' Size and free-space values are joined with localized unit suffixes through implicit
        ' string concatenation.
        physicalControl.Text = hdd.PhysicalSize() & Translations.Tr("", 1441)
        partitionsControl.Text = "" & hdd.Partitions()
        serialControl.Text = hdd.Serial() & Translations.Tr("", 2553)
        freeSpaceControl.Text = hdd.FreeSpace() & Translations.Tr("", 1442)
    End Sub

    ''' <summary>
    ''' Up to six adapter rows, each a fixed triple of controls; adapters beyond the sixth are not
    ''' shown. For example, with three adapters rows 0–2 are filled and rows 3–5 keep their designer
    ''' state.
    ''' </summary>
    Private Sub FillAdaptersInfo(ByVal data As DataSource)
        If data.Computers(mComputerIndex).Adapters().Length > 0 Then
            FillControlWithInfoAdapter(data, 0, lblSensor1, txtHdd2Partitions2, Hdd3Partitions4)
        End If
        If data.Computers(mComputerIndex).Adapters().Length > 1 Then
            FillControlWithInfoAdapter(data, 1, lblSensor2, txtHdd3Partitions2, Hdd2Partitions4)
        End If
        If data.Computers(mComputerIndex).Adapters().Length > 2 Then
            FillControlWithInfoAdapter(data, 2, lblHdd3Model, lblHdd1Partitions2, Hdd1Partitions4)
        End If
        If data.Computers(mComputerIndex).Adapters().Length > 3 Then
            FillControlWithInfoAdapter(data, 3, textEdit26, lblHdd1Partitions4, lblHdd1Partitions3)
        End If
        If data.Computers(mComputerIndex).Adapters().Length > 4 Then
            FillControlWithInfoAdapter(data, 4, textEdit27, lblHdd3Partitions2, txtHdd2Partitions4)
        End If
        If data.Computers(mComputerIndex).Adapters().Length > 5 Then
            FillControlWithInfoAdapter(data, 5, textEdit28, txtHdd1Partitions4, txtHdd3Partitions4)
        End If
    End Sub

    ''' <summary>
    ''' Only the memory and chip type texts come from the adapter; the model control is just enabled
    ''' and keeps the text it was given elsewhere.
    ''' </summary>
    Private Sub FillControlWithInfoAdapter(ByVal data As DataSource, ByVal numberAdapter As Integer, ByVal textModelAdapter As System.Windows.Forms.Control, ByVal textMemoryAdapter As System.Windows.Forms.Control, ByVal textChipTypeAdapter As System.Windows.Forms.Control)
        textChipTypeAdapter.Enabled = True
        textMemoryAdapter.Enabled = True
        textModelAdapter.Enabled = True

        textMemoryAdapter.Text = String.Format("", data.Computers(mComputerIndex).Adapters()(numberAdapter).Memory())
        textChipTypeAdapter.Text = String.Format("", data.Computers(mComputerIndex).Adapters()(numberAdapter).ChipType())
    End Sub

End Class
