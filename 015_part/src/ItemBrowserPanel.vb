''' <summary>
''' A panel that fills the list view m_ilDefragmentator with a fixed set of rows, each with a
''' display name and an icon taken from RegistryStore. The user can change a row's icon or name,
''' reset it, and write the edits back. _Fill builds each row through _AddItem as a ten-column
''' record: display name, path, size key, custom icon file and index, default icon file and index,
''' priority, a column 8 value that every edit rewrites through al.c5(), and the original name.
''' Apply (ScheduleRefresh) fills the list and attaches the context menu under a wait dialog, and
''' rows exist only after that runs. Toolbar buttons and menu entries share the same handlers, which
''' change only the list until the save handler calls SaveChanges.
''' </summary>
Public Class ItemBrowserPanel
    Implements IToggleable

#Region "Variables"

    ''' <summary>
    ''' Context menu built by _CreateContextMenu and attached to the list view; its entries mirror
    ''' the five action buttons captioned in LocalizeCaptions.
    ''' </summary>
    Private m_cmsItems As ContextMenuStrip

    ''' <summary>
    ''' Backing field for the Loading property, exposed as IToggleable.Enabled; nothing else in this
    ''' class reads it.
    ''' </summary>
    Private m_bLoading As Boolean

#End Region

#Region "Constructor"
    ''' <summary>
    ''' The designer controls exist only after InitializeComponent, so the skin, the bar manager
    ''' settings and the captions are applied after it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.m_bacDefragmentation.LookAndFeel.SkinName = ksg.gw.gd

        ' Turns off the bar manager's run-time customization options so the bar layout stays as
        ' designed.
        Me.m_bmDefragmentation.AllowQuickCustomization = False
        Me.m_bmDefragmentation.AllowCustomization = False
        Me.m_bmDefragmentation.ShowFullMenus = False

        ' Captions are set once here; LocalizeCaptions is public so it can be called again to
        ' re-apply them.
        LocalizeCaptions()

    End Sub
#End Region

#Region "Localizable"

    ''' <summary>
    ''' Sets bar names and button captions from Translations.Tr string ids; the action ids 1565,
    ''' 1563, 1566, 1567 and 1568 are reused by _CreateContextMenu so the menu entries read the same
    ''' as the buttons.
    ''' </summary>
    Public Sub LocalizeCaptions()

        Me.m_brDefInput.BarName = Translations.Tr(Translations.Tr(ksg.gw.cv, 1081), 1081)
        Me.m_brDefInput.Text = Translations.Tr(Translations.Tr(ksg.gw.cv, 1081), 1081)

        Me.m_bbiAnalyze.Caption = Translations.Tr(ksg.gw.cv, 1565)

        Me.m_bbiDefrag.Caption = Translations.Tr(ksg.gw.cv, 1563)

        Me.m_bbiReports.Caption = Translations.Tr(ksg.gw.cv, 1566)

        Me.m_bbiDefragOption.Caption = Translations.Tr(ksg.gw.cv, 1567)

        Me.m_bbiAddDefrag.Caption = Translations.Tr(ksg.gw.cv, 1568)

        Me.m_brMainMenu.BarName = Translations.Tr(Translations.Tr(ksg.gw.cv, 1252), 1252)
        Me.m_brMainMenu.Text = Translations.Tr(Translations.Tr(ksg.gw.cv, 1252), 1252)

        Me.m_bbiBack.Caption = Translations.Tr(ksg.gw.cv, 1607)

    End Sub

    ''' <summary>
    ''' Runs _CreateContextMenu inside WaitDialog.ShowWaitDialog; calling it again appends another
    ''' full set of rows, because _Fill does not clear the list.
    ''' </summary>
    Public Sub ScheduleRefresh() Implements IToggleable.Apply
        WaitDialog.ShowWaitDialog(Translations.Tr(ksg.gw.cv, 1564), New MethodInvoker(AddressOf _CreateContextMenu))

    End Sub

