Public Class DiskCleaningPanel
    Inherits CleaningPanelBase(Of CleanupItem)

    Public Const LastDiskCleaningKey As String = "LastDiskCleaning"

    Private tweakEntries As List(Of CleanupEntry(Of CleanupItem))
    Private tweakHistoryInfo As StatusPanel()
    Private lastDiskCleaningTweaks As Cleaner()
    Public SelectedIndex As Integer

    Private mColumn As Integer = -1
    Private mAscending As Boolean

    Public Sub New()
        InitializeComponent()
        btnDismiss.LookAndFeel.SkinName = "Blue"
        buttonAddTweaks.LookAndFeel.SkinName = "Blue"
        buttonShowHistory.LookAndFeel.SkinName = "Blue"
        btnExecute.LookAndFeel.SkinName = "Blue"
        AddHandler buttonShowHistory.Click, AddressOf ShowBadAssBadge
        AddHandler Me.HandleCreated, AddressOf OnCreated

        OnCreated()
        ApplyLocalization()
    End Sub

    Public Overloads Sub ApplyLocalization()
        groupTweaks.Text = Translations.Tr(Translations.Tr("Tweaks", 1092), 1092)
        buttonAddTweaks.Text = Translations.Tr("Add Tweaks", 1297)
        buttonShowHistory.Text = Translations.Tr("Cleaning History", 1298)
        btnExecute.Text = Translations.Tr("Execute", 1299)
        NameColumn.Text = Translations.Tr("Name", 1251)
        Me.LanguageColumn.Text = Translations.Tr("Language", 1300)
        SizeColumn.Text = Translations.Tr("Size (KB)", 1301)
        PathColumn.Text = Translations.Tr("Path", 1302)
        labelTweaks.Text = Translations.Tr("Tweaks", 1236)
        Me.mCol1.Text = Translations.Tr("Checked", 1291)
        mCol2.Text = Translations.Tr("Type", 1129)
        NameHistoryColumn.Text = Translations.Tr("Href Language", 1303)
        ColumnHeader7.Text = Translations.Tr("Name", 1304)
        ColumnHeader8.Text = Translations.Tr("Language", 1305)
        PathHistoryColumn.Text = Translations.Tr("Size (KB)", 1306)
        SizeHistoryColumn.Text = Translations.Tr("Path", 1307)
        DateHistoryColumn.Text = Translations.Tr("Cleaned at", 1308)
        btnDismiss.Text = Translations.Tr("Dismiss", 1309)

        Me.SetFormText(Translations.Tr(Translations.Tr("Tweaks", 1092), 1092))
    End Sub

    Private Sub OnCreated()
        btnExecute.Appearance.Options.UseForeColor = True
        btnExecute.LookAndFeel.UseDefaultLookAndFeel = False
        btnExecute.Appearance.ForeColor = Theme.ForegroundColor
        buttonAddTweaks.Appearance.Options.UseForeColor = True
        buttonAddTweaks.LookAndFeel.UseDefaultLookAndFeel = False
        buttonAddTweaks.Appearance.ForeColor = Theme.ForegroundColor
    End Sub


    Private Shared Sub ShowBadAssBadge(ByVal sender As Object, ByVal e As EventArgs)
        Dim assBadge As New LastDiskCleaningHistoryForm()
        assBadge.ShowDialog()
    End Sub


    Private Sub OnCreated(ByVal sender As Object, ByVal e As EventArgs)
        lastDiskCleaningTweaks = Cleaner.GetAll()
        DoGTweaks()
        tweakEntries = New List(Of CleanupEntry(Of CleanupItem))
        Dim index As Integer = 0
        For Each info As StatusPanel In tweakHistoryInfo
            If info._source IsNot Nothing Then
                Dim tweakBox As New CleanupEntry(Of CleanupItem)(info._captionCheck,
                                                    info._cancelButton,
                                                    info._detailLabel,
                                                    New FileScanner(info._source.GetLocations()),
                                                    info._applyButton,
                                                    Theme.CreateStyle())
                tweakBox.Installer = info
                tweakEntries.Add(tweakBox)
                grpTweaksHistory.AddEmbeddedControl(tweakBox.CheckBox, 4, index)
                index += 1
            End If
        Next
        EnableTweakLaunch()

        For Each gr As CleanupEntry(Of CleanupItem) In tweakEntries
            gr.AddUpdateAvailable(AddressOf UpdateTotalSize)
        Next
    End Sub

    Private Sub DoGTweaks()
        Dim i As Integer = 0
        grpTweaksHistory.BackColor = Theme.BackgroundColor
        grpTweaksHistory.ForeColor = Theme.ForegroundColor
        grpTweaksHistory.Items.Clear()
        Dim items(lastDiskCleaningTweaks.Length - 1) As ListViewItem
        tweakHistoryInfo = New StatusPanel(lastDiskCleaningTweaks.Length - 1) {}
        For i = 0 To lastDiskCleaningTweaks.Length - 1
            tweakHistoryInfo(i) = New StatusPanel(lastDiskCleaningTweaks(i))
            items(i) = New ListViewItem(New String() {"", lastDiskCleaningTweaks(i).GetName(), lastDiskCleaningTweaks(i).GetLocalizedPath() & "", "", "", "", "", ""})
        Next
        grpTweaksHistory.Items.AddRange(items)
        For i = 0 To lastDiskCleaningTweaks.Length - 1
            grpTweaksHistory.AddEmbeddedControl(tweakHistoryInfo(i)._captionCheck, 0, i)
            grpTweaksHistory.AddEmbeddedControl(tweakHistoryInfo(i)._detailLabel, 3, i)
            grpTweaksHistory.AddEmbeddedControl(tweakHistoryInfo(i)._footerLabel, 5, i)
            grpTweaksHistory.AddEmbeddedControl(tweakHistoryInfo(i)._cancelButton, 6, i)
            grpTweaksHistory.AddEmbeddedControl(tweakHistoryInfo(i)._applyButton, 7, i)
        Next
    End Sub

    Protected Overrides Function GetEntries() As List(Of CleanupEntry(Of CleanupItem))
        Return tweakEntries
    End Function

    Protected Overrides Function GetTitle() As String
        Return ""
    End Function

    Protected Overrides Function GetStopButton() As DevExpress.XtraEditors.SimpleButton
        Return btnExecute
    End Function

    Protected Overrides Function GetStartButton() As DevExpress.XtraEditors.SimpleButton
        Return buttonAddTweaks
    End Function

    Protected Overrides Function GetSearchPatterns() As String()
        Dim patterns(0) As String
        patterns(0) = ""
        Return patterns
    End Function

    Protected Overrides Sub OnInitialized()
        RunHistory.Record("")
        MyBase.OnInitialized()
    End Sub

    Protected Overrides Function SupportsCheckBoxes() As Boolean
        Return True
    End Function

    Protected Overrides Sub UpdateTotalSize(ByVal sender As Object, ByVal e As CleanupItem)
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(Sub() UpdateTotalSize(sender, e)))
        Else
            SyncLock grpTweaks
                Dim entry As CleanupEntry(Of CleanupItem) = DirectCast(sender, CleanupEntry(Of CleanupItem))
                Dim info As StatusPanel = DirectCast(entry.Installer, StatusPanel)
                Dim totalSize As Long = 0
                For Each item As CleanupItem In entry.Items
                    totalSize += item.Size
                Next
                info._footerLabel.Text = FormatNumber(totalSize / 1048576, 2, TriState.True)
            End SyncLock
            MyBase.UpdateTotalSize(sender, e)
        End If
    End Sub

    Protected Overrides Function CreateListViewItem(ByVal i As CleanupItem) As ListViewItem
        Dim size As String = FormatNumber(i.Size \ 1024, 2, TriState.True)
        Dim result As ListViewItem
        Dim itemRow As String() = New String(4) {"", i.GetLocalizedName(), size, i.HrefValue, i.Address}
        result = New ListViewItem(itemRow)
        result.ToolTipText = i.GetDescription()
        result.Tag = i
        result.Checked = DirectCast(i, Interfaces.IBooleanTweaker).Value
        result.Name = GetItemKey(i)
        Return result
    End Function

    Protected Overrides Sub RefreshItems()
        ReloadItems()
    End Sub

    Private Sub grpTweaks_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PathColumn.Width = grpTweaks.Width - LanguageColumn.Width - SizeColumn.Width - NameColumn.Width - HeaderColumn.Width - 30
    End Sub

    Private Sub mlist_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ColumnHeader7.Width = grpTweaksHistory.Width - mCol1.Width - mCol2.Width - NameHistoryColumn.Width - ColumnHeader8.Width - PathHistoryColumn.Width - SizeHistoryColumn.Width - DateHistoryColumn.Width - 30
    End Sub

    Protected Overrides Function GetListView() As EmbeddedControlListView
        Return grpTweaks
    End Function

    Protected Overrides Function GetActionControl() As ProgramLauncherButton
        Return btnDismiss
    End Function

    Protected Overrides Function GetItemKey(ByVal item As CleanupItem) As String
        Return item.Address
    End Function

    Private Sub List_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        If mColumn = e.Column Then
            mAscending = Not mAscending
        End If
        mColumn = e.Column
        If e.Column <> 2 Then
            grpTweaks.ListViewItemSorter = New ColumnTextComparer(e.Column, mAscending)
        Else
            grpTweaks.ListViewItemSorter = New ColumnNumericComparer(e.Column, mAscending)
        End If
        grpTweaks.Sort()
    End Sub

    Private Class ColumnTextComparer
        Implements IComparer

        Private ReadOnly mColumnIndex As Integer
        Private ReadOnly mAscendingOrder As Boolean

        Public Sub New(ByVal column As Integer, ByVal ascending As Boolean)
            mColumnIndex = column
            mAscendingOrder = ascending
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim direction As Integer
            If mAscendingOrder Then
                direction = 1
            Else
                direction = -1
            End If
            Return direction * String.Compare(DirectCast(x, ListViewItem).SubItems(mColumnIndex).Text, DirectCast(y, ListViewItem).SubItems(mColumnIndex).Text)
        End Function
    End Class

    Private Class ColumnNumericComparer
        Implements IComparer

        Private ReadOnly mColumnIndex As Integer
        Private ReadOnly mAscendingOrder As Boolean

        Public Sub New(ByVal column As Integer, ByVal ascending As Boolean)
            mColumnIndex = column
            mAscendingOrder = ascending
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim direction As Integer
            Dim result As Integer
            If mAscendingOrder Then
                direction = 1
            Else
                direction = -1
            End If
            Try
                Dim first As Double = Double.Parse(DirectCast(x, ListViewItem).SubItems(mColumnIndex).Text)
                Dim second As Double = Double.Parse(DirectCast(y, ListViewItem).SubItems(mColumnIndex).Text)
                Dim order As Integer
                If first > second Then
                    order = -1
                Else
                    order = 1
                End If
                result = direction * order
            Catch
                result = direction * String.Compare(DirectCast(x, ListViewItem).SubItems(mColumnIndex).Text, DirectCast(y, ListViewItem).SubItems(mColumnIndex).Text, StringComparison.Ordinal)
            End Try
            Return result
        End Function
    End Class
End Class
