Imports DevExpress.XtraTreeList.Nodes

Public Class ProcessManagerTests

    Private Shared Function FindNode(ByVal nodes As TreeListNodes, ByVal processId As Integer) As TreeListNode
        For Each node As TreeListNode In nodes
            If CStr(node.GetValue(0)) = CStr(processId) Then Return node
            Dim found As TreeListNode = FindNode(node.Nodes, processId)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>Answers the next message box with its first button (Yes).</summary>
    Private Shared Sub AnswerYes()
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.AcceptButton IsNot Nothing)
                                   If box IsNot Nothing Then
                                       timer.Stop()
                                       box.AcceptButton.PerformClick()
                                   End If
                               End Sub
        timer.Start()
    End Sub

    <Fact>
    Public Sub ListsAStartedProcessUnderItsParentAndEndsIt()
        Using child As Diagnostics.Process = Diagnostics.Process.Start("sleep", "60"), gone As Diagnostics.Process = Diagnostics.Process.Start("sleep", "60")
            Dim item As New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {New ProcessTreeForm()})), "Tools", "", "")
            Using host As New Form()
                host.Controls.Add(item.GetView())
                host.Show()
                item.GetView().ArrangeItems()
                Dim tree As DevExpress.XtraTreeList.TreeList = DirectCast(item.GetView().Items(0), ProcessTreeForm)._processTree

                Dim node As TreeListNode = FindNode(tree.Nodes, child.Id)
                Assert.Equal(CStr(Diagnostics.Process.GetCurrentProcess().Id), CStr(node.ParentNode.GetValue(0)))

                tree.FocusedNode = node
                Assert.Same(node, tree.FocusedNode)
                AnswerYes()
                tree.ContextMenuStrip.Items(3).PerformClick()
                Assert.True(child.HasExited)
                Assert.Null(FindNode(tree.Nodes, child.Id))

                ' A process that ended after the list was read is passed over.
                tree.FocusedNode = FindNode(tree.Nodes, gone.Id)
                gone.Kill()
                gone.WaitForExit()
                tree.ContextMenuStrip.Items(3).PerformClick()
            End Using
        End Using
    End Sub

End Class
