Partial Public Class ProcessInspectorForm

    Private itemCounter As Short = -1
    Private processIds As New ArrayList
    Private processPaths As New ArrayList
    Private nodeName As String = ""
    Private nodeId As String = ""
    Private nodePath As String = ""
    Private focusedIndex As Short
    Private ownerForm As MainForm
    Private processPath As String
    Private processId As String
    Private selectedProcess As Process

    Public Sub New(ByVal mainWindow As MainForm)
        InitializeComponent()
        ownerForm = mainWindow
    End Sub

    Private Shared Sub AddRow(ByVal values As String(), ByVal view As ListView)
        Dim lvi As New ListViewItem(values)
        view.Items.Add(lvi)
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub UnloadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim p As Process
        Dim sr As IO.StreamReader
        Dim processName As String = processComboBox.Text
        Dim modulePath As String = modulesListView.SelectedItems(0).SubItems(1).Text
        Dim moduleName As String = modulesListView.SelectedItems(0).Text
        Dim success As Boolean = False

        If MessageBox.Show(Translations.Tr(Decode("", 12), 1659) + moduleName + Decode("", 12), Translations.Tr(Decode("", 12), 1035), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            p = New Process
            p.StartInfo.UseShellExecute = False
            p.StartInfo.RedirectStandardOutput = True
            p.StartInfo.CreateNoWindow = True
            p.StartInfo.FileName = Decode("", 12)
            p.StartInfo.Arguments = processName + Decode("", 12) + modulePath + Decode("", 12)
            p.Start()

            sr = p.StandardOutput

            While Not sr.EndOfStream
                If sr.ReadLine().ToLower.Contains(Decode("", 12)) Then
                    success = True
                    Exit While
                End If
                Application.DoEvents()
            End While

            If success Then
                RemoveSelectedRows(modulesListView)
            Else
                MessageBox.Show(Translations.Tr(Decode("", 12), 1660), Translations.Tr(Decode("", 12), 1661), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            sr.Close()
            p.Close()
        End If
    End Sub

    Private Sub OpenLocationButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If modulesListView.SelectedItems.Count = 0 Then
                MessageService.ShowMessage(Translations.Tr(Decode("", 14), 1662))
                Exit Sub
            End If

            Process.Start(Decode("", 14), Decode("", 14) + modulesListView.SelectedItems(0).SubItems(1).Text)
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    Private Sub ScanButton_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            Dim menuLocation As New Point(0, CType(sender, Control).Height)
            scanMenu.Show(CType(sender, Control), menuLocation)
        End If
    End Sub

    Private Sub ProcessComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim index As Short = CShort(processComboBox.SelectedIndex)

            Try
                Me.processId = processIds(index).ToString
            Catch
                Me.processId = ""
            End Try

            Try
                Me.processPath = processPaths(index).ToString
            Catch
                Me.processPath = ""
            End Try

            If Me.processPath <> "" Then
                IconLoader.LoadIcon(Me.processPictureBox, Me.processPath)
            Else
                Me.processPictureBox.Image = ownerForm.FS.Images(0)
            End If

            Application.DoEvents()

            Try
                Me.selectedProcess = Process.GetProcessById(CInt(Me.processId))
            Catch
                Me.selectedProcess = Nothing
            End Try
        Catch
        Finally
            RefreshSelectedTab(sender, e)
            Me.UpdateModuleButtons(Nothing, Nothing)
        End Try
    End Sub

    Private Shared Sub CheckModule(ByVal item As ListViewItem)
        Dim description As String
        Try
            item.SubItems(3).Text = Translations.Tr(Decode("", 15), 1663)
            Application.DoEvents()
            item.EnsureVisible()
            Application.DoEvents()
            description = MainForm.GetPackerDescription(item.SubItems(1).Text, item.SubItems(2).Text)

            If description.ToLower.Contains(Decode("", 15)) Then
                item.SubItems(3).Text = Decode("", 15)
            ElseIf description = "" Then
                item.SubItems(3).Text = Translations.Tr(Decode("", 15), 1664)
                item.ForeColor = Color.Maroon
            ElseIf item.SubItems(2).Text.ToLower.Contains(Decode("", 15)) Then
                item.SubItems(3).Text = Translations.Tr(Decode("", 15), 1665)
                item.ForeColor = Color.Red
            Else
                item.SubItems(3).Text = description
                item.ForeColor = Color.DarkOrange
            End If
        Catch
        End Try
    End Sub

    Private Shared Sub AutoSizeColumns(ByVal view As ListView)
        Dim last As Byte = CByte(view.Columns.Count - 1)
        Dim i As Byte = 0
        While True
            If i > last Then
                Exit While
            End If
            view.Columns(i).Width = -2
            i += 1
        End While
    End Sub

    Private Sub ProcessInspectorForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        loadTimer.Enabled = True
    End Sub

    Private Sub AddChildNodes(ByVal parentNode As DevExpress.XtraTreeList.Nodes.TreeListNode)
        Dim i, last As Short
        last = CShort(parentNode.Nodes.Count - 1)
        For i = 0 To last
            Try
                Try
                    Me.nodeName = CStr(parentNode.Nodes(i).GetValue(Decode("", 16)))
                Catch
                    Me.nodeName = ""
                End Try

                Try
                    Me.nodeId = CStr(parentNode.Nodes(i).GetValue(Decode("", 16)))
                Catch
                    Me.nodeId = ""
                End Try

                Try
                    Me.nodePath = CStr(parentNode.Nodes(i).GetValue(Decode("", 16)))
                Catch
                    Me.nodePath = ""
                End Try

                processComboBox.Items.Add(Me.nodeName)
                processIds.Add(Me.nodeId)
                processPaths.Add(Me.nodePath)
                Me.itemCounter += 1

                If ownerForm.TreeList1.FocusedNode Is parentNode.Nodes(i) Then
                    Me.focusedIndex = Me.itemCounter
                End If

                Me.AddChildNodes(parentNode.Nodes(i))
            Catch
            End Try
        Next
    End Sub

    Private Sub FillFileInfo()
        Dim values As String()
        Dim info As FileVersionInfo
        fileInfoListView.Items.Clear()
        values = New String(1) {}
        info = FileVersionInfo.GetVersionInfo(Me.processPath)

        Try
            values(1) = info.FileName
            values(0) = Translations.Tr(Translations.Tr(Decode("", 10), 1666), 1666)
            AddRow(values, fileInfoListView)
        Catch
        End Try

        Try
            values(1) = info.CompanyName
            values(0) = Translations.Tr(Decode("", 10), 1667)
            AddRow(values, fileInfoListView)
        Catch
        End Try

        Try
            values(1) = info.FileDescription
            values(0) = Translations.Tr(Decode("", 10), 1668)
            AddRow(values, fileInfoListView)
        Catch
        End Try

        Try
            values(1) = info.FileVersion
            values(0) = Translations.Tr(Decode("", 10), 1669)
            AddRow(values, fileInfoListView)
        Catch
        End Try

        Try
            values(1) = info.InternalName
            values(0) = Translations.Tr(Decode("", 10), 1670)
            AddRow(values, fileInfoListView)
        Catch
        End Try

        Try
            values(1) = info.LegalCopyright
            values(0) = Translations.Tr(Decode("", 10), 1671)
            AddRow(values, fileInfoListView)
        Catch
        End Try

        Try
            values(1) = info.OriginalFilename
            values(0) = Translations.Tr(Decode("", 10), 1672)
            AddRow(values, fileInfoListView)
        Catch
        End Try

        Try
            values(1) = info.ProductName
            values(0) = Translations.Tr(Decode("", 10), 1673)
            AddRow(values, fileInfoListView)
        Catch
        End Try

        Try
            values(1) = info.ProductVersion
            values(0) = Translations.Tr(Decode("", 10), 1674)
            AddRow(values, fileInfoListView)
        Catch
        End Try

        Try
            values(1) = info.Language
            values(0) = Translations.Tr(Decode("", 10), 1675)
            AddRow(values, fileInfoListView)
        Catch
        End Try

        Try
            values(1) = info.Comments
            values(0) = Translations.Tr(Decode("", 10), 1676)
            AddRow(values, fileInfoListView)
        Catch
        End Try
    End Sub

    Private Sub FillModules()
        Dim values() As String
        Dim i, last As Integer
        values = New String(3) {}

        modulesListView.Items.Clear()
        last = Me.selectedProcess.Modules.Count - 1
        i = 1

        While True
            If i > last Then
                Exit While
            End If
            Try
                values(0) = Me.selectedProcess.Modules(i).ModuleName
                values(1) = Me.selectedProcess.Modules(i).FileName
                Try
                    values(2) = FileVersionInfo.GetVersionInfo(values(1)).CompanyName
                Catch
                End Try
                AddRow(values, modulesListView)
            Catch
            End Try
            i += 1
        End While
    End Sub

    Private Sub FillGeneral()
        Dim values(1) As String
        Dim handle As IntPtr

        generalListView.Items.Clear()
        With Me.selectedProcess

            Try
                values(0) = Translations.Tr(Decode("", 16), 1677)
                values(1) = .MainWindowTitle
                AddRow(values, generalListView)
            Catch
            End Try

            Try
                values(0) = Translations.Tr(Decode("", 16), 1678)
                values(1) = .MainModule.ToString
                AddRow(values, generalListView)
            Catch
            End Try

            Try
                values(0) = Translations.Tr(Decode("", 16), 1679)
                values(1) = CStr(.Modules.Count)
                AddRow(values, generalListView)
            Catch
            End Try

            Try
                values(0) = Translations.Tr(Decode("", 16), 1680)
                values(1) = CStr(.Threads.Count)
                AddRow(values, generalListView)
            Catch
            End Try

            Try
                values(0) = Translations.Tr(Decode("", 16), 1681)
                handle = .Handle
                values(1) = handle.ToString
                AddRow(values, generalListView)
            Catch
            End Try

            Try
                values(0) = Translations.Tr(Decode("", 16), 1682)
                handle = .MainWindowHandle
                values(1) = handle.ToString
                AddRow(values, generalListView)
            Catch
            End Try

            Try
                values(0) = Translations.Tr(Decode("", 16), 1683)
                values(1) = CStr(Math.Ceiling(.NonpagedSystemMemorySize64 / 1024)) + Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Decode("", 16), 1685), 1685), 1685), 1685)
                AddRow(values, generalListView)
            Catch
            End Try

            Try
                values(0) = Translations.Tr(Decode("", 16), 1684)
                values(1) = CStr(Math.Ceiling(.PagedMemorySize64 / 1024)) + Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Decode("", 16), 1685), 1685), 1685), 1685)
                AddRow(values, generalListView)
            Catch
            End Try

            Try
                values(0) = Translations.Tr(Decode("", 16), 1686)
                values(1) = CStr(Math.Ceiling(.PagedSystemMemorySize64 / 1024)) + Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Decode("", 16), 1685), 1685), 1685), 1685)
                AddRow(values, generalListView)
            Catch
            End Try

            Try
                values(0) = Translations.Tr(Decode("", 16), 1687)
                values(1) = CStr(Math.Ceiling(.PeakPagedMemorySize64 / 1024)) + Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Decode("", 16), 1685), 1685), 1685), 1685)
                AddRow(values, generalListView)
            Catch
            End Try

            Try
                values(0) = Translations.Tr(Decode("", 16), 1688)
                values(1) = CStr(Math.Ceiling(.PeakVirtualMemorySize64 / 1024)) + Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Decode("", 16), 1685), 1685), 1685), 1685)
                AddRow(values, generalListView)
            Catch
            End Try

            Try
                values(0) = Translations.Tr(Decode("", 16), 1689)
                values(1) = CStr(Math.Ceiling(.PrivateMemorySize64 / 1024)) + Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Decode("", 16), 1685), 1685), 1685), 1685)
                AddRow(values, generalListView)
            Catch
            End Try

            Try
                values(0) = Translations.Tr(Decode("", 16), 1690)
                values(1) = CStr(Math.Ceiling(.VirtualMemorySize64 / 1024)) + Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr(Decode("", 16), 1685), 1685), 1685), 1685)
                AddRow(values, generalListView)
            Catch
            End Try

            Try
                values(0) = Translations.Tr(Decode("", 16), 1691)
                values(1) = CStr(.TotalProcessorTime.Seconds) + Translations.Tr(Translations.Tr(Decode("", 16), 1692), 1692)
                AddRow(values, generalListView)
            Catch
            End Try

            Try
                values(0) = Translations.Tr(Decode("", 16), 1693)
                values(1) = CStr(.UserProcessorTime.Seconds) + Translations.Tr(Translations.Tr(Decode("", 16), 1692), 1692)
                AddRow(values, generalListView)
            Catch
            End Try
        End With
    End Sub

    Private Sub FillThreads()
        Dim i, last As Integer
        Dim values(3) As String

        threadsListView.Items.Clear()
        last = Me.selectedProcess.Threads.Count - 1
        i = 0

        While True
            If i > last Then
                Exit While
            End If
            Try
                values(0) = CStr(Me.selectedProcess.Threads(i).Id)
                values(1) = CStr(Me.selectedProcess.Threads(i).StartTime)
                values(2) = CStr(CInt(Me.selectedProcess.Threads(i).StartAddress))
                values(3) = CStr(Me.selectedProcess.Threads(i).ThreadState)
                AddRow(values, threadsListView)
            Catch
            End Try

            i += 1
        End While
    End Sub

    Private Sub ModulesListView_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        ColumnSorter.HandleColumnClick(modulesListView, e)
    End Sub

    Private Sub UpdateModuleButtons(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If modulesListView.Items.Count > 0 Then
            If modulesListView.SelectedItems.Count > 0 Then
                scanSelectedMenuItem.Enabled = True
                unloadButton.Enabled = True
                openLocationButton.Enabled = True
                modulesScanSelectedMenuItem.Enabled = True
                unloadMenuItem.Enabled = True
                openLocationMenuItem.Enabled = True
            Else
                scanSelectedMenuItem.Enabled = True
                unloadButton.Enabled = True
                openLocationButton.Enabled = True
                modulesScanSelectedMenuItem.Enabled = True
                unloadMenuItem.Enabled = True
                openLocationMenuItem.Enabled = True
            End If
        Else
            scanSelectedMenuItem.Enabled = False
            unloadButton.Enabled = False
            openLocationButton.Enabled = False
            modulesScanSelectedMenuItem.Enabled = False
            unloadMenuItem.Enabled = False
            openLocationMenuItem.Enabled = False
        End If
    End Sub

    Private Sub ModulesScanAllMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ScanAllMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub ModulesScanSelectedMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RefreshSelectedTab(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim pageName As String
        Try
            pageName = tabControl.SelectedTabPage.Name

            If pageName = Decode("", 1) Then
                generalListView.Items.Clear()
                FillGeneral()
                AutoSizeColumns(generalListView)
                openLocationButton.Enabled = False
                scanButton.Enabled = False
                unloadButton.Enabled = False

                Me.statusLabel.Visible = False
            ElseIf pageName = Decode("", 1) Then
                modulesListView.Items.Clear()
                FillModules()
                UpdateModuleButtons(Nothing, Nothing)
                Me.statusLabel.Text = Translations.Tr(Translations.Tr(Decode("", 1), 1712), 1712) + CStr(modulesListView.Items.Count) + Translations.Tr(Translations.Tr(Decode("", 1), 1713), 1713)
                Me.statusLabel.Visible = True
                scanButton.Enabled = True
            ElseIf pageName = Decode("", 1) Then
                threadsListView.Items.Clear()
                FillThreads()
                AutoSizeColumns(threadsListView)
                openLocationButton.Enabled = False
                scanButton.Enabled = False
                unloadButton.Enabled = False

                Me.statusLabel.Visible = False
            ElseIf pageName = Decode("", 1) Then
                fileInfoListView.Items.Clear()
                FillFileInfo()
                AutoSizeColumns(fileInfoListView)
                openLocationButton.Enabled = False
                scanButton.Enabled = False
                unloadButton.Enabled = False

                Me.statusLabel.Visible = False
            End If

        Catch
        End Try
    End Sub

    Private Sub LoadTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i, last As Short
        loadTimer.Dispose()
        last = CShort(ownerForm.TreeList1.Nodes.Count - 1)
        i = 0

        While True
            If i > last Then
                Exit While
            End If

            Try
                Try
                    Me.nodeName = CStr(ownerForm.TreeList1.Nodes(i).GetValue(Decode("", 18)))
                Catch
                    Me.nodeName = ""
                End Try

                Try
                    Me.nodeId = CStr(ownerForm.TreeList1.Nodes(i).GetValue(Decode("", 18)))
                Catch
                    Me.nodeId = ""
                End Try

                Try
                    Me.nodePath = CStr(ownerForm.TreeList1.Nodes(i).GetValue(Decode("", 18)))
                Catch
                    Me.nodePath = ""
                End Try

                processComboBox.Items.Add(Me.nodeName)
                processIds.Add(Me.nodeId)
                processPaths.Add(Me.nodePath)
                Me.itemCounter += 1

                If ownerForm.TreeList1.FocusedNode Is ownerForm.TreeList1.Nodes(i) Then
                    Me.focusedIndex = Me.itemCounter
                End If

                Me.AddChildNodes(ownerForm.TreeList1.Nodes(i))
            Catch
            End Try

            i += 1
        End While

        Try
            processComboBox.SelectedIndex = Me.focusedIndex
        Catch
        End Try
    End Sub

    Private Sub UnloadMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UnloadButton_Click(Nothing, Nothing)
    End Sub

    Private Sub OpenLocationMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenLocationButton_Click(Nothing, Nothing)
    End Sub

    Private Sub ScanAllMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim item As ListViewItem
        For Each item In modulesListView.Items
            CheckModule(item)
        Next
    End Sub

    Private Sub ScanSelectedMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If modulesListView.SelectedItems.Count > 0 Then
            CheckModule(modulesListView.SelectedItems(0))
        End If
    End Sub

    Private Sub ScanButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ModulesListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TabControl_SelectedPageChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs)
        Dim pageName As String
        Try
            pageName = tabControl.SelectedTabPage.Name

            If pageName = Decode("", 2) Then
                generalListView.Items.Clear()
                FillGeneral()
                AutoSizeColumns(generalListView)
                openLocationButton.Enabled = False
                scanButton.Enabled = False
                unloadButton.Enabled = False

                Me.statusLabel.Visible = False
            ElseIf pageName = Decode("", 2) Then
                modulesListView.Items.Clear()
                FillModules()
                UpdateModuleButtons(Nothing, Nothing)
                Me.statusLabel.Text = Translations.Tr(Translations.Tr(Decode("", 2), 1712), 1712) + CStr(modulesListView.Items.Count) + Translations.Tr(Translations.Tr(Decode("", 2), 1713), 1713)
                Me.statusLabel.Visible = True
                scanButton.Enabled = True
            ElseIf pageName = Decode("", 2) Then
                threadsListView.Items.Clear()
                FillThreads()
                AutoSizeColumns(threadsListView)
                openLocationButton.Enabled = False
                scanButton.Enabled = False
                unloadButton.Enabled = False

                Me.statusLabel.Visible = False
            ElseIf pageName = Decode("", 2) Then
                fileInfoListView.Items.Clear()
                FillFileInfo()
                AutoSizeColumns(fileInfoListView)
                openLocationButton.Enabled = False
                scanButton.Enabled = False
                unloadButton.Enabled = False

                Me.statusLabel.Visible = False
            End If

        Catch
        End Try
    End Sub

    Public Shared Sub RemoveSelectedRows(ByVal view As ListView)
        If view.SelectedItems.Count > 0 Then
            Dim index As Short = CShort(view.SelectedItems(0).Index)

            For Each item As ListViewItem In view.SelectedItems
                item.Remove()
            Next

            If view.Items.Count > 0 Then
                If index = view.Items.Count Then
                    view.Items(0).EnsureVisible()
                    view.Items(0).Selected = True
                Else
                    view.Items(index).EnsureVisible()
                    view.Items(index).Selected = True
                End If
            End If

            view.Focus()
        End If
    End Sub

End Class
