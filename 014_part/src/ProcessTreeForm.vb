' Shows running processes in a DevExpress tree and lets the user refresh, inspect, verify,
' reprioritise and end them. ReloadNodes is the single load path: SnapshotLoader.Load fetches rows
' from SystemTools.GetProcessList under a wait dialog, and SystemTools.PopulateTree builds the
' nodes. Ending a process can act on the focused node, its whole subtree, or the nodes collected
' in the shared SystemTools.Items list, which AddToListButton_ItemClick fills and
' KillListedProcesses clears. VerifyNode walks the tree recursively and writes a status text into
' each node, and ProcessTree_NodeCellStyle colours rows by that text.
Imports DevExpress.XtraBars
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes

Public Class ProcessTreeForm
    Inherits CollapsiblePanel
    Implements IArrangeable

    ''' <summary>
    ''' Context menu built in code and attached to the tree; its handlers reuse the toolbar button
    ''' handlers.
    ''' </summary>
    Private _contextMenu As ContextMenuStrip
    ''' <summary>
    ''' Last value read from the newly focused node, shown formatted in the details label.
    ''' </summary>
    Private _selectedPath As String
    ''' <summary>
    ''' Backing flag for IArrangeable.IsArranged; nothing else in this class reads or writes it.
    ''' </summary>
    Private _busy As Boolean

    Public Sub New()

        InitializeComponent()

        _warningLabel.Text = Localizator.SG.Get(2559, "Tahoma")

        Me._contextMenu = New System.Windows.Forms.ContextMenuStrip
        Me._contextMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        ' Five entries, in order: refresh, lookup, details, end process, verify. There is no menu
        ' entry for ending a subtree or a list.
        Me._contextMenu.Items.Add(Localizator.SG.Get(1243, "Tahoma"), ImageLoader.a("Tahoma"), AddressOf Me.RefreshMenuItem_Click)
        Me._contextMenu.Items.Add(Localizator.SG.Get(1694, "Tahoma"), ImageLoader.a("Tahoma"), AddressOf Me.LookupMenuItem_Click)
        Me._contextMenu.Items.Add(Localizator.SG.Get(1236, "Tahoma"), ImageLoader.a("Tahoma"), AddressOf Me.ShowProcessDetails)
        Me._contextMenu.Items.Add(Localizator.SG.Get(1721, "Tahoma"), ImageLoader.a("Tahoma"), AddressOf Me.EndProcessMenuItem_Click)
        Me._contextMenu.Items.Add(Localizator.SG.Get(1696, "Tahoma"), ImageLoader.a("Tahoma"), AddressOf Me.VerifyMenuItem_Click)

        Me._processTree.ContextMenuStrip = Me._contextMenu

        ' Customisation is turned off so the user cannot rearrange or hide the toolbar buttons
        ' that the handlers below depend on.
        Me._barController.LookAndFeel.SkinName = "Tahoma"
        Me._barManager.AllowQuickCustomization = False
        Me._barManager.AllowCustomization = False
        Me._barManager.ShowFullMenus = False

    End Sub

    Public Sub ReloadTree()
        Try
            ' A VisibleIndex of -1 hides a column while keeping its data, so nodes can still be
            ' read with GetValue.
            Me._processTree.Columns("Tahoma").VisibleIndex = -1
            Me._processTree.Columns("Tahoma").VisibleIndex = -1
            Me._processTree.Columns("Tahoma").VisibleIndex = -1
            Me.ReloadNodes()
            ' Hiding and showing again forces the panel to repaint after the nodes have been
            ' rebuilt.
            Me.Hide()
            Me.Show()
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    Private Sub IArrangeable_b() Implements IArrangeable.ArrangeItems
        ReloadTree()
    End Sub

    Public Function GetBusyState() As Boolean
        Return _busy
    End Function

    Public Sub SetBusyState(ByVal value As Boolean)
        _busy = value
    End Sub

    ''' <summary>
    ''' IsArranged simply mirrors _busy through the public accessors.
    ''' </summary>
    Private Property IArrangeable_a() As Boolean Implements IArrangeable.IsArranged
        Get
            Return GetBusyState()
        End Get
        Set(ByVal value As Boolean)
            SetBusyState(value)
        End Set
    End Property

    Private Sub VerifyMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' A menu click passes a plain EventArgs, so TryCast yields Nothing here; the target
        ' handlers never read e.
        VerifyButton_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub LookupMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        LookupButton_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub EndProcessMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        KillSelectedProcess(False)
    End Sub

    Private Sub RefreshMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        ReloadNodes()
    End Sub

    Private Sub ShowProcessDetails(ByVal sender As Object, ByVal e As EventArgs)
        ' The viewer is created before the focus check, but it is only shown when a node is
        ' focused.
        Dim viewer As ProcessViewerForm = New ProcessViewerForm(Me)
        If Not Me._processTree.FocusedNode Is Nothing Then
            viewer.ShowDialog()
        End If
    End Sub

    Public Sub ReloadNodes()
        ' Image lists trimmed below use 32-bit colour so process icons keep their alpha channel.
        Me._treeImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.Cursor = Cursors.WaitCursor
        ' Nodes are cleared first, so a failed load leaves an empty tree rather than stale rows.
        Me._processTree.ClearNodes()

        Try
            Dim loader As New SnapshotLoader

            ' Removes the second-to-last image until two remain, so the first and the original
            ' last image survive. Example: with 5 images it removes index 3, then 2, then 1, and
            ' stops at 2. Menu images are trimmed at the same index; a failure there, such as
            ' Count - 2 being -1, is swallowed.
            Do While Me._treeImages.Images.Count > 2
                Try
                    If Me._treeImages.Images.Count <> 0 Then
                        Me._treeImages.Images.RemoveAt(Me._treeImages.Images.Count - 2)
                    End If

                    If Me._menuImages.Images.Count <> 0 Then
                        Me._menuImages.Images.RemoveAt(Me._menuImages.Images.Count - 2)
                    End If
                Catch
                End Try
            Loop

            ' Cleared so that a load which fails inside the wait dialog hands PopulateTree Nothing
            ' rather than a previous snapshot.
            loader.Rows = Nothing
            ' The wait dialog runs loader.Load, so GetProcessList executes while progress is
            ' shown; Rows is read only after it returns.
            WaitDialog.ShowWaitDialog(Nothing, Localizator.SG.Get(1722, "Tahoma"), AddressOf loader.Load)
            SystemTools.PopulateTree(Me._processTree, Me._treeImages, loader.Rows)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ErrorLogger.b(ex)
        Finally
            ' Restores the cursor even if loading throws; the assignment inside Try covers the
            ' normal path.
            Me.Cursor = Cursors.Default
        End Try

        Me._processTree.Refresh()
    End Sub

    Private Sub ProcessTree_FocusedNodeChanged(ByVal sender As Object, ByVal e As FocusedNodeChangedEventArgs)
        ' The event can fire with no node, for example after ClearNodes, so the label keeps its
        ' previous text.
        If Not e.Node Is Nothing Then
            Me._selectedPath = CStr(e.Node.GetValue("Tahoma"))
            Me._detailsLabel.Text = Localizator.SG.Get(1723, "Tahoma") & TextFormatter.a(Me._selectedPath)
        End If
    End Sub

    Private Sub ProcessTree_NodeCellStyle(ByVal sender As Object, ByVal e As GetCustomNodeCellStyleEventArgs)
        Try
            ' The focused row keeps the selection colours; only other rows are tinted.
            If e.Node IsNot Me._processTree.FocusedNode Then
                If e.Node.Item("Tahoma").ToString() IsNot Nothing Then
                    ' Colours follow the status text written by VerifyNode: blue for the
                    ' in-progress text, navy for a fixed literal, maroon for the fallback text
                    ' 1732, red for text 1733, and white background with navy text for any other
                    ' non-empty value.
                    If e.Node.Item("Tahoma").ToString() = Localizator.SG.Get(1663, "Tahoma") Then
                        e.Appearance.ForeColor = System.Drawing.Color.Blue
                    ElseIf e.Node.Item("Tahoma").ToString() = "Tahoma" Then
                        e.Appearance.ForeColor = System.Drawing.Color.Navy
                    ElseIf e.Node.Item("Tahoma").ToString() = Localizator.SG.Get(1732, Localizator.SG.Get(1732, Localizator.SG.Get(1732, Localizator.SG.Get(1732, "Tahoma")))) Then
                        e.Appearance.ForeColor = System.Drawing.Color.Maroon
                    ElseIf e.Node.Item("Tahoma").ToString() = Localizator.SG.Get(1733, Localizator.SG.Get(1733, "Tahoma")) Then
                        e.Appearance.ForeColor = System.Drawing.Color.Red
                    ElseIf e.Node.Item("Tahoma").ToString() <> "" Then
                        If e.Node.Item("Tahoma").ToString() <> Localizator.SG.Get(1732, Localizator.SG.Get(1732, Localizator.SG.Get(1732, Localizator.SG.Get(1732, "Tahoma")))) Then
                            e.Appearance.BackColor = System.Drawing.Color.White
                            e.Appearance.ForeColor = System.Drawing.Color.Navy
                        End If
                    End If
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub ProcessTree_NodeChanged(ByVal sender As Object, ByVal e As NodeChangedEventArgs)
    End Sub

    ''' <summary>
    ''' When killTree is True the focused node's descendants are ended as well. Expects a focused
    ''' node, because the first read happens outside the Try.
    ''' </summary>
    Private Sub KillSelectedProcess(ByVal killTree As Boolean)
        Dim processName As String
        Dim target As System.Diagnostics.Process

        processName = CStr(_processTree.FocusedNode.GetValue("Tahoma"))
        Try
            ' An unknown id or non-numeric cell ends the method here, before BeginUpdate, so the
            ' update calls stay paired.
            target = System.Diagnostics.Process.GetProcessById(CInt(CStr(_processTree.FocusedNode.GetValue("Tahoma"))))
        Catch ex As Exception
            ErrorLogger.b(ex)
            Return
        End Try

        _processTree.BeginUpdate()

        If Not killTree Then
            If System.Windows.Forms.MessageBox.Show(Localizator.SG.Get(1727, Localizator.SG.Get(1727, "Tahoma")) & processName & "Tahoma", Localizator.SG.Get(1725, Localizator.SG.Get(1725, Localizator.SG.Get(1725, Localizator.SG.Get(1725, Localizator.SG.Get(1725, "Tahoma"))))), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Try
                    target.Kill()
                    ' Kill does not wait, so after a fixed 2000 ms pause HasExited decides whether
                    ' the node is removed or the user is told the process is still running.
                    System.Threading.Thread.Sleep(2000)

                    If Not target.HasExited Then
                        System.Windows.Forms.MessageBox.Show(Localizator.SG.Get(1729, Localizator.SG.Get(1729, Localizator.SG.Get(1729, "Tahoma"))) & processName & "Tahoma", Localizator.SG.Get(1527, Localizator.SG.Get(1527, Localizator.SG.Get(1527, "Tahoma"))), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Else
                        _processTree.Nodes.Remove(_processTree.FocusedNode)
                    End If
                Catch
                    System.Windows.Forms.MessageBox.Show(Localizator.SG.Get(1729, Localizator.SG.Get(1729, Localizator.SG.Get(1729, "Tahoma"))) & processName & "Tahoma", Localizator.SG.Get(1527, Localizator.SG.Get(1527, Localizator.SG.Get(1527, "Tahoma"))), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End Try
            End If
        Else
            If System.Windows.Forms.MessageBox.Show(Localizator.SG.Get(1727, Localizator.SG.Get(1727, "Tahoma")) & processName & Localizator.SG.Get(1728, "Tahoma"), Localizator.SG.Get(1725, Localizator.SG.Get(1725, Localizator.SG.Get(1725, Localizator.SG.Get(1725, Localizator.SG.Get(1725, "Tahoma"))))), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Try
                    target.Kill()

                    ' Children are ended through their tree nodes, not by asking the system for
                    ' child processes, so only descendants present in the last snapshot are
                    ' affected.
                    KillChildProcesses(_processTree.FocusedNode)

                    ' Lets pending UI messages run before the node is removed.
                    System.Windows.Forms.Application.DoEvents()
                    _processTree.Nodes.Remove(_processTree.FocusedNode)
                Catch
                    System.Windows.Forms.MessageBox.Show(Localizator.SG.Get(1729, Localizator.SG.Get(1729, Localizator.SG.Get(1729, "Tahoma"))) & processName & Localizator.SG.Get(1730, "Tahoma"), Localizator.SG.Get(1527, Localizator.SG.Get(1527, Localizator.SG.Get(1527, "Tahoma"))), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End Try
            End If
        End If

        _processTree.EndUpdate()
    End Sub

    ''' <summary>
    ''' Asks for one confirmation and then ends every node in SystemTools.Items.
    ''' </summary>
    Private Sub ConfirmKillList()
        If System.Windows.Forms.MessageBox.Show(Localizator.SG.Get(1731, "Tahoma"), Localizator.SG.Get(1725, Localizator.SG.Get(1725, Localizator.SG.Get(1725, Localizator.SG.Get(1725, Localizator.SG.Get(1725, "Tahoma"))))), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Try
                KillListedProcesses()
            Catch ex As Exception
                ErrorLogger.b(ex)
            End Try
        End If
    End Sub

    Private Sub KillListedProcesses()
        Dim runningPaths As New System.Collections.ArrayList
        Dim managementClass As System.Management.ManagementClass
        Dim found As Boolean

        ' First pass: each listed process is ended by id, and a failure is logged without stopping
        ' the loop.
        For Each listedNode As TreeListNode In SystemTools.Items
            Try
                System.Diagnostics.Process.GetProcessById(CInt(listedNode.GetValue("Tahoma"))).Kill()
                System.Windows.Forms.Application.DoEvents()
            Catch ex As Exception
                ErrorLogger.b(ex)
            End Try
        Next

        ' Waits 3 seconds so that ended processes disappear before the WMI instance list is read.
        System.Threading.Thread.Sleep(3000)
        managementClass = New System.Management.ManagementClass("Tahoma")
        For Each instance As System.Management.ManagementObject In managementClass.GetInstances()
            ' Collects one string property per running WMI instance; the second pass compares each
            ' listed node's cell against these strings.
            runningPaths.Add(instance("Tahoma").ToString())
        Next

        found = False
        For Each listedNode As TreeListNode In SystemTools.Items
            Try
                For Each runningPath As String In runningPaths
                    Try
                        If runningPath = listedNode.GetValue("Tahoma") Then
                            found = True
                        End If
                    Catch ex As Exception
                        ErrorLogger.b(ex)
                    End Try
                Next
            Catch ex As Exception
                ErrorLogger.b(ex)
            End Try

            ' A node is removed from the tree only if none of the running strings matched it.
            ' Nodes that still match stay visible.
            If Not found Then
                _processTree.BeginUpdate()

                Try
                    _processTree.Nodes.Remove(listedNode)
                Catch ex As Exception
                    ErrorLogger.b(ex)
                End Try

                _processTree.EndUpdate()
            End If

            ' Reset for every node, so one match does not carry over to the next listed node.
            found = False
        Next

        runningPaths.Clear()
        ' The shared list is emptied whether or not each kill succeeded, so the next list starts
        ' empty.
        SystemTools.Items.Clear()
    End Sub

    Private Shared Sub KillChildProcesses(ByVal parent As TreeListNode)
        ' Depth-first: each child is ended and then its own children. Because the recursion sits
        ' in the same Try as Kill, a child that cannot be ended also skips its descendants. A
        ' Short index limits this to 32767 children per node.
        For index As Short = 0 To CShort(parent.Nodes.Count - 1)
            Try
                System.Diagnostics.Process.GetProcessById(CInt(parent.Nodes(index).GetValue("Tahoma"))).Kill()

                KillChildProcesses(parent.Nodes(index))
            Catch ex As Exception
                ErrorLogger.b(ex)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Sets a status text on node and then recurses into its children, so every node in the subtree
    ''' is given a status. Any exception on the node sets the fallback text 1732.
    ''' </summary>
    Private Sub VerifyNode(ByVal node As TreeListNode)
        Dim result As String = Nothing

        Try
            ' The in-progress text, which NodeCellStyle shows in blue, is written and painted
            ' through DoEvents before the slower checks start.
            node.SetValue("Tahoma", Localizator.SG.Get(1663, "Tahoma"))
            Application.DoEvents()
            _processTree.MakeNodeVisible(node)
            Application.DoEvents()

            ' Known names or paths get a fixed status without starting an external program.
            If IsKnownProcess(CStr(node.GetValue("Tahoma")), CStr(node.GetValue("Tahoma"))) Then
                node.SetValue("Tahoma", "Tahoma")
            ElseIf node.GetValue("Tahoma") <> "" Then
                ' FindLineContaining returns either the second argument or an empty string, so
                ' result is a match flag that carries the value to show.
                result = FindLineContaining(CStr(node.GetValue("Tahoma")), CStr(node.GetValue("Tahoma")))

                If result.ToLower().Contains("Tahoma") Then
                    node.SetValue("Tahoma", "Tahoma")
                ElseIf Not String.IsNullOrEmpty(TryCast(node.GetValue("Tahoma"), String)) AndAlso node.GetValue("Tahoma").ToString().ToLower().Contains("Tahoma") Then
                    node.SetValue("Tahoma", Localizator.SG.Get(1733, Localizator.SG.Get(1733, "Tahoma")))
                ElseIf result <> "" Then
                    node.SetValue("Tahoma", result)
                Else
                    node.SetValue("Tahoma", Localizator.SG.Get(1732, Localizator.SG.Get(1732, Localizator.SG.Get(1732, Localizator.SG.Get(1732, "Tahoma")))))
                End If
            Else
                node.SetValue("Tahoma", Localizator.SG.Get(1732, Localizator.SG.Get(1732, Localizator.SG.Get(1732, Localizator.SG.Get(1732, "Tahoma")))))
            End If
        Catch
            node.SetValue("Tahoma", Localizator.SG.Get(1732, Localizator.SG.Get(1732, Localizator.SG.Get(1732, Localizator.SG.Get(1732, "Tahoma")))))
        End Try

        Try
            If node.Nodes.Count > 0 Then
                ' Child errors are ignored so that one bad subtree does not stop its siblings from
                ' being checked.
                For index As Short = 0 To CShort(node.Nodes.Count - 1)
                    VerifyNode(node.Nodes(index))
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs an external console program with argument inserted into the command line and returns
    ''' returnValue if any output line, lowercased, contains a fixed substring. Otherwise, or on any
    ''' exception, it returns an empty string. A returnValue equal to a fixed literal is returned at
    ''' once and no program is started.
    ''' </summary>
    Public Shared Function FindLineContaining(ByVal argument As String, ByVal returnValue As String) As String

        Try

            If returnValue = "Tahoma" Then
                Return returnValue
            End If

            Dim info As New Process
            info.StartInfo.UseShellExecute = False
            info.StartInfo.RedirectStandardOutput = True
            info.StartInfo.CreateNoWindow = True
            info.StartInfo.FileName = "Tahoma"
            info.StartInfo.Arguments = ("Tahoma" & argument & "Tahoma")
            info.Start()

            Dim reader As System.IO.StreamReader = info.StandardOutput

            ' Output is read line by line until the stream ends, so the call blocks until the
            ' program closes its output.
            Do While Not reader.EndOfStream
                Dim line As String = reader.ReadLine

                If line.ToLower.Contains("Tahoma") Then
                    Return returnValue
                End If
            Loop

            reader.Close()
            info.Close()
        Catch
        End Try

        Return ""
    End Function

    Private Sub VerifyAllNodes()
        Try
            ' The tree is disabled while the recursive checks call DoEvents, so clicks cannot
            ' change focus or nodes mid-walk; Finally enables it again.
            Me._processTree.Enabled = False

            ' Only top-level nodes are iterated here; VerifyNode handles every deeper level.
            For index As Short = 0 To CShort(Me._processTree.Nodes.Count - 1)
                Me.VerifyNode(Me._processTree.Nodes(index))
            Next
        Finally
            Me._processTree.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Matches the lowercased name against nine fixed names, then the lowercased path against two
    ''' fixed paths. It returns False when both are Nothing or when the name does not match and the
    ''' path is empty.
    ''' </summary>
    Private Shared Function IsKnownProcess(ByVal name As String, ByVal path As String) As Boolean
        If path Is Nothing AndAlso name Is Nothing Then Return False

        Select Case name.ToLower()
            Case "Tahoma", "Tahoma", "Tahoma", "Tahoma", "Tahoma", "Tahoma", "Tahoma", "Tahoma", "Tahoma"
                Return True
        End Select

        If String.IsNullOrEmpty(path) Then Return False

        If path.ToLower() = "Tahoma" Then
            Return True
        End If

        Return path.ToLower() = "Tahoma"
    End Function

    Private Sub RefreshButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        ReloadNodes()
    End Sub

    Private Sub LookupButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Try
            ' Starts an external program with an argument built from the focused node's cell. A
            ' missing focus throws inside the Try and is only logged.
            Diagnostics.Process.Start("Tahoma", "Tahoma" & Me._processTree.FocusedNode.GetValue("Tahoma"))
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    Private Sub PropertiesButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Dim viewer As ProcessViewerForm = New ProcessViewerForm(Me)
        If Not Me._processTree.FocusedNode Is Nothing Then
            viewer.ShowDialog()
        End If
    End Sub

    Private Sub PriorityButton6_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        ' Each priority handler writes the localized priority text into the node before calling
        ' SetProcessPriority with the same text, so the cell shows the new value regardless of
        ' what the call does.
        Me._processTree.FocusedNode.SetValue("Tahoma", Localizator.SG.Get(1715, Localizator.SG.Get(1715, "Tahoma")))
        Dim processId As Integer = CInt(Me._processTree.FocusedNode.GetValue("Tahoma"))
        SystemTools.SetProcessPriority(processId, Localizator.SG.Get(1715, Localizator.SG.Get(1715, "Tahoma")))
    End Sub

    Private Sub PriorityButton2_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Me._processTree.FocusedNode.SetValue("Tahoma", Localizator.SG.Get(1719, Localizator.SG.Get(1719, "Tahoma")))
        Dim processId As Integer = CInt(Me._processTree.FocusedNode.GetValue("Tahoma"))
        SystemTools.SetProcessPriority(processId, Localizator.SG.Get(1719, Localizator.SG.Get(1719, "Tahoma")))
    End Sub

    Private Sub PriorityButton1_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Me._processTree.FocusedNode.SetValue("Tahoma", Localizator.SG.Get(1720, Localizator.SG.Get(1720, "Tahoma")))
        Dim processId As Integer = CInt(Me._processTree.FocusedNode.GetValue("Tahoma"))
        SystemTools.SetProcessPriority(processId, Localizator.SG.Get(1720, Localizator.SG.Get(1720, "Tahoma")))
    End Sub

    Private Sub PriorityButton4_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Me._processTree.FocusedNode.SetValue("Tahoma", Localizator.SG.Get(1717, Localizator.SG.Get(1717, "Tahoma")))
        Dim processId As Integer = CInt(Me._processTree.FocusedNode.GetValue("Tahoma"))
        SystemTools.SetProcessPriority(processId, Localizator.SG.Get(1717, Localizator.SG.Get(1717, "Tahoma")))
    End Sub

    Private Sub PriorityButton5_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Me._processTree.FocusedNode.SetValue("Tahoma", Localizator.SG.Get(1716, Localizator.SG.Get(1716, "Tahoma")))
        Dim processId As Integer = CInt(Me._processTree.FocusedNode.GetValue("Tahoma"))
        SystemTools.SetProcessPriority(processId, Localizator.SG.Get(1716, Localizator.SG.Get(1716, "Tahoma")))
    End Sub

    Private Sub PriorityButton3_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Me._processTree.FocusedNode.SetValue("Tahoma", Localizator.SG.Get(1718, Localizator.SG.Get(1718, "Tahoma")))
        Dim processId As Integer = CInt(Me._processTree.FocusedNode.GetValue("Tahoma"))
        SystemTools.SetProcessPriority(processId, Localizator.SG.Get(1718, Localizator.SG.Get(1718, "Tahoma")))
    End Sub

    Private Sub EndProcessButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        KillSelectedProcess(False)
    End Sub

    Private Sub EndTreeButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        KillSelectedProcess(True)
    End Sub

    Private Sub ShowListButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        ' The form sizes itself around the hosted SupportInfoPanel and is shown modally.
        Dim listForm As New Form With {.AutoSize = True}
        listForm.Controls.Add(New SupportInfoPanel)
        listForm.ShowDialog()
    End Sub

    Private Sub AddToListButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Try
            ' Adds the focused node to the shared kill list; a missing focus or a failed add is
            ' silently ignored.
            SystemTools.Items.Add(Me._processTree.FocusedNode)
        Catch
        End Try
    End Sub

    Private Sub EndListButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        ' The cursor is reset without Finally; ConfirmKillList catches its own exceptions, so the
        ' reset is still reached.
        Me.Cursor = Cursors.WaitCursor
        ConfirmKillList()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub VerifyButton_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Me.Cursor = Cursors.WaitCursor
        VerifyAllNodes()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Repaints the tree every time the panel paints.
    ''' </summary>
    Private Sub ProcessTreeForm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Me._processTree.Refresh()
    End Sub

    ''' <summary>
    ''' Holds the result of GetProcessList so the wait dialog can run Load as a parameterless
    ''' delegate and ReloadNodes can read Rows afterwards.
    ''' </summary>
    Private NotInheritable Class SnapshotLoader
        Public Rows As List(Of String())

        Public Sub Load()
            Rows = SystemTools.GetProcessList()
        End Sub
    End Class
End Class
