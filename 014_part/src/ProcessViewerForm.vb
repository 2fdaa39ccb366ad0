Public Class ProcessViewerForm

    Private _itemCount As Short = -1
    Private _processIds As ArrayList = New ArrayList
    Private _processPaths As ArrayList = New ArrayList
    Private _processName As String = ""
    Private _processId As String = ""
    Private _processPath As String = ""
    Private _focusedIndex As Short
    Private _treeForm As ProcessTreeForm
    Private _selectedPath As String
    Private _selectedId As String
    Private _selectedProcess As Process

    Public Sub New(ByVal treeForm As ProcessTreeForm)
        Me.InitializeComponent()
        Me._treeForm = treeForm
    End Sub

    Private Shared Sub AddRow(ByVal values() As String, ByVal targetList As ListView)
        Dim item As New ListViewItem(values)
        targetList.Items.Add(item)
    End Sub

    Private Sub CloseFormButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseFormButton.Click
        Me.Close()
    End Sub

    Private Sub UnloadModuleButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UnloadModuleButton.Click
        Dim proc As Process
        Dim reader As System.IO.StreamReader
        Dim processName As String = Me.ProcessComboBox.Text
        Dim modulePath As String = Me.ModulesListView.SelectedItems.Item(0).SubItems.Item(1).Text
        Dim moduleName As String = Me.ModulesListView.SelectedItems.Item(0).Text
        Dim found As Boolean = False
        If MessageBox.Show(Localizator.SG.Get(1659, Module1.DecodeString("", 11)) & moduleName & Module1.DecodeString("", 11), Localizator.SG.Get(1035, Module1.DecodeString("", 11)), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
            Exit Sub
        End If
        proc = New Process
        proc.StartInfo.UseShellExecute = False
        proc.StartInfo.RedirectStandardOutput = True
        proc.StartInfo.CreateNoWindow = True
        proc.StartInfo.FileName = Module1.DecodeString("", 11)
        proc.StartInfo.Arguments = processName & Module1.DecodeString("", 11) & modulePath & Module1.DecodeString("", 11)
        proc.Start()
        reader = proc.StandardOutput
        Do While Not reader.EndOfStream
            If reader.ReadLine.ToLower.Contains(Module1.DecodeString("", 11)) Then
                found = True
                Exit Do
            End If
            Application.DoEvents()
        Loop
        If found Then
            ResetSelection(Me.ModulesListView)
        Else
            MessageBox.Show(Localizator.SG.Get(1660, Module1.DecodeString("", 11)), Localizator.SG.Get(1661, Module1.DecodeString("", 11)), MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End If
        reader.Close()
        proc.Close()
    End Sub

    Private Sub LocateModuleButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LocateModuleButton.Click
        Try
            If Me.ModulesListView.SelectedItems.Count = 0 Then
                Notifier.c(Localizator.SG.Get(1662, Module1.DecodeString("", 9)))
                Exit Sub
            End If
            Process.Start(Module1.DecodeString("", 9), Module1.DecodeString("", 9) & Me.ModulesListView.SelectedItems.Item(0).SubItems.Item(1).Text)
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    Private Sub CheckModulesButton_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CheckModulesButton.MouseClick
        If e.Button = MouseButtons.Left Then
            Dim location As Point = New Point(0, CType(sender, Control).Height)
            Me.CheckMenu.Show(CType(sender, Control), location)
        End If
    End Sub

    Private Sub ProcessComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ProcessComboBox.SelectedIndexChanged
        Try
            Try
                Dim index As Short = CShort(Me.ProcessComboBox.SelectedIndex)
                Try
                    Me._selectedId = Me._processIds.Item(index).ToString
                Catch ex As Exception
                    Me._selectedId = ""
                End Try
                Try
                    Me._selectedPath = Me._processPaths.Item(index).ToString
                Catch ex As Exception
                    Me._selectedPath = ""
                End Try
                If Me._selectedPath <> "" Then
                    SystemTools.ShowImage(Me.ProcessIconPictureBox, Me._selectedPath)
                Else
                    Me.ProcessIconPictureBox.Image = Me._treeForm._menuImages.Images.Item(0)
                End If
                Application.DoEvents()
                Try
                    Me._selectedProcess = Process.GetProcessById(CInt(Me._selectedId))
                Catch ex As Exception
                    Me._selectedProcess = Nothing
                End Try
            Catch ex As Exception
            End Try
        Finally
            Me.RefreshCurrentTab(sender, e)
            Me.UpdateModuleButtons(Nothing, Nothing)
        End Try
    End Sub

    Private Shared Sub CheckModule(ByVal item As ListViewItem)
        Try
            item.SubItems.Item(3).Text = Localizator.SG.Get(1663, Module1.DecodeString("", 9))
            Application.DoEvents()
            item.EnsureVisible()
            Application.DoEvents()
            Dim result As String = ProcessTreeForm.FindLineContaining(item.SubItems.Item(1).Text, item.SubItems.Item(2).Text)
            If result.ToLower.Contains(Module1.DecodeString("", 9)) Then
                item.SubItems.Item(3).Text = Module1.DecodeString("", 9)
            ElseIf result = "" Then
                item.SubItems.Item(3).Text = Localizator.SG.Get(1664, Module1.DecodeString("", 9))
                item.ForeColor = Color.Maroon
            ElseIf item.SubItems.Item(2).Text.ToLower.Contains(Module1.DecodeString("", 9)) Then
                item.SubItems.Item(3).Text = Localizator.SG.Get(1665, Module1.DecodeString("", 9))
                item.ForeColor = Color.Red
            Else
                item.SubItems.Item(3).Text = result
                item.ForeColor = Color.DarkOrange
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Shared Sub AutoSizeColumns(ByVal targetList As ListView)
        Dim lastIndex As Byte = CByte(targetList.Columns.Count - 1)
        Dim index As Byte = 0
        Do While index <= lastIndex
            targetList.Columns.Item(index).Width = -2
            index = CByte(index + 1)
        Loop
    End Sub

    Private Sub ProcessViewerForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.StartTimer.Enabled = True
    End Sub

    Private Sub AddChildNodes(ByVal node As DevExpress.XtraTreeList.Nodes.TreeListNode)
        Dim lastIndex As Short = CShort(node.Nodes.Count - 1)
        Dim index As Short = 0
        Do While index <= lastIndex
            Try
                Try
                    Me._processName = CStr(node.Nodes(index).GetValue(Module1.DecodeString("", 4)))
                Catch ex As Exception
                    Me._processName = ""
                End Try
                Try
                    Me._processId = CStr(node.Nodes(index).GetValue(Module1.DecodeString("", 4)))
                Catch ex As Exception
                    Me._processId = ""
                End Try
                Try
                    Me._processPath = CStr(node.Nodes(index).GetValue(Module1.DecodeString("", 4)))
                Catch ex As Exception
                    Me._processPath = ""
                End Try
                Me.ProcessComboBox.Items.Add(Me._processName)
                Me._processIds.Add(Me._processId)
                Me._processPaths.Add(Me._processPath)
                Me._itemCount = CShort(Me._itemCount + 1)
                If Me._treeForm._processTree.FocusedNode Is node.Nodes(index) Then
                    Me._focusedIndex = Me._itemCount
                End If
                Me.AddChildNodes(node.Nodes(index))
            Catch ex As Exception
            End Try
            index = CShort(index + 1)
        Loop
    End Sub

    Private Sub LoadFileInfo()
        Dim values As String()
        Dim info As FileVersionInfo
        Me.FileInfoListView.Items.Clear()
        values = New String(1) {}
        info = FileVersionInfo.GetVersionInfo(Me._selectedPath)
        Try
            values(1) = info.FileName
            values(0) = Localizator.SG.Get(1666, Localizator.SG.Get(1666, Module1.DecodeString("", 2)))
            AddRow(values, Me.FileInfoListView)
        Catch ex As Exception
        End Try
        Try
            values(1) = info.CompanyName
            values(0) = Localizator.SG.Get(1667, Module1.DecodeString("", 2))
            AddRow(values, Me.FileInfoListView)
        Catch ex As Exception
        End Try
        Try
            values(1) = info.FileDescription
            values(0) = Localizator.SG.Get(1668, Module1.DecodeString("", 2))
            AddRow(values, Me.FileInfoListView)
        Catch ex As Exception
        End Try
        Try
            values(1) = info.FileVersion
            values(0) = Localizator.SG.Get(1669, Module1.DecodeString("", 2))
            AddRow(values, Me.FileInfoListView)
        Catch ex As Exception
        End Try
        Try
            values(1) = info.InternalName
            values(0) = Localizator.SG.Get(1670, Module1.DecodeString("", 2))
            AddRow(values, Me.FileInfoListView)
        Catch ex As Exception
        End Try
        Try
            values(1) = info.LegalCopyright
            values(0) = Localizator.SG.Get(1671, Module1.DecodeString("", 2))
            AddRow(values, Me.FileInfoListView)
        Catch ex As Exception
        End Try
        Try
            values(1) = info.OriginalFilename
            values(0) = Localizator.SG.Get(1672, Module1.DecodeString("", 2))
            AddRow(values, Me.FileInfoListView)
        Catch ex As Exception
        End Try
        Try
            values(1) = info.ProductName
            values(0) = Localizator.SG.Get(1673, Module1.DecodeString("", 2))
            AddRow(values, Me.FileInfoListView)
        Catch ex As Exception
        End Try
        Try
            values(1) = info.ProductVersion
            values(0) = Localizator.SG.Get(1674, Module1.DecodeString("", 2))
            AddRow(values, Me.FileInfoListView)
        Catch ex As Exception
        End Try
        Try
            values(1) = info.Language
            values(0) = Localizator.SG.Get(1675, Module1.DecodeString("", 2))
            AddRow(values, Me.FileInfoListView)
        Catch ex As Exception
        End Try
        Try
            values(1) = info.Comments
            values(0) = Localizator.SG.Get(1676, Module1.DecodeString("", 2))
            AddRow(values, Me.FileInfoListView)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LoadModules()
        Dim values As String() = New String(3) {}
        Me.ModulesListView.Items.Clear()
        Dim lastIndex As Integer = Me._selectedProcess.Modules.Count - 1
        For index As Integer = 1 To lastIndex
            Try
                values(0) = Me._selectedProcess.Modules.Item(index).ModuleName
                values(1) = Me._selectedProcess.Modules.Item(index).FileName
                Try
                    values(2) = FileVersionInfo.GetVersionInfo(values(1)).CompanyName
                Catch ex As Exception
                End Try
                AddRow(values, Me.ModulesListView)
            Catch ex As Exception
            End Try
        Next
    End Sub

    Private Sub LoadGeneralInfo()
        Dim values As String() = New String(1) {}
        Me.GeneralListView.Items.Clear()
        With Me._selectedProcess
            Try
                values(0) = Localizator.SG.Get(1677, Module1.DecodeString("", 6))
                values(1) = .MainWindowTitle
                AddRow(values, Me.GeneralListView)
            Catch ex As Exception
            End Try
            Try
                values(0) = Localizator.SG.Get(1678, Module1.DecodeString("", 6))
                values(1) = .MainModule.ToString
                AddRow(values, Me.GeneralListView)
            Catch ex As Exception
            End Try
            Try
                values(0) = Localizator.SG.Get(1679, Module1.DecodeString("", 6))
                values(1) = CStr(.Modules.Count)
                AddRow(values, Me.GeneralListView)
            Catch ex As Exception
            End Try
            Try
                values(0) = Localizator.SG.Get(1680, Module1.DecodeString("", 6))
                values(1) = CStr(.Threads.Count)
                AddRow(values, Me.GeneralListView)
            Catch ex As Exception
            End Try
            Try
                values(0) = Localizator.SG.Get(1681, Module1.DecodeString("", 6))
                values(1) = .Handle.ToString
                AddRow(values, Me.GeneralListView)
            Catch ex As Exception
            End Try
            Try
                values(0) = Localizator.SG.Get(1682, Module1.DecodeString("", 6))
                values(1) = .MainWindowHandle.ToString
                AddRow(values, Me.GeneralListView)
            Catch ex As Exception
            End Try
            Try
                values(0) = Localizator.SG.Get(1683, Module1.DecodeString("", 6))
                values(1) = CStr(Math.Ceiling(.NonpagedSystemMemorySize64 / 1024)) & Localizator.SG.Get(1685, Localizator.SG.Get(1685, Localizator.SG.Get(1685, Localizator.SG.Get(1685, Module1.DecodeString("", 6)))))
                AddRow(values, Me.GeneralListView)
            Catch ex As Exception
            End Try
            Try
                values(0) = Localizator.SG.Get(1684, Module1.DecodeString("", 6))
                values(1) = CStr(Math.Ceiling(.PagedMemorySize64 / 1024)) & Localizator.SG.Get(1685, Localizator.SG.Get(1685, Localizator.SG.Get(1685, Localizator.SG.Get(1685, Module1.DecodeString("", 6)))))
                AddRow(values, Me.GeneralListView)
            Catch ex As Exception
            End Try
            Try
                values(0) = Localizator.SG.Get(1686, Module1.DecodeString("", 6))
                values(1) = CStr(Math.Ceiling(.PagedSystemMemorySize64 / 1024)) & Localizator.SG.Get(1685, Localizator.SG.Get(1685, Localizator.SG.Get(1685, Localizator.SG.Get(1685, Module1.DecodeString("", 6)))))
                AddRow(values, Me.GeneralListView)
            Catch ex As Exception
            End Try
            Try
                values(0) = Localizator.SG.Get(1687, Module1.DecodeString("", 6))
                values(1) = CStr(Math.Ceiling(.PeakPagedMemorySize64 / 1024)) & Localizator.SG.Get(1685, Localizator.SG.Get(1685, Localizator.SG.Get(1685, Localizator.SG.Get(1685, Module1.DecodeString("", 6)))))
                AddRow(values, Me.GeneralListView)
            Catch ex As Exception
            End Try
            Try
                values(0) = Localizator.SG.Get(1688, Module1.DecodeString("", 6))
                values(1) = CStr(Math.Ceiling(.PeakVirtualMemorySize64 / 1024)) & Localizator.SG.Get(1685, Localizator.SG.Get(1685, Localizator.SG.Get(1685, Localizator.SG.Get(1685, Module1.DecodeString("", 6)))))
                AddRow(values, Me.GeneralListView)
            Catch ex As Exception
            End Try
            Try
                values(0) = Localizator.SG.Get(1689, Module1.DecodeString("", 6))
                values(1) = CStr(Math.Ceiling(.PrivateMemorySize64 / 1024)) & Localizator.SG.Get(1685, Localizator.SG.Get(1685, Localizator.SG.Get(1685, Localizator.SG.Get(1685, Module1.DecodeString("", 6)))))
                AddRow(values, Me.GeneralListView)
            Catch ex As Exception
            End Try
            Try
                values(0) = Localizator.SG.Get(1690, Module1.DecodeString("", 6))
                values(1) = CStr(Math.Ceiling(.VirtualMemorySize64 / 1024)) & Localizator.SG.Get(1685, Localizator.SG.Get(1685, Localizator.SG.Get(1685, Localizator.SG.Get(1685, Module1.DecodeString("", 6)))))
                AddRow(values, Me.GeneralListView)
            Catch ex As Exception
            End Try
            Try
                values(0) = Localizator.SG.Get(1691, Module1.DecodeString("", 6))
                values(1) = CStr(.TotalProcessorTime.Seconds) & Localizator.SG.Get(1692, Localizator.SG.Get(1692, Module1.DecodeString("", 6)))
                AddRow(values, Me.GeneralListView)
            Catch ex As Exception
            End Try
            Try
                values(0) = Localizator.SG.Get(1693, Module1.DecodeString("", 6))
                values(1) = CStr(.UserProcessorTime.Seconds) & Localizator.SG.Get(1692, Localizator.SG.Get(1692, Module1.DecodeString("", 6)))
                AddRow(values, Me.GeneralListView)
            Catch ex As Exception
            End Try
        End With
    End Sub

    Private Sub LoadThreads()
        Dim values As String() = New String(3) {}
        Me.ThreadsListView.Items.Clear()
        Dim lastIndex As Integer = Me._selectedProcess.Threads.Count - 1
        For index As Integer = 0 To lastIndex
            Try
                values(0) = CStr(Me._selectedProcess.Threads.Item(index).Id)
                values(1) = CStr(Me._selectedProcess.Threads.Item(index).StartTime)
                values(2) = CStr(CInt(Me._selectedProcess.Threads.Item(index).StartAddress))
                values(3) = CStr(CInt(Me._selectedProcess.Threads.Item(index).ThreadState))
                AddRow(values, Me.ThreadsListView)
            Catch ex As Exception
            End Try
        Next
    End Sub

    Private Sub ModulesListView_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles ModulesListView.ColumnClick
        ListViewColumnSorter.SortOnColumnClick(Me.ModulesListView, e)
    End Sub

    Private Sub UpdateModuleButtons(ByVal sender As Object, ByVal e As EventArgs)
        If Me.ModulesListView.Items.Count > 0 Then
            If Me.ModulesListView.SelectedItems.Count > 0 Then
                Me.CheckSelectedMenuItem.Enabled = True
                Me.UnloadModuleButton.Enabled = True
                Me.LocateModuleButton.Enabled = True
                Me.ModuleCheckSelectedMenuItem.Enabled = True
                Me.ModuleUnloadMenuItem.Enabled = True
                Me.ModuleLocateMenuItem.Enabled = True
            Else
                Me.CheckSelectedMenuItem.Enabled = True
                Me.UnloadModuleButton.Enabled = True
                Me.LocateModuleButton.Enabled = True
                Me.ModuleCheckSelectedMenuItem.Enabled = True
                Me.ModuleUnloadMenuItem.Enabled = True
                Me.ModuleLocateMenuItem.Enabled = True
            End If
        Else
            Me.CheckSelectedMenuItem.Enabled = False
            Me.UnloadModuleButton.Enabled = False
            Me.LocateModuleButton.Enabled = False
            Me.ModuleCheckSelectedMenuItem.Enabled = False
            Me.ModuleUnloadMenuItem.Enabled = False
            Me.ModuleLocateMenuItem.Enabled = False
        End If
    End Sub

    Private Sub ModuleCheckAllMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ModuleCheckAllMenuItem.Click
        Me.CheckAllMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub ModuleCheckSelectedMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ModuleCheckSelectedMenuItem.Click
    End Sub

    Private Sub RefreshCurrentTab(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Select Case Me.InfoTabControl.SelectedTabPage.Name
                Case Module1.DecodeString("", 3)
                    Me.GeneralListView.Items.Clear()
                    Me.LoadGeneralInfo()
                    AutoSizeColumns(Me.GeneralListView)
                    Me.LocateModuleButton.Enabled = False
                    Me.CheckModulesButton.Enabled = False
                    Me.UnloadModuleButton.Enabled = False
                    Me.ModuleCountLabel.Visible = False
                Case Module1.DecodeString("", 3)
                    Me.ModulesListView.Items.Clear()
                    Me.LoadModules()
                    Me.UpdateModuleButtons(Nothing, Nothing)
                    Me.ModuleCountLabel.Text = Localizator.SG.Get(1712, Localizator.SG.Get(1712, Module1.DecodeString("", 3))) & CStr(Me.ModulesListView.Items.Count) & Localizator.SG.Get(1713, Localizator.SG.Get(1713, Module1.DecodeString("", 3)))
                    Me.ModuleCountLabel.Visible = True
                    Me.CheckModulesButton.Enabled = True
                Case Module1.DecodeString("", 3)
                    Me.ThreadsListView.Items.Clear()
                    Me.LoadThreads()
                    AutoSizeColumns(Me.ThreadsListView)
                    Me.LocateModuleButton.Enabled = False
                    Me.CheckModulesButton.Enabled = False
                    Me.UnloadModuleButton.Enabled = False
                    Me.ModuleCountLabel.Visible = False
                Case Module1.DecodeString("", 3)
                    Me.FileInfoListView.Items.Clear()
                    Me.LoadFileInfo()
                    AutoSizeColumns(Me.FileInfoListView)
                    Me.LocateModuleButton.Enabled = False
                    Me.CheckModulesButton.Enabled = False
                    Me.UnloadModuleButton.Enabled = False
                    Me.ModuleCountLabel.Visible = False
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub StartTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles StartTimer.Tick
        Me.StartTimer.Dispose()
        Dim lastIndex As Short = CShort(Me._treeForm._processTree.Nodes.Count - 1)
        Dim index As Short = 0
        Do While index <= lastIndex
            Try
                Try
                    Me._processName = CStr(Me._treeForm._processTree.Nodes(index).GetValue(Module1.DecodeString("", 19)))
                Catch ex As Exception
                    Me._processName = ""
                End Try
                Try
                    Me._processId = CStr(Me._treeForm._processTree.Nodes(index).GetValue(Module1.DecodeString("", 19)))
                Catch ex As Exception
                    Me._processId = ""
                End Try
                Try
                    Me._processPath = CStr(Me._treeForm._processTree.Nodes(index).GetValue(Module1.DecodeString("", 19)))
                Catch ex As Exception
                    Me._processPath = ""
                End Try
                Me.ProcessComboBox.Items.Add(Me._processName)
                Me._processIds.Add(Me._processId)
                Me._processPaths.Add(Me._processPath)
                Me._itemCount = CShort(Me._itemCount + 1)
                If Me._treeForm._processTree.FocusedNode Is Me._treeForm._processTree.Nodes(index) Then
                    Me._focusedIndex = Me._itemCount
                End If
                Me.AddChildNodes(Me._treeForm._processTree.Nodes(index))
            Catch ex As Exception
            End Try
            index = CShort(index + 1)
        Loop
        Try
            Me.ProcessComboBox.SelectedIndex = CInt(Me._focusedIndex)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ModuleUnloadMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ModuleUnloadMenuItem.Click
        Me.UnloadModuleButton_Click(Nothing, Nothing)
    End Sub

    Private Sub ModuleLocateMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ModuleLocateMenuItem.Click
        Me.LocateModuleButton_Click(Nothing, Nothing)
    End Sub

    Private Sub CheckAllMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckAllMenuItem.Click
        For Each item As ListViewItem In Me.ModulesListView.Items
            CheckModule(item)
        Next
    End Sub

    Private Sub CheckSelectedMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckSelectedMenuItem.Click
        If Me.ModulesListView.SelectedItems.Count > 0 Then
            CheckModule(Me.ModulesListView.SelectedItems.Item(0))
        End If
    End Sub

    Private Sub CheckModulesButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckModulesButton.Click
    End Sub

    Private Sub ModulesListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ModulesListView.SelectedIndexChanged
    End Sub

    Private Sub InfoTabControl_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles InfoTabControl.SelectedPageChanged
        Try
            Select Case Me.InfoTabControl.SelectedTabPage.Name
                Case Module1.DecodeString("", 17)
                    Me.GeneralListView.Items.Clear()
                    Me.LoadGeneralInfo()
                    AutoSizeColumns(Me.GeneralListView)
                    Me.LocateModuleButton.Enabled = False
                    Me.CheckModulesButton.Enabled = False
                    Me.UnloadModuleButton.Enabled = False
                    Me.ModuleCountLabel.Visible = False
                Case Module1.DecodeString("", 17)
                    Me.ModulesListView.Items.Clear()
                    Me.LoadModules()
                    Me.UpdateModuleButtons(Nothing, Nothing)
                    Me.ModuleCountLabel.Text = Localizator.SG.Get(1712, Localizator.SG.Get(1712, Module1.DecodeString("", 17))) & CStr(Me.ModulesListView.Items.Count) & Localizator.SG.Get(1713, Localizator.SG.Get(1713, Module1.DecodeString("", 17)))
                    Me.ModuleCountLabel.Visible = True
                    Me.CheckModulesButton.Enabled = True
                Case Module1.DecodeString("", 17)
                    Me.ThreadsListView.Items.Clear()
                    Me.LoadThreads()
                    AutoSizeColumns(Me.ThreadsListView)
                    Me.LocateModuleButton.Enabled = False
                    Me.CheckModulesButton.Enabled = False
                    Me.UnloadModuleButton.Enabled = False
                    Me.ModuleCountLabel.Visible = False
                Case Module1.DecodeString("", 17)
                    Me.FileInfoListView.Items.Clear()
                    Me.LoadFileInfo()
                    AutoSizeColumns(Me.FileInfoListView)
                    Me.LocateModuleButton.Enabled = False
                    Me.CheckModulesButton.Enabled = False
                    Me.UnloadModuleButton.Enabled = False
                    Me.ModuleCountLabel.Visible = False
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub ResetSelection(ByVal targetList As ListView)
        If targetList.SelectedItems.Count > 0 Then
            Dim index As Short = CShort(targetList.SelectedItems.Item(0).Index)
            For Each item As ListViewItem In targetList.SelectedItems
                item.Remove()
            Next
            If targetList.Items.Count > 0 Then
                If index = targetList.Items.Count Then
                    targetList.Items.Item(0).EnsureVisible()
                    targetList.Items.Item(0).Selected = True
                Else
                    targetList.Items.Item(index).EnsureVisible()
                    targetList.Items.Item(index).Selected = True
                End If
            End If
            targetList.Focus()
        End If
    End Sub

End Class
