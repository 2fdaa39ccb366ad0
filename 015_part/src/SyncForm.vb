' Shows two checkable lists, ShadowList and MainList, filled by a FileListPopulator, and writes
' each item's setting back through that populator when a clean command runs from the toolbar or
' the list's context menu. Loading and both clean commands go through
' WaitDialog.RunWaitDialogOnMain, which is handed ReloadLists, CleanAllItems or
' CleanSelectedItems. Checking an item rewrites its state column (sub-item 1) through the
' ItemCheck handlers, and CleanItems later reads that column back as the value to apply. After
' applying, CleanItems empties both lists and rebuilds them from the populator.
Imports System.Threading


Partial Public Class SyncForm
    Inherits CollapsiblePanel
    Implements IArrangeable

    ''' <summary>
    ''' One instance serves both jobs: PopulateLists fills the lists and ApplySetting receives each
    ''' setting name and value.
    ''' </summary>
    Private Populator As FileListPopulator
    ''' <summary>
    ''' Backing field of Busy; nothing shown here sets it, so it keeps its default False unless a
    ''' caller sets the property.
    ''' </summary>
    Dim _busy As Boolean
    Dim ListMenu As ContextMenuStrip

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Populator = New FileListPopulator
        ListMenu = New ContextMenuStrip
        ListMenu.ImageScalingSize = New Size(24, 24)
        ' The two entries reuse keys 1608 and 1780, the same keys as CleanAllButton and
        ' CleanSelectedButton, so menu and toolbar show matching captions and reach the same
        ' handlers through the adapter subs below.
        ListMenu.Items.Add(Translations.Tr("", 1608), ImageLoader.a(""), AddressOf CleanAllMenu_Click)
        ListMenu.Items.Add(Translations.Tr("", 1780), ImageLoader.a(""), AddressOf CleanSelectedMenu_Click)
        MainList.ContextMenuStrip = ListMenu
        ' Turns off bar customization and full-menu display for this form's bars.
        MainBarManager.AllowQuickCustomization = False
        MainBarManager.AllowCustomization = False
        MainBarManager.ShowFullMenus = False
        ' Sets the first captions; RefreshCaptions can be called again later to relabel the form.
        RefreshCaptions()
    End Sub


    ' ============
    ' RELOAD LANGUAGE
    ' ============
    Public Sub RefreshCaptions()
        ' LISTS
        MainNameColumn.Text = Translations.Tr("", 1787)
        ' Both lists use keys 1788, 1295 and 1789 for their size, info and count headers; only the
        ' name columns differ (1787 versus 1790).
        MainSizeColumn.Text = Translations.Tr(Translations.Tr("", 1788), 1788)
        MainInfoColumn.Text = Translations.Tr(Translations.Tr("", 1295), 1295)
        MainCountColumn.Text = Translations.Tr(Translations.Tr("", 1789), 1789)

        ShadowNameColumn.Text = Translations.Tr("", 1790)
        ShadowSizeColumn.Text = Translations.Tr(Translations.Tr("", 1788), 1788)
        ShadowInfoColumn.Text = Translations.Tr(Translations.Tr("", 1295), 1295)
        ShadowCountColumn.Text = Translations.Tr(Translations.Tr("", 1789), 1789)

        ' MENUS
        ActionsBar.BarName = Translations.Tr("", 1081)
        ' BarName and Text are set from the same key.
        ActionsBar.Text = Translations.Tr("", 1081)
        CleanAllButton.Caption = Translations.Tr("", 1608)
        CleanSelectedButton.Caption = Translations.Tr("", 1780)

        MainMenuBar.BarName = Translations.Tr("", 1252)
        MainMenuBar.Text = Translations.Tr("", 1252)
    End Sub


    ''' <summary>
    ''' Menu clicks arrive with plain EventArgs, so TryCast yields Nothing here; the clean handlers
    ''' never read e, so only the sender is forwarded.
    ''' </summary>
    Private Sub CleanAllMenu_Click(sender As Object, e As EventArgs)
        CleanAll_ItemClick(sender, TryCast(e, DevExpress.XtraBars.ItemClickEventArgs))
    End Sub
    Private Sub CleanSelectedMenu_Click(sender As Object, e As EventArgs)
        CleanSelected_ItemClick(sender, TryCast(e, DevExpress.XtraBars.ItemClickEventArgs))
    End Sub


    ' ================================
    ' LOAD LISTS
    ' =================================
    Public Sub StartSync() Implements IArrangeable.ArrangeItems
        ' ReloadLists does not clear the lists before filling them, unlike the rebuild at the end
        ' of CleanItems, which clears first.
        WaitDialog.RunWaitDialogOnMain(Translations.Tr("", 1781), AddressOf ReloadLists)
    End Sub

    ''' <summary>
    ''' Reported to IArrangeable as IsArranged; it only reads and writes _busy.
    ''' </summary>
    Public Property Busy As Boolean Implements IArrangeable.IsArranged
        Get
            Return _busy
        End Get
        Set(value As Boolean)
            _busy = value
        End Set
    End Property


    ' ============
    ' CLEAN ALL
    ' ============
    Private Sub CleanAll_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' A Yes/No confirmation comes first; any answer other than Yes does nothing.
        If MessageBox.Show(Translations.Tr("", 1782), Translations.Tr("", 1725), MessageBoxButtons.YesNo, _
        MessageBoxIcon.Question) = DialogResult.Yes Then
            WaitDialog.RunWaitDialogOnMain(Translations.Tr("", 1783), AddressOf CleanAllItems)
        End If
    End Sub


    ' ============
    ' CLEAN SELECTED
    ' ============
    Private Sub CleanSelected_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Runs without a confirmation and with empty dialog text.
        WaitDialog.RunWaitDialogOnMain("", AddressOf CleanSelectedItems)
    End Sub


    ' ============
    ' APPLY LIST ITEMS
    ' ============
    Private Sub CleanItems(ByVal mode As String)
        ' The first branch applies only items whose check box disagrees with the stored state in
        ' sub-item 4; the second applies the 1777 text to every item and unchecks it.
        If mode = "" Then
            For Each item As ListViewItem In ShadowList.Items
                ' Checked becomes "true" or "false" after ToLower, so sub-item 4 is compared as
                ' Boolean text: a checked item whose sub-item 4 is "False" gives "true" <> "false"
                ' and is applied, while "True" would be skipped. Sub-item 3 is the setting name
                ' and sub-item 1 the state text.
                If item.Checked.ToString().ToLower() <> item.SubItems(4).Text.ToLower() Then
                    StatusItem.Caption = item.SubItems(3).Text
                    ' DoEvents lets the new status caption paint before the call; the later
                    ' DoEvents keeps the form responsive on skipped items too.
                    Application.DoEvents()
                    Populator.ApplySetting(item.SubItems(3).Text, item.SubItems(1).Text)
                    ' The 100 ms pause runs only for applied items, so ten changed items add about
                    ' one second.
                    Thread.Sleep(100)
                End If
                Application.DoEvents()
            Next
            For Each item As ListViewItem In MainList.Items
                If item.Checked.ToString().ToLower() <> item.SubItems(4).Text.ToLower() Then
                    ' The row whose text equals key 1784 is not one named setting: it gets four
                    ' ApplySetting calls with an empty name, and its status shows key 1785 instead
                    ' of sub-item 3.
                    If item.Text = Translations.Tr(Translations.Tr("", 1784), 1784) Then
                        StatusItem.Caption = Translations.Tr(Translations.Tr("", 1785), 1785)
                        Application.DoEvents()
                        ' The checked case sends the same 1779 text that MainList_ItemCheck writes
                        ' into sub-item 1 when an item becomes checked; the unchecked case sends
                        ' the 1777 text.
                        If item.Checked Then
                            Populator.ApplySetting("", Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1779), 1779), 1779), 1779), 1779), 1779))
                            Populator.ApplySetting("", Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1779), 1779), 1779), 1779), 1779), 1779))
                            Populator.ApplySetting("", Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1779), 1779), 1779), 1779), 1779), 1779))
                            Populator.ApplySetting("", Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1779), 1779), 1779), 1779), 1779), 1779))
                        Else
                            Populator.ApplySetting("", Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1777), 1777), 1777), 1777), 1777), 1777), 1777), 1777), 1777))
                            Populator.ApplySetting("", Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1777), 1777), 1777), 1777), 1777), 1777), 1777), 1777), 1777))
                            Populator.ApplySetting("", Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1777), 1777), 1777), 1777), 1777), 1777), 1777), 1777), 1777))
                            Populator.ApplySetting("", Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1777), 1777), 1777), 1777), 1777), 1777), 1777), 1777), 1777))
                        End If
                    Else
                        StatusItem.Caption = item.SubItems(3).Text
                        Application.DoEvents()
                        Populator.ApplySetting(item.SubItems(3).Text, item.SubItems(1).Text)
                    End If
                    ' Like the shadow loop, the pause applies only to items that were applied.
                    Thread.Sleep(100)
                End If
                Application.DoEvents()
            Next
        Else
            ' Every shadow item is applied with the 1777 text regardless of its check box, then
            ' unchecked.
            For Each item As ListViewItem In ShadowList.Items
                StatusItem.Caption = item.SubItems(3).Text
                Application.DoEvents()
                Populator.ApplySetting(item.SubItems(3).Text, Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1777), 1777), 1777), 1777), 1777), 1777), 1777), 1777), 1777))
                item.Checked = False
                Application.DoEvents()
                Thread.Sleep(100)
            Next
            For Each item As ListViewItem In MainList.Items
                ' The special 1784 row gets the same four empty-name calls, here with the 1777
                ' text only.
                If item.Text = Translations.Tr(Translations.Tr("", 1784), 1784) Then
                    StatusItem.Caption = Translations.Tr(Translations.Tr("", 1785), 1785)
                    Application.DoEvents()
                    Populator.ApplySetting("", Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1777), 1777), 1777), 1777), 1777), 1777), 1777), 1777), 1777))
                    Populator.ApplySetting("", Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1777), 1777), 1777), 1777), 1777), 1777), 1777), 1777), 1777))
                    Populator.ApplySetting("", Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1777), 1777), 1777), 1777), 1777), 1777), 1777), 1777), 1777))
                    Populator.ApplySetting("", Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1777), 1777), 1777), 1777), 1777), 1777), 1777), 1777), 1777))
                Else
                    StatusItem.Caption = item.SubItems(3).Text
                    Application.DoEvents()
                    Populator.ApplySetting(item.SubItems(3).Text, Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1777), 1777), 1777), 1777), 1777), 1777), 1777), 1777), 1777))
                End If
                item.Checked = False
                Application.DoEvents()
                Thread.Sleep(100)
            Next
        End If
        ' After a fixed five-second wait both lists are emptied and refilled, so they show the
        ' state read after all changes.
        System.Threading.Thread.Sleep(5000)
        ShadowList.Items.Clear()
        MainList.Items.Clear()
        Populator.PopulateLists(ShadowList, MainList)
        ' Clears the last setting name from the status bar.
        StatusItem.Caption = ""
    End Sub

    ' update the state column of the checked list item
    Private Sub ShadowList_ItemCheck(sender As System.Object, e As System.Windows.Forms.ItemCheckEventArgs)
        ' ItemCheck fires before Checked changes, so Checked still holds the old state: an
        ' unchecked item is becoming checked and gets the 1779 text, a checked one gets the 1786
        ' text. CleanItems passes this sub-item 1 text to ApplySetting.
        If Not ShadowList.Items(e.Index).Checked Then
            ShadowList.Items(e.Index).SubItems(1).Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1779), 1779), 1779), 1779), 1779), 1779)
        Else
            ShadowList.Items(e.Index).SubItems(1).Text = Translations.Tr(Translations.Tr("", 1786), 1786)
        End If
    End Sub
    Private Sub MainList_ItemCheck(sender As System.Object, e As System.Windows.Forms.ItemCheckEventArgs)
        ' Same rule as ShadowList_ItemCheck, applied to MainList.
        If Not MainList.Items(e.Index).Checked Then
            MainList.Items(e.Index).SubItems(1).Text = Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("", 1779), 1779), 1779), 1779), 1779), 1779)
        Else
            MainList.Items(e.Index).SubItems(1).Text = Translations.Tr(Translations.Tr("", 1786), 1786)
        End If
    End Sub


    ''' <summary>
    ''' Wait-dialog callback for StartSync; it fills both lists in one call.
    ''' </summary>
    Private Sub ReloadLists()
        Populator.PopulateLists(ShadowList, MainList)
    End Sub

    ''' <summary>
    ''' Wait-dialog callback for CleanAll_ItemClick.
    ''' </summary>
    Private Sub CleanAllItems()
        CleanItems("")
    End Sub


    ''' <summary>
    ''' Wait-dialog callback for CleanSelected_ItemClick.
    ''' </summary>
    Private Sub CleanSelectedItems()
        CleanItems("")
    End Sub
End Class