#End Region
#Region "Private methods"
    ''' <summary>
    ''' Adds the rows in a fixed order through _AddItem. Handlers address rows 5 and 6 by index, so
    ''' inserting or reordering rows above them breaks the paired renaming. Each call passes either
    ''' the path or the size argument as an empty string, which decides which registry lookup
    ''' _AddItem uses.
    ''' </summary>
    Private Sub _Fill()
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1153), "", al.c5(), al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1569), al.c5(), "", al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1115), al.c5(), "", al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1570), al.c5(), "", al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(Translations.Tr(ksg.gw.cv, 1109), 1109), al.c5(), "", al.c5(), al.c5(), "", al.c5())
        ' Rows 5 and 6 share a base name and differ only in priority (ids 1602 and 1604);
        ' _ResetItem and the rename handler keep their texts in step.
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(Translations.Tr(ksg.gw.cv, 1571), 1571), al.c5(), "", al.c5(), al.c5(), Translations.Tr(Translations.Tr(Translations.Tr(ksg.gw.cv, 1602), 1602), 1602), al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(Translations.Tr(ksg.gw.cv, 1571), 1571), al.c5(), "", al.c5(), al.c5(), Translations.Tr(Translations.Tr(Translations.Tr(ksg.gw.cv, 1604), 1604), 1604), al.c5())
        ' Application.DoEvents between batches lets the wait dialog and the UI process messages
        ' while the list is filling.
        Application.DoEvents()
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1572), "", al.c5(), al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1573), "", al.c5(), al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1574), "", al.c5(), al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1575), "", al.c5(), al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1576), "", al.c5(), al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1577), "", al.c5(), al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1578), "", al.c5(), al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1579), "", al.c5(), al.c5(), al.c5(), "", al.c5())
        Application.DoEvents()
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1580), "", al.c5(), al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1581), "", al.c5(), al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1582), "", al.c5(), al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1583), al.c5(), "", al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1123), al.c5(), "", al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1584), al.c5(), "", al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1585), al.c5(), "", al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1586), al.c5(), "", al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1587), al.c5(), "", al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1588), al.c5(), "", al.c5(), al.c5(), "", al.c5())
        Application.DoEvents()
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1589), al.c5(), "", al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1590), al.c5(), "", al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1591), al.c5(), "", al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1592), al.c5(), "", al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1593), al.c5(), "", al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1594), al.c5(), "", al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1595), al.c5(), "", al.c5(), al.c5(), "", al.c5())
        Application.DoEvents()
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(Translations.Tr(ksg.gw.cv, 1109), 1109), "", al.c5(), al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1596), "", al.c5(), al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1597), "", al.c5(), al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1598), "", al.c5(), al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1599), "", al.c5(), al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1600), "", al.c5(), al.c5(), al.c5(), "", al.c5())
        _AddItem(m_ilDefragmentator, m_ilLargeImageList, Translations.Tr(ksg.gw.cv, 1601), "", al.c5(), al.c5(), al.c5(), "", al.c5())
        Application.DoEvents()
        ' Selects the first row so that the handlers reading SelectedItems(0) have a row to act on
        ' right after filling.
        m_ilDefragmentator.Items(0).Selected = True
    End Sub

    ''' <summary>
    ''' Builds one ten-column row and its icon. Columns: 0 display name, 1 path, 2 size key, 3 and 4
    ''' custom icon file and index, 5 and 6 default icon file and index (from appModified and
    ''' appPercentComplete), 7 priority, 8 marker, 9 original name. Every other method indexes
    ''' SubItems by these positions.
    ''' </summary>
    Private Shared Sub _AddItem(ByVal AppLV As ListView, ByVal appIl As ImageList, ByVal appName As String, ByVal appPath As String, ByVal appSize As String, ByVal appModified As String, ByVal appPercentComplete As String, ByVal appPriority As String, ByVal appType As String)

        Dim iconItem As Icon
        Dim volLvItem As ListViewItem

        Dim target(9) As String
        Dim reportsTarget(1) As String

        ' A stored name read by ReadUserDefault(appPath) replaces appName; the registry is read
        ' twice, and a Nothing result falls back to appName.
        If appPath <> "" AndAlso RegistryStore.ReadUserDefault(appPath) <> "" Then
            target(0) = RegistryStore.ReadUserDefault(appPath)
            If target(0) Is Nothing Then
                target(0) = appName
            End If
        Else
            target(0) = appName
        End If

        ' Priority ids 1602 and 1604 append suffix 1603 or 1605 to the name. SaveChanges and the
        ' rename handler strip it again by keeping the text before the first '(' for any row with
        ' a priority, which assumes the suffix starts there.
        If appPriority = Translations.Tr(Translations.Tr(Translations.Tr(ksg.gw.cv, 1602), 1602), 1602) Then
            target(0) = target(0) & Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(ksg.gw.cv, 1603), 1603), 1603), 1603), 1603)
        ElseIf appPriority = Translations.Tr(Translations.Tr(Translations.Tr(ksg.gw.cv, 1604), 1604), 1604) Then
            target(0) = target(0) & Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(ksg.gw.cv, 1605), 1605), 1605), 1605), 1605)
        End If

        target(1) = appPath
        target(2) = appSize
        target(5) = appModified
        target(6) = appPercentComplete
        target(7) = appPriority
        target(8) = al.c5()
        target(9) = appName

        ' The size key takes precedence: EnumerateMachineValues(appSize) when it is set, else
        ' GetPathValues(priority, path), and the result's two slots become the custom icon file
        ' and index. With both keys empty the initial two-slot array stays; its Nothing slots
        ' compare equal to an empty string in VB, so the default icon is used.
        If appSize <> "" Then
            reportsTarget = RegistryStore.EnumerateMachineValues(appSize)
        ElseIf appPath <> "" Then
            reportsTarget = RegistryStore.GetPathValues(appPriority, appPath)
        End If

        If reportsTarget IsNot Nothing Then
            target(3) = reportsTarget(0)
            target(4) = reportsTarget(1)
        Else
            target(3) = ""
            target(4) = ""
        End If

        volLvItem = New ListViewItem(target)

        ' The custom icon wins when column 3 is non-empty; Convert.ToInt32 parses the matching
        ' index column, so a non-numeric index throws out of _AddItem.
        If target(3) <> "" Then
            iconItem = IconProvider.a(target(3), Convert.ToInt32(target(4)))
        Else
            iconItem = IconProvider.a(appModified, Convert.ToInt32(appPercentComplete))
        End If

        ' Images are only ever appended, so the new icon's index is Count - 1 at the moment it is
        ' added; with no icon returned, the row has no image.
        If iconItem IsNot Nothing Then
            appIl.Images.Add(iconItem)
            volLvItem.ImageIndex = appIl.Images.Count - 1
        End If

        AppLV.Items.Add(volLvItem)

    End Sub

    ''' <summary>
    ''' Writes each marked row back through RegistryStore. The base name is the display text, cut
    ''' before the first '(' when a priority is set. A custom icon is saved with SaveUserValue;
    ''' otherwise its setting is deleted. A name that differs from column 9 is saved with
    ''' SaveUserDefault; otherwise the user key for the path is deleted.
    ''' </summary>
    Private Shared Sub SaveChanges(ByVal appListView As ListView)

        Dim defragmentationListView As ListViewItem
        Dim appCurrent As String

        For Each defragmentationListView In appListView.Items

            ' Only rows whose column 8 equals al.c5() are written; all other rows are skipped
            ' entirely.
            If defragmentationListView.SubItems(8).Text = al.c5() Then

                If defragmentationListView.SubItems(7).Text <> "" Then
                    appCurrent = defragmentationListView.Text.Split("("c)(0)
                Else
                    appCurrent = defragmentationListView.Text
                End If

                If defragmentationListView.SubItems(3).Text <> "" Then
                    RegistryStore.SaveUserValue(appCurrent, defragmentationListView.SubItems(1).Text, defragmentationListView.SubItems(2).Text, defragmentationListView.SubItems(7).Text, defragmentationListView.SubItems(3).Text, defragmentationListView.SubItems(4).Text)
                End If

                ' The comparison uses column 9, the appName given at creation, not a name loaded
                ' from the registry. For example, a row created as X but shown as Y from a stored
                ' default keeps Y saved, while renaming it back to X deletes the key.
                If appCurrent <> defragmentationListView.SubItems(9).Text Then
                    RegistryStore.SaveUserDefault(defragmentationListView.SubItems(1).Text, appCurrent)
                End If

                If defragmentationListView.SubItems(3).Text = "" Then
                    RegistryStore.DeleteSetting(defragmentationListView.SubItems(1).Text, defragmentationListView.SubItems(2).Text, defragmentationListView.SubItems(7).Text)
                End If

                If appCurrent = defragmentationListView.SubItems(9).Text Then
                    RegistryStore.DeleteUserKey(defragmentationListView.SubItems(1).Text)
                End If

                defragmentationListView.SubItems(8).Text = al.c5()
            End If

        Next

    End Sub

    ''' <summary>
    ''' Restores a row to its defaults: reloads the icon from columns 5 and 6, clears the custom
    ''' icon columns, rebuilds the text from the original name in column 9 plus any priority suffix,
    ''' and rewrites column 8 as the other edits do.
    ''' </summary>
    Private Sub _ResetItem(ByVal item As ListViewItem, ByVal imageList As ImageList)

        Dim iconItem As Icon

        ' Convert.ToInt32 on column 6 throws if the default index is not numeric, and neither
        ' caller catches it.
        iconItem = IconProvider.a(item.SubItems(5).Text, Convert.ToInt32(item.SubItems(6).Text))
        imageList.Images.Add(iconItem)
        Application.DoEvents()
        ' Clearing ImageIndex to -1 before setting the new index, with DoEvents in between, makes
        ' the list view drop and repaint the row's image.
        item.ImageIndex = -1
        Application.DoEvents()
        item.ImageIndex = imageList.Images.Count - 1
        item.SubItems(3).Text = ""
        item.SubItems(4).Text = ""

        ' Keeps the pair in step: resetting row 5 (priority 1602) also renames row 6 to the same
        ' base with suffix 1605, and resetting row 6 renames row 5 with suffix 1603.
        If item.SubItems(7).Text = Translations.Tr(Translations.Tr(Translations.Tr(ksg.gw.cv, 1602), 1602), 1602) Then
            item.Text = item.SubItems(9).Text & Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(ksg.gw.cv, 1603), 1603), 1603), 1603), 1603)
            m_ilDefragmentator.Items(6).Text = item.SubItems(9).Text & Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(ksg.gw.cv, 1605), 1605), 1605), 1605), 1605)
        ElseIf item.SubItems(7).Text = Translations.Tr(Translations.Tr(Translations.Tr(ksg.gw.cv, 1604), 1604), 1604) Then
            item.Text = item.SubItems(9).Text & Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(ksg.gw.cv, 1605), 1605), 1605), 1605), 1605)
            m_ilDefragmentator.Items(5).Text = item.SubItems(9).Text & Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(ksg.gw.cv, 1603), 1603), 1603), 1603), 1603)
        Else
            item.Text = item.SubItems(9).Text
        End If

        item.SubItems(8).Text = al.c5()

    End Sub

    ''' <summary>
    ''' Fills the list, then builds the context menu; ScheduleRefresh runs it under the wait dialog.
    ''' Each entry reuses a bar button's caption and click handler; the handlers read neither sender
    ''' nor e, so they serve both.
    ''' </summary>
    Private Sub _CreateContextMenu()
        Me._Fill()

        Me.m_cmsItems = New ContextMenuStrip()
        ' Sets the size at which the menu shows the images from ImageLoader.a.
        Me.m_cmsItems.ImageScalingSize = New Size(24, 24)
        Me.m_cmsItems.Items.Add(Translations.Tr(ksg.gw.cv, 1565), _
           ImageLoader.a(al.c5()), AddressOf Me.m_bbiAnalyze_ItemClick)
        Me.m_cmsItems.Items.Add(Translations.Tr(ksg.gw.cv, 1563), _
           ImageLoader.a(al.c5()), AddressOf Me.m_bbiDefrag_ItemClick)
        Me.m_cmsItems.Items.Add(Translations.Tr(ksg.gw.cv, 1566), _
           ImageLoader.a(al.c5()), AddressOf Me.m_bbiReports_ItemClick)
        Me.m_cmsItems.Items.Add(Translations.Tr(ksg.gw.cv, 1567), _
           ImageLoader.a(al.c5()), AddressOf Me.m_bbiDefragOption_ItemClick)
        Me.m_cmsItems.Items.Add(Translations.Tr(ksg.gw.cv, 1568), _
           ImageLoader.a(al.c5()), AddressOf Me.m_bbiAddDefrag_ItemClick)

        ' Attaching replaces any menu set by an earlier call.
        Me.m_ilDefragmentator.ContextMenuStrip = Me.m_cmsItems
    End Sub
