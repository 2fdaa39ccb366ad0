' Fills a read-only system information form from WMI and applies theme and localized captions when
' it is built. The constructor runs Preload before styling, so every query runs synchronously and
' the form cannot show until they return. Preload queries the local root\cimv2 namespace once per
' class. It reads only the first instance of single-row classes and sums values over all rows for
' the two totals. A failure on one item is logged with ErrorLogger.c and the loop goes on, while
' any other failure goes to ErrorLogger.b and skips the queries that follow. CheckNSearch can
' replace the computer model text through a pair table when Theme.d is set.
Imports System.Management

Partial Public Class SystemInfoForm

#Region "Constructor"
    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ' The fields are filled before the group appearance is set, and a slow WMI provider delays
        ' the whole constructor.
        Preload()

        GroupControl1.Appearance.BackColor = Theme.l
        grpVideo.Appearance.BackColor = Theme.l
        grpMotherboard.Appearance.BackColor = Theme.l
        GroupControl1.Appearance.ForeColor = Theme.o
        grpVideo.Appearance.ForeColor = Theme.o
        grpMotherboard.Appearance.ForeColor = Theme.o
        GroupControl1.LookAndFeel.SkinName = ""
        grpVideo.LookAndFeel.SkinName = ""
        grpMotherboard.LookAndFeel.SkinName = ""
        BarAndDockingController.LookAndFeel.SkinName = ""
        SetAllowInteraction(False)
        SetTitle(Translations.Tr("", 1481))
        RefreshCaptions()
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Public, so it can be called again to reapply the captions. Each Tr call takes a key string
    ''' and a numeric id.
    ''' </summary>
    Public Sub RefreshCaptions()
        grpMotherboard.Text = Translations.Tr("1482", 1482)
        Label1.Text = Translations.Tr("1483", 1483)
        lblConfiguration.Text = Translations.Tr("1484", 1484)
        ' The inner lookup's result is used as the key for the outer lookup. The same applies to
        ' the other nested Tr calls.
        Label2.Text = Translations.Tr(Translations.Tr("1485", 1485), 1485)
        lblBandwidth.Text = Translations.Tr("1486", 1486)
        Label3.Text = Translations.Tr("1487", 1487)
        lblDepth.Text = Translations.Tr("1488", 1488)
        lblAgpSlots.Text = Translations.Tr("1489", 1489)
        Label4.Text = Translations.Tr("1490", 1490)
        Label12.Text = Translations.Tr(Translations.Tr("1491", 1491), 1491)
        Label21.Text = Translations.Tr("1492", 1492)
        Label22.Text = Translations.Tr("1493", 1493)
        Label38.Text = Translations.Tr("1494", 1494)
        grpVideo.Text = Translations.Tr("1495", 1495)
        Label39.Text = Translations.Tr("1496", 1496)
        lblAudioDisk.Text = Translations.Tr(Translations.Tr("1485", 1485), 1485)
        Label41.Text = Translations.Tr("1497", 1497)
        Label42.Text = Translations.Tr("1498", 1498)
        Label43.Text = Translations.Tr("1499", 1499)
        Label40.Text = Translations.Tr("1500", 1500)
        Label17.Text = Translations.Tr("1501", 1501)
        Label19.Text = Translations.Tr(Translations.Tr("1491", 1491), 1491)
        Label18.Text = Translations.Tr("1502", 1502)
        GroupControl1.Text = Translations.Tr("1503", 1503)
        Label20.Text = Translations.Tr("1504", 1504)
        Label32.Text = Translations.Tr("1505", 1505)
        Label33.Text = Translations.Tr("1506", 1506)
        Label30.Text = Translations.Tr("1507", 1507)
        Label26.Text = Translations.Tr("1508", 1508)
        Label24.Text = Translations.Tr("1509", 1509)
        Label31.Text = Translations.Tr("1510", 1510)
        Label23.Text = Translations.Tr("1511", 1511)
        Label27.Text = Translations.Tr("1512", 1512)
        Label37.Text = Translations.Tr("1513", 1513)
        Label28.Text = Translations.Tr("1514", 1514)
        Label29.Text = Translations.Tr("1515", 1515)
    End Sub

    Private Sub Preload()
        Try
            ' This path names no server, so it refers to the local machine and runs under the
            ' current user's credentials.
            Dim scope As New ManagementScope("\root\cimv2")
            Dim query As New ObjectQuery("SELECT * FROM Win32_OperatingSystem")
            Dim search As ManagementObjectSearcher = New ManagementObjectSearcher(scope, query)
            Dim queryCollection As ManagementObjectCollection = search.Get()

            ' Exit For at the end of the body means only the first operating system instance is
            ' read.
            For Each mo As ManagementObject In queryCollection
                ramFreePhysicalMemory.Text = Convert.ToString(mo("Manufacturer"))
                ramTotalVirtual.Text = Convert.ToString(mo(""))
                hdFreeWindowsDriveSpace.Text = Convert.ToString(mo(""))
                hdWindowsDriveSpace.Text = Convert.ToString(mo(""))
                ramAvailablePageFile.Text = Convert.ToString(mo(""))
                ramAvailablePhysical.Text = Convert.ToString(mo("TotalVisibleMemorySize"))
                ramAvailableVirtual.Text = Convert.ToString(mo("MaxNumberOfProcesses"))
                ' InstallDate is a CIM DATETIME string that begins yyyymmdd. The substrings turn
                ' that prefix into yyyy-mm-dd. A missing or short value throws here, and control
                ' jumps to the outer Catch.
                Dim s As String = DirectCast(mo("InstallDate"), String)
                s = s.Substring(0, 4) & "-" & s.Substring(4, 2) & "-" & s.Substring(6, 2)
                txtDate.Text = s
                ramTotalPageFileSpace.Text = Convert.ToString(mo("OSArchitecture"))
                ramFreeVirtualMemory.Text = Convert.ToString(mo("Caption"))
                txtOsInfo.Text = Convert.ToString(mo(""))
                ramTotalPhysical.Text = Convert.ToString(mo("Description"))
                Exit For
            Next

            query = New ObjectQuery("SELECT * FROM Win32_PhysicalMemory")
            search = New ManagementObjectSearcher(scope, query)
            queryCollection = search.Get()

            ' Only the first memory module returned is read. Other modules are ignored here.
            For Each m As ManagementObject In queryCollection
                txtSoundCard.Text = Convert.ToString(m("Manufacturer"))
                ' The suffix is appended as literal text and is not converted from any unit.
                ruChassis_Type.Text = Convert.ToString(m("")) & "Гц"
                ruChassis_Shape.Text = Convert.ToString(m("")) & "Гц"
                ruFan_BearingType.Text = Convert.ToString(m("Model"))
                ruFan_Width.Text = Convert.ToString(m("Model"))
                txtVideo2D.Text = Convert.ToString(m("Speed"))
                txtVideoMemory.Text = Convert.ToString(m(""))
                ruFan_AirFlow.Text = Convert.ToString(m("Model"))
                txtStreamSpeed.Text = Convert.ToString(m("Speed"))
                Exit For
            Next

            query = New ObjectQuery("")
            search = New ManagementObjectSearcher(scope, query)
            queryCollection = search.Get()
            ' The sum is held as ULong even though each item is converted to UInt32.
            ' Convert.ToUInt32 turns a null property into 0.
            Dim ram As ULong = 0

            For Each item As ManagementObject In queryCollection
                Try
                    ' A value that fails conversion is logged and left out of the sum, and the
                    ' loop moves to the next row.
                    ram += Convert.ToUInt32(item(""))
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next

            ' Integer division truncates. For example, 3,145,728 becomes 3072 and shows as
            ' "3072Kb".
            cnBaseBoard_Config.Text = Convert.ToString(ram \ 1024UL) & "Kb"

            query = New ObjectQuery("")
            search = New ManagementObjectSearcher(scope, query)
            queryCollection = search.Get()
            Dim mem As ULong = 0
            Dim size As ULong

            For Each item As ManagementObject In queryCollection
                Try
                    ' This uses UInt64, so single values above the 32-bit range are accepted.
                    size = Convert.ToUInt64(item(""))
                    mem += size
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next

            ' Dividing by 1024 twice truncates at each step. For example, 8,589,934,592 gives 8192
            ' and shows as "8192Mб".
            txtCasingType.Text = String.Concat(mem \ 1024UL \ 1024UL, "Mб")

            query = New ObjectQuery("SELECT * FROM Win32_ComputerSystem")
            search = New ManagementObjectSearcher(scope, query)
            queryCollection = search.Get()

            For Each mos As ManagementObject In queryCollection
                ' One Try covers every field. A failure stops the remaining assignments for this
                ' instance, but the fields already set keep their text.
                Try
                    ruBaseBoard_Depth.Text = Convert.ToString(mos(""))
                    txtPowerSupplies.Text = Convert.ToString(mos(""))
                    txtAgpSlots.Text = Convert.ToString(mos(""))
                    txtDustFilter.Text = Convert.ToString(mos(""))
                    txtBandwidth.Text = Convert.ToString(mos(""))
                    txtFans.Text = Convert.ToString(mos("Speed"))
                    txtMemoryCount.Text = Convert.ToString(mos(""))
                    ruCasingShape.Text = Convert.ToString(mos(""))
                    ruBaseBoard_Width.Text = Convert.ToString(mos(""))
                    ' The model text is passed through the pair lookup before it is shown.
                    ruBaseBoard_Color.Text = CheckNSearch(Convert.ToString(mos("Model")))
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
                Exit For
            Next

            ' Pending window messages are handled before the constructor goes on to styling.
            Application.DoEvents()

        Catch ex As Exception
            ' Fields set before the failure keep their values, and the later queries do not run.
            ErrorLogger.b(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The table holds key/replacement pairs: even indexes are keys and the next element is the
    ''' replacement. The match ignores case. For example, "24" returns "32".
    ''' </summary>
    Private Shared Function CheckNSearch(ByVal s As String) As String

        ' When Theme.d is False, the input is returned without any lookup.
        If Not Theme.d Then
            Return s
        End If

        Dim words As String() = New String(13) {"24", "32", "120", "512", "128", "128", "100", "256", "65536", "65536", "100", "200", "150", ""}

        Dim i As Integer = 0

        ' The bound stops before the last index, so words(i + 1) always exists. The index steps by
        ' 2, and the first matching pair wins.
        While i < words.Length - 1
            If words(i).ToLower() = s.ToLower() Then
                Return words(i + 1)
            Else
                i += 2
            End If
        End While

        ' Text that matches no key is returned as it was passed in.
        Return s
    End Function
#End Region
End Class
