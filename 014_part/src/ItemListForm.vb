' Shows a fixed set of entries in a list view, each with an editable display name and icon, and
' writes the edits through ItemStore. Every row carries ten text columns: shown text, key, path,
' current icon file and index, default icon file and index, kind, a flag, and the unsuffixed
' original name, and every handler works through these positions. RunBackgroundLoad runs BuildList
' behind a wait dialog; BuildList fills the rows through AddItem and attaches a context menu whose
' entries forward to the toolbar handlers. Rename, change icon and restore edit only the rows and
' the shared image list, and nothing reaches ItemStore until apply runs SaveItems. Rows 5 and 6
' form a pair whose names rename and restore keep in step.
Imports System.Text
Imports DevExpress.XtraBars

Partial Class ItemListForm
    Implements IArrangeable

    ''' <summary>
    ''' Context menu built in BuildList and assigned to the list view; the field keeps the
    ''' reference.
    ''' </summary>
    Private ctx As ContextMenuStrip

    ''' <summary>
    ''' Backing value for IsBusy3; only that property reads or writes it in this file.
    ''' </summary>
    Private _busy As Boolean

    Public Sub New()
        InitializeComponent()
        Me.barAndDockingController1.LookAndFeel.SkinName = ""
        ' Locks the toolbar layout: quick customization, customization and full menus are all
        ' turned off.
        Me.barManager1.AllowQuickCustomization = False
        Me.barManager1.AllowCustomization = False
        Me.barManager1.ShowFullMenus = False
    End Sub

    ''' <summary>
    ''' Implements the interface's arrange call by passing BuildList to WaitDialog with a localized
    ''' caption, so the list and its menu are built while the wait dialog is shown.
    ''' </summary>
    Public Sub RunBackgroundLoad() Implements IArrangeable.ArrangeItems
        WaitDialog.RunWaitDialogOnMain(Localizator.SG.Get(1564, ""),
            New MethodInvoker(AddressOf Me.BuildList))
    End Sub

    ''' <summary>
    ''' These adapters let ContextMenuStrip clicks reuse the toolbar handlers. A plain EventArgs is
    ''' not an ItemClickEventArgs, so TryCast passes Nothing, and none of the target handlers reads
    ''' e.
    ''' </summary>
    Private Sub ApplyMenuClick(sender As Object, e As EventArgs)
        Me.bApply_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub RestoreAllMenuClick(sender As Object, e As EventArgs)
        Me.bRestoreAll_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub RestoreMenuClick(sender As Object, e As EventArgs)
        Me.bRestore_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub RenameMenuClick(sender As Object, e As EventArgs)
        Me.bRename_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub ChangeIconMenuClick(sender As Object, e As EventArgs)
        Me.bChangeIcon_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    ''' <summary>
    ''' Adds 39 rows in a fixed order, and positions matter because rename and restore write to rows
    ''' 5 and 6 directly. The DoEvents calls between batches let the UI handle pending messages
    ''' during the fill. No row here passes a key or path, so AddItem takes each name from the
    ''' itemName argument.
    ''' </summary>
    Private Sub FillList()
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1153, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1569, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1115, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1570, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1109, Localizator.SG.Get(1109, "")), "", "", "", "", "", "")
        ' Rows 5 and 6 get the same base text but carry the two kinds whose suffixes AddItem
        ' appends. The Items(5) and Items(6) writes in rename and restore depend on this pairing.
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1571, Localizator.SG.Get(1571, "")), "", "", "", "", Localizator.SG.Get(1602, Localizator.SG.Get(1602, Localizator.SG.Get(1602, ""))), "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1571, Localizator.SG.Get(1571, "")), "", "", "", "", Localizator.SG.Get(1604, Localizator.SG.Get(1604, Localizator.SG.Get(1604, ""))), "")
        Application.DoEvents()
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1572, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1573, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1574, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1575, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1576, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1577, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1578, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1579, ""), "", "", "", "", "", "")
        Application.DoEvents()
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1580, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1581, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1582, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1583, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1123, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1584, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1585, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1586, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1587, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1588, ""), "", "", "", "", "", "")
        Application.DoEvents()
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1589, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1590, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1591, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1592, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1593, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1594, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1595, ""), "", "", "", "", "", "")
        Application.DoEvents()
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1109, Localizator.SG.Get(1109, "")), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1596, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1597, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1598, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1599, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1600, ""), "", "", "", "", "", "")
        AddItem(Me.lv, Me.imlIcons, Localizator.SG.Get(1601, ""), "", "", "", "", "", "")
        Application.DoEvents()
        ' Preselects the first row so the handlers that read SelectedItems(0) have a target; this
        ' needs at least one row.
        Me.lv.Items(0).Selected = True
    End Sub

    ''' <summary>
    ''' Builds one row and its image. Column 9 keeps itemName without any suffix so restore and save
    ''' can compare against it, and column 8 starts at "0".
    ''' </summary>
    Private Shared Sub AddItem(ByVal list As ListView, ByVal images As ImageList, ByVal itemName As String, ByVal itemKey As String, ByVal itemPath As String, ByVal defaultIconFile As String, ByVal defaultIconIndex As String, ByVal itemKind As String, ByVal itemTag As String)
        Dim itemIcon As Drawing.Icon
        Dim lvi As ListViewItem
        ' Ten slots, indices 0 to 9; slots never assigned stay Nothing.
        Dim lvValues(9) As String
        ' Starts as two Nothing entries. When neither a path nor a key is given it stays that way,
        ' not Nothing, so columns 3 and 4 get Nothing. VB string comparison treats Nothing like
        ' "", which sends the icon lookup below to the defaults.
        Dim iconInfo(1) As String

        ' A stored name wins over itemName only when the key is non-empty and the store returns
        ' non-empty text.
        If itemKey <> "" AndAlso ItemStore.GetName(itemKey) <> "" Then
            lvValues(0) = ItemStore.GetName(itemKey)
            If lvValues(0) Is Nothing Then
                lvValues(0) = itemName
            End If
        Else
            lvValues(0) = itemName
        End If

        ' The kind selects one of two localized suffixes for the shown text; any other kind gets
        ' no suffix.
        If itemKind = Localizator.SG.Get(1602, Localizator.SG.Get(1602, Localizator.SG.Get(1602, ""))) Then
            lvValues(0) = lvValues(0) & Localizator.SG.Get(1603, Localizator.SG.Get(1603, Localizator.SG.Get(1603, Localizator.SG.Get(1603, Localizator.SG.Get(1603, "")))))
        ElseIf itemKind = Localizator.SG.Get(1604, Localizator.SG.Get(1604, Localizator.SG.Get(1604, ""))) Then
            lvValues(0) = lvValues(0) & Localizator.SG.Get(1605, Localizator.SG.Get(1605, Localizator.SG.Get(1605, Localizator.SG.Get(1605, Localizator.SG.Get(1605, "")))))
        End If

        lvValues(1) = itemKey
        lvValues(2) = itemPath
        lvValues(5) = defaultIconFile
        lvValues(6) = defaultIconIndex
        lvValues(7) = itemKind
        lvValues(8) = "0"
        lvValues(9) = itemName

        ' A path takes precedence over a key for the current icon. Each lookup yields a file and
        ' index pair, or Nothing, which leaves columns 3 and 4 empty.
        If itemPath <> "" Then
            iconInfo = ItemStore.GetIconFromPath(itemPath)
        ElseIf itemKey <> "" Then
            iconInfo = ItemStore.GetIcon(itemKind, itemKey)
        End If

        If iconInfo IsNot Nothing Then
            lvValues(3) = iconInfo(0)
            lvValues(4) = iconInfo(1)
        Else
            lvValues(3) = ""
            lvValues(4) = ""
        End If

        lvi = New ListViewItem(lvValues)

        ' A current icon file in column 3 wins; otherwise the default file and index from the
        ' arguments are used, with the index text converted by Convert.ToInt32.
        If lvValues(3) <> "" Then
            itemIcon = ShellIcons.GetIconFromFile(lvValues(3), Convert.ToInt32(lvValues(4)))
        Else
            itemIcon = ShellIcons.GetIconFromFile(defaultIconFile, Convert.ToInt32(defaultIconIndex))
        End If

        ' Images are only ever appended, so the new icon sits at Count - 1 and earlier rows'
        ' indices stay valid. With no icon, the row keeps its default ImageIndex.
        If itemIcon IsNot Nothing Then
            images.Images.Add(itemIcon)
            lvi.ImageIndex = images.Images.Count - 1
        End If

        list.Items.Add(lvi)
    End Sub

    Private Sub bChangeIcon_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bChangeIcon.ItemClick
        ' Any exception, including the one SelectedItems(0) raises when nothing is selected, ends
        ' the handler silently.
        Try
            Dim list As ListView = ItemsList
            Dim images As ImageList = Icons
            Dim itemIcon As Drawing.Icon
            ' The picker is seeded with the row's current icon, falling back to the defaults in
            ' columns 5 and 6 when columns 3 and 4 are empty.
            Dim iconFile As String = list.SelectedItems(0).SubItems(3).Text
            If iconFile = "" Then
                iconFile = list.SelectedItems(0).SubItems(5).Text
            End If
            Dim iconIndexText As String = list.SelectedItems(0).SubItems(4).Text
            If iconIndexText = "" Then
                iconIndexText = list.SelectedItems(0).SubItems(6).Text
            End If
            Dim iconIndex As Integer = Convert.ToInt32(iconIndexText)
            ' The picker writes the chosen file into this buffer, and its capacity of 500 is
            ' passed as the buffer size.
            Dim buffer As New StringBuilder(iconFile, 500)
            Dim result As Integer = PickIconDialog.Show(Me.Handle, buffer, buffer.Capacity, iconIndex)
            Dim pickedFile As String = buffer.ToString()
            iconFile = buffer.ToString()
            With list
                ' A non-zero result means the pick was accepted; zero leaves the row untouched.
                If result <> 0 Then
                    itemIcon = ShellIcons.GetIconFromFile(iconFile, iconIndex)
                    ' The pick is compared with the current icon, or with the default icon when no
                    ' custom icon is set.
                    If .SelectedItems(0).SubItems(3).Text = "" Then
                        If .SelectedItems(0).SubItems(5).Text <> pickedFile Or .SelectedItems(0).SubItems(6).Text <> Convert.ToString(iconIndex) Then
                            .SelectedItems(0).SubItems(8).Text = "0"
                        End If
                    ElseIf .SelectedItems(0).SubItems(3).Text <> pickedFile Or .SelectedItems(0).SubItems(4).Text <> Convert.ToString(iconIndex) Then
                        .SelectedItems(0).SubItems(8).Text = "0"
                    End If
                    ' Column 8 only ever receives "0" in this file, so this branch runs for every
                    ' accepted pick and stores it as the row's current icon.
                    If .SelectedItems(0).SubItems(8).Text = "0" Then
                        .SelectedItems(0).SubItems(3).Text = pickedFile
                        .SelectedItems(0).SubItems(4).Text = Convert.ToString(iconIndex)
                        images.Images.Add(itemIcon)
                        Application.DoEvents()
                        ' Clearing ImageIndex and then setting the new index, with message pumping
                        ' in between, makes the view redraw the row's image.
                        .SelectedItems(0).ImageIndex = -1
                        Application.DoEvents()
                        .SelectedItems(0).ImageIndex = images.Images.Count - 1
                    End If
                    If .SelectedItems(0).SubItems(3).Text = .SelectedItems(0).SubItems(5).Text And .SelectedItems(0).SubItems(4).Text = .SelectedItems(0).SubItems(6).Text Then
                        .SelectedItems(0).SubItems(8).Text = "0"
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Persists each flagged row. Column 3 decides whether SaveIcon or ResetIcon runs, and
    ''' comparing the base name with column 9 decides whether SaveName or ResetName runs, so each
    ''' row gets one icon call and one name call.
    ''' </summary>
    Private Shared Sub SaveItems(ByVal list As ListView)
        For Each lvi As ListViewItem In list.Items
            If lvi.SubItems(8).Text = "0" Then
                Dim itemName As String
                ' Rows with a kind had a suffix appended, so the name is the text before the first
                ' "(" character. For example, "Disk (x)" gives "Disk " with its trailing space,
                ' and a name that itself contains "(" loses everything from there on.
                If lvi.SubItems(7).Text <> "" Then
                    itemName = lvi.Text.Split("("c)(0)
                Else
                    itemName = lvi.Text
                End If

                ' A custom icon in column 3 is saved together with the key, path and kind; an
                ' empty column 3 means the default applies, and the icon is reset below instead.
                If lvi.SubItems(3).Text <> "" Then
                    ItemStore.SaveIcon(itemName, lvi.SubItems(1).Text, lvi.SubItems(2).Text, lvi.SubItems(7).Text, lvi.SubItems(3).Text, lvi.SubItems(4).Text)
                End If

                ' The name is saved only when it differs from the original in column 9; an equal
                ' name is reset below.
                If itemName <> lvi.SubItems(9).Text Then
                    ItemStore.SaveName(lvi.SubItems(1).Text, itemName)
                End If

                If lvi.SubItems(3).Text = "" Then
                    ItemStore.ResetIcon(lvi.SubItems(1).Text, lvi.SubItems(2).Text, lvi.SubItems(7).Text)
                End If

                If itemName = lvi.SubItems(9).Text Then
                    ItemStore.ResetName(lvi.SubItems(1).Text)
                End If

                ' The flag stays at "0", the value every row already holds.
                lvi.SubItems(8).Text = "0"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Exposes _busy as the interface's arranged state; the setter only stores the value.
    ''' </summary>
    Public Property IsBusy3 As Boolean Implements IArrangeable.IsArranged
        Get
            Return _busy
        End Get
        Set(value As Boolean)
            _busy = value
        End Set
    End Property

    ''' <summary>
    ''' Alias for lv, used by the handlers.
    ''' </summary>
    Private ReadOnly Property ItemsList As ListView
        Get
            Return Me.lv
        End Get
    End Property

    ''' <summary>
    ''' Alias for imlIcons, the image list that AddItem, change icon and restore append to.
    ''' </summary>
    Private ReadOnly Property Icons As ImageList
        Get
            Return Me.imlIcons
        End Get
    End Property

    ''' <summary>
    ''' Edits the selected row's base name through InputDialog, and only DialogResult.Yes applies
    ''' it. Column 9 is left unchanged so SaveItems can detect the rename.
    ''' </summary>
    Private Sub bRename_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bRename.ItemClick
        Dim itemName As String
        Dim frm As InputDialog
        Dim list As ListView = ItemsList
        ' Any failure, including having no selected row, ends the handler silently.
        Try
            If list.SelectedItems(0).SubItems(7).Text = "" Then
                itemName = list.SelectedItems(0).Text
            Else
                itemName = list.SelectedItems(0).Text.Split("("c)(0)
            End If
            frm = New InputDialog()
            frm._valueEdit.Text = itemName
            If frm.ShowDialog() = DialogResult.Yes Then
                ' A row without a kind has no suffix to keep, so the entered text is used as is.
                If list.SelectedItems(0).SubItems(7).Text = "" Then
                    list.SelectedItems(0).Text = frm._valueEdit.Text
                ElseIf list.SelectedItems(0).SubItems(7).Text = Localizator.SG.Get(1602, Localizator.SG.Get(1602, Localizator.SG.Get(1602, ""))) Then
                    list.SelectedItems(0).Text = frm._valueEdit.Text & Localizator.SG.Get(1603, Localizator.SG.Get(1603, Localizator.SG.Get(1603, Localizator.SG.Get(1603, Localizator.SG.Get(1603, "")))))
                    Me.lv.Items(6).Text = frm._valueEdit.Text & Localizator.SG.Get(1605, Localizator.SG.Get(1605, Localizator.SG.Get(1605, Localizator.SG.Get(1605, Localizator.SG.Get(1605, "")))))
                ElseIf list.SelectedItems(0).SubItems(7).Text = Localizator.SG.Get(1604, Localizator.SG.Get(1604, Localizator.SG.Get(1604, ""))) Then
                    list.SelectedItems(0).Text = frm._valueEdit.Text & Localizator.SG.Get(1605, Localizator.SG.Get(1605, Localizator.SG.Get(1605, Localizator.SG.Get(1605, Localizator.SG.Get(1605, "")))))
                    Me.lv.Items(5).Text = frm._valueEdit.Text & Localizator.SG.Get(1603, Localizator.SG.Get(1603, Localizator.SG.Get(1603, Localizator.SG.Get(1603, Localizator.SG.Get(1603, "")))))
                End If
                ' A row whose kind matches neither branch keeps its text but is still flagged.
                list.SelectedItems(0).SubItems(8).Text = "0"
            End If
        Catch
        End Try
    End Sub

    Private Sub bRestore_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bRestore.ItemClick
        ' Returns early when nothing is selected, so RestoreItem always gets a row.
        If Me.lv.SelectedItems.Count = 0 Then Return
        Me.RestoreItem(Me.lv.SelectedItems(0), Icons)
    End Sub

    ''' <summary>
    ''' Puts a row back to its defaults. It adds the default icon from columns 5 and 6 again, clears
    ''' columns 3 and 4 so SaveItems calls ResetIcon, and rebuilds the text from column 9 so
    ''' SaveItems calls ResetName.
    ''' </summary>
    Private Sub RestoreItem(ByVal lvi As ListViewItem, ByVal images As ImageList)
        Dim itemIcon As Drawing.Icon
        itemIcon = ShellIcons.GetIconFromFile(lvi.SubItems(5).Text, Convert.ToInt32(lvi.SubItems(6).Text))
        images.Images.Add(itemIcon)
        Application.DoEvents()
        lvi.ImageIndex = -1
        Application.DoEvents()
        lvi.ImageIndex = images.Images.Count - 1
        lvi.SubItems(3).Text = ""
        lvi.SubItems(4).Text = ""

        ' For the paired kinds, the partner row's text is reset as well, but its icon is left as
        ' it is.
        If lvi.SubItems(7).Text = Localizator.SG.Get(1602, Localizator.SG.Get(1602, Localizator.SG.Get(1602, ""))) Then
            lvi.Text = lvi.SubItems(9).Text & Localizator.SG.Get(1603, Localizator.SG.Get(1603, Localizator.SG.Get(1603, Localizator.SG.Get(1603, Localizator.SG.Get(1603, "")))))
            Me.lv.Items(6).Text = lvi.SubItems(9).Text & Localizator.SG.Get(1605, Localizator.SG.Get(1605, Localizator.SG.Get(1605, Localizator.SG.Get(1605, Localizator.SG.Get(1605, "")))))
        ElseIf lvi.SubItems(7).Text = Localizator.SG.Get(1604, Localizator.SG.Get(1604, Localizator.SG.Get(1604, ""))) Then
            lvi.Text = lvi.SubItems(9).Text & Localizator.SG.Get(1605, Localizator.SG.Get(1605, Localizator.SG.Get(1605, Localizator.SG.Get(1605, Localizator.SG.Get(1605, "")))))
            Me.lv.Items(5).Text = lvi.SubItems(9).Text & Localizator.SG.Get(1603, Localizator.SG.Get(1603, Localizator.SG.Get(1603, Localizator.SG.Get(1603, Localizator.SG.Get(1603, "")))))
        Else
            lvi.Text = lvi.SubItems(9).Text
        End If

        lvi.SubItems(8).Text = "0"
    End Sub

    ''' <summary>
    ''' Restores every row; each RestoreItem call appends one image, so the image list grows by the
    ''' row count on every use.
    ''' </summary>
    Private Sub bRestoreAll_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bRestoreAll.ItemClick
        Dim list As ListView = ItemsList
        For Each lvi As ListViewItem In list.Items
            Me.RestoreItem(lvi, Icons)
        Next
    End Sub

    Private Sub bApply_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bApply.ItemClick
        ' Every row is saved before the question is asked, so the changes are stored whether or
        ' not a restart is accepted.
        SaveItems(Me.lv)
        If Notifier.AskQuestion(Localizator.SG.Get(1606, "")) = DialogResult.Yes Then
            SessionManager.Request(SessionAction.Restart)
        End If
    End Sub

    ''' <summary>
    ''' Disposing the timer on its first tick stops further ticks, so the shell handler load runs
    ''' once, with the wait cursor shown while it runs.
    ''' </summary>
    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmr.Tick
        Me.tmr.Dispose()
        Me.Cursor = Cursors.WaitCursor
        ShellRegistry.LoadShellHandlers(Me.lv, Me.imlIcons)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills the rows first, then builds the context menu with 24x24 images. Its entries run change
    ''' icon, rename, restore, restore all and apply, in that order, through the adapter methods.
    ''' </summary>
    Private Sub BuildList()
        Me.FillList()
        Me.ctx = New ContextMenuStrip()
        Me.ctx.ImageScalingSize = New Drawing.Size(24, 24)
        Me.ctx.Items.Add(Localizator.SG.Get(1565, ""), ImageLoader.GetImage(""), AddressOf Me.ChangeIconMenuClick)
        Me.ctx.Items.Add(Localizator.SG.Get(1563, ""), ImageLoader.GetImage(""), AddressOf Me.RenameMenuClick)
        Me.ctx.Items.Add(Localizator.SG.Get(1566, ""), ImageLoader.GetImage(""), AddressOf Me.RestoreMenuClick)
        Me.ctx.Items.Add(Localizator.SG.Get(1567, ""), ImageLoader.GetImage(""), AddressOf Me.RestoreAllMenuClick)
        Me.ctx.Items.Add(Localizator.SG.Get(1568, ""), ImageLoader.GetImage(""), AddressOf Me.ApplyMenuClick)
        Me.lv.ContextMenuStrip = Me.ctx
    End Sub

End Class