#End Region

#Region "Implements IToggleable"
    ''' <summary>
    ''' Exposes m_bLoading as IToggleable.Enabled; getting or setting it has no other effect in this
    ''' class.
    ''' </summary>
    Public Property Loading() As Boolean Implements IToggleable.Enabled
        Get
            Return Me.m_bLoading
        End Get
        Set(ByVal Value As Boolean)
            Me.m_bLoading = Value
        End Set
    End Property

#End Region

#Region "Properties"
    ''' <summary>
    ''' Private aliases for the list view and its image list, used by the handlers.
    ''' </summary>
    Private ReadOnly Property ItemList() As System.Windows.Forms.ListView
        Get
            Return Me.m_ilDefragmentator
        End Get
    End Property

    Private ReadOnly Property ItemImages() As System.Windows.Forms.ImageList
        Get
            Return Me.m_ilLargeImageList
        End Get
    End Property

#End Region

#Region "Event handlers"
    ''' <summary>
    ''' Lets the user choose a new icon for the selected row. The current file and index (custom
    ''' columns 3 and 4, else defaults 5 and 6) seed a StringBuilder that is passed with the window
    ''' handle to IconProvider.a. A non-zero result counts as a choice, read back from the buffer. A
    ''' changed choice is written to columns 3 and 4 and shown; choosing the default pair again
    ''' rewrites column 8.
    ''' </summary>
    Private Sub m_bbiAnalyze_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim sIconIndex As String
        Dim iIconIndex As Integer
        Dim iResult As Integer
        Dim sSelectedFile As String
        Dim newIcon As Icon
        Dim listviewIcons As ListView
        Dim imageListIcons As ImageList
        Dim sIconFile As String
        Dim sbIconFile As System.Text.StringBuilder

        Try
            listviewIcons = ItemList
            imageListIcons = ItemImages
            ' With no selection, SelectedItems(0) throws; the empty Catch at the end turns that,
            ' and any parse failure, into a silent no-op.
            sIconFile = listviewIcons.SelectedItems(0).SubItems(3).Text
            If sIconFile = "" Then
                sIconFile = listviewIcons.SelectedItems(0).SubItems(5).Text
            End If

            sIconIndex = listviewIcons.SelectedItems(0).SubItems(4).Text
            If sIconIndex = "" Then
                sIconIndex = listviewIcons.SelectedItems(0).SubItems(6).Text
            End If

            iIconIndex = Convert.ToInt32(sIconIndex)
            ' The buffer starts with the current file, and its capacity, 500, is passed as the
            ' third argument.
            sbIconFile = New System.Text.StringBuilder(sIconFile, 500)
            iResult = IconProvider.a(Me.Handle, sbIconFile, sbIconFile.Capacity, iIconIndex)
            sSelectedFile = sbIconFile.ToString()
            sIconFile = sbIconFile.ToString()

            With listviewIcons
                If iResult <> 0 Then
                    newIcon = IconProvider.a(sIconFile, iIconIndex)

                    ' Compares the choice against the pair currently shown: the defaults when no
                    ' custom icon exists, else the custom pair. For example, file F with index 3
                    ' against a custom F,2 counts as a change.
                    If .SelectedItems(0).SubItems(3).Text = "" Then
                        If .SelectedItems(0).SubItems(5).Text <> sSelectedFile Or .SelectedItems(0).SubItems(6).Text <> Convert.ToString(iIconIndex) Then
                            .SelectedItems(0).SubItems(8).Text = al.c5()
                        End If
                    Else
                        If .SelectedItems(0).SubItems(3).Text <> sSelectedFile Or .SelectedItems(0).SubItems(4).Text <> Convert.ToString(iIconIndex) Then
                            .SelectedItems(0).SubItems(8).Text = al.c5()
                        End If
                    End If

                    ' The icon is swapped only when column 8 matches al.c5(); the image is
                    ' appended and the -1 step repaints the row, as in _ResetItem.
                    If .SelectedItems(0).SubItems(8).Text = al.c5() Then
                        .SelectedItems(0).SubItems(3).Text = sSelectedFile
                        .SelectedItems(0).SubItems(4).Text = Convert.ToString(iIconIndex)
                        imageListIcons.Images.Add(newIcon)
                        Application.DoEvents()
                        .SelectedItems(0).ImageIndex = -1
                        Application.DoEvents()
                        .SelectedItems(0).ImageIndex = imageListIcons.Images.Count - 1
                    End If

                    ' When the custom pair now equals the default pair, column 8 is rewritten.
                    If .SelectedItems(0).SubItems(3).Text = .SelectedItems(0).SubItems(5).Text And .SelectedItems(0).SubItems(4).Text = .SelectedItems(0).SubItems(6).Text Then
                        .SelectedItems(0).SubItems(8).Text = al.c5()
                    End If
                End If
            End With
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Renames the selected row through EditForm. The dialog's c text starts as the base name (text
    ''' before the first '(' when the row has a priority) and is applied only on DialogResult.Yes.
    ''' Rows 5 and 6 are renamed together with their own suffixes, and column 8 is rewritten even
    ''' when the priority matches neither id.
    ''' </summary>
    Private Sub m_bbiDefrag_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim listviewDefrag As ListView
        Dim _name As String
        Dim editDialog As EditForm

        listviewDefrag = ItemList
        Try

            If listviewDefrag.SelectedItems(0).SubItems(7).Text = "" Then
                _name = listviewDefrag.SelectedItems(0).Text
            Else
                _name = listviewDefrag.SelectedItems(0).Text.Split("("c)(0)
            End If

            editDialog = New EditForm()
            editDialog.c.Text = _name

            If editDialog.ShowDialog() = DialogResult.Yes Then

                If listviewDefrag.SelectedItems(0).SubItems(7).Text = "" Then
                    listviewDefrag.SelectedItems(0).Text = editDialog.c.Text
                ElseIf listviewDefrag.SelectedItems(0).SubItems(7).Text = Translations.Tr(Translations.Tr(Translations.Tr(ksg.gw.cv, 1602), 1602), 1602) Then
                    listviewDefrag.SelectedItems(0).Text = editDialog.c.Text & Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(ksg.gw.cv, 1603), 1603), 1603), 1603), 1603)
                    m_ilDefragmentator.Items(6).Text = editDialog.c.Text & Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(ksg.gw.cv, 1605), 1605), 1605), 1605), 1605)
                ElseIf listviewDefrag.SelectedItems(0).SubItems(7).Text = Translations.Tr(Translations.Tr(Translations.Tr(ksg.gw.cv, 1604), 1604), 1604) Then
                    listviewDefrag.SelectedItems(0).Text = editDialog.c.Text & Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(ksg.gw.cv, 1605), 1605), 1605), 1605), 1605)
                    m_ilDefragmentator.Items(5).Text = editDialog.c.Text & Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(ksg.gw.cv, 1603), 1603), 1603), 1603), 1603)
                End If

                listviewDefrag.SelectedItems(0).SubItems(8).Text = al.c5()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Resets the selected row. A selection is required, since SelectedItems(0) raises
    ''' ArgumentOutOfRangeException when none exists and nothing catches it here.
    ''' </summary>
    Private Sub m_bbiReports_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Me._ResetItem(m_ilDefragmentator.SelectedItems(0), Me.ItemImages)
    End Sub

    ''' <summary>
    ''' Resets every row; each reset appends one image, so n rows add n images to the image list.
    ''' </summary>
    Private Sub m_bbiDefragOption_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim listviewDefrag As ListView
        Dim listListViewItem As System.Windows.Forms.ListViewItem

        listviewDefrag = ItemList
        For Each listListViewItem In listviewDefrag.Items
            Me._ResetItem(listListViewItem, Me.ItemImages)
        Next

    End Sub

    ''' <summary>
    ''' Saves the marked rows, then asks with message 1606; only a Yes answer passes the
    ''' RestartExplorer action to AppActions.a.
    ''' </summary>
    Private Sub m_bbiAddDefrag_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        SaveChanges(m_ilDefragmentator)

        If MessageService.d(Translations.Tr(ksg.gw.cv, 1606)) = DialogResult.Yes Then
            AppActions.a(AppActions.a.RestartExplorer)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list by clearing the rows and calling _Fill, which discards unsaved edits. The
    ''' image list is not cleared, so earlier icons stay and new ones are appended after them.
    ''' </summary>
    Private Sub m_bbiBack_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        m_ilDefragmentator.Items.Clear()
        Me._Fill()
    End Sub

    ''' <summary>
    ''' Starts m_iFillTimer; the loading work happens in its Tick handler.
    ''' </summary>
    Private Sub m_bbiLoad_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Me.m_iFillTimer.Enabled = True
    End Sub

    Private Sub m_iFillTimer_Tick(ByVal sender As Object, ByVal e As EventArgs)

        ' Disposing the timer first stops it, so the load runs only once for this timer.
        Me.m_iFillTimer.Dispose()

        Me.Cursor = Cursors.WaitCursor

        ' The wait cursor is shown around ShellRegistry.LoadShellHandlers, which gets the same
        ' list view and image list that _Fill uses.
        ShellRegistry.LoadShellHandlers(m_ilDefragmentator, m_ilLargeImageList)

        Me.Cursor = Cursors.Default
    End Sub
#End Region

End Class
