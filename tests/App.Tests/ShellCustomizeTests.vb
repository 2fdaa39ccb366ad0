Imports System.IO
Imports Microsoft.Win32

Public Class ShellCustomizeTests

    Private Const LocationsKey As String = "Software\SystemInformer\InstallationSearch"

    ''' <summary>Answers the dialogs the screen opens, in turn, each with the next step (posted, as modal loops nest).</summary>
    Private NotInheritable Class DialogAnswers
        Implements IDisposable
        Private ReadOnly m_steps As Queue(Of Action(Of Form))
        Private ReadOnly m_seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Private ReadOnly m_timer As New Timer() With {.Interval = 200}

        Public Sub New(ByVal ParamArray steps As Action(Of Form)())
            m_steps = New Queue(Of Action(Of Form))(steps)
            AddHandler m_timer.Tick, AddressOf OnTick
            m_timer.Start()
        End Sub

        Private Sub OnTick(ByVal sender As Object, ByVal e As EventArgs)
            For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                If dialog.Visible AndAlso m_seen.Add(dialog) Then
                    If m_steps.Count = 0 Then dialog.Close() : Return
                    dialog.BeginInvoke(m_steps.Dequeue(), dialog)
                    Return
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            m_timer.Dispose()
            Assert.Empty(m_steps)
        End Sub
    End Class

    Private Shared Function Find(Of T As Control)(ByVal root As Control) As IEnumerable(Of T)
        Return root.Controls.OfType(Of T)().Concat(root.Controls.Cast(Of Control)().SelectMany(Function(c) Find(Of T)(c)))
    End Function

    ''' <summary>Shows the item's view in a window, as the main window does.</summary>
    Private Shared Function Show(ByVal host As Form, ByVal screen As CollapsiblePanel) As ItemStackPanel
        Dim view As ItemStackPanel = New Item(New ValueProvider(Function() New ItemStackPanel(New CollapsiblePanel() {screen})), "Customize", "", "").GetView()
        host.Controls.Add(view)
        host.Show()
        WaitDialog.MainForm = host
        view.ArrangeItems()
        Return view
    End Function

    Private Shared Sub Press(ByVal dialog As Form, ByVal text As String)
        Find(Of Button)(dialog).First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Sub

    ''' <summary>Picking another icon for a file type writes it as the type's icon.</summary>
    <Fact>
    Public Sub ChangingAFileTypesIconWritesItsDefaultIcon()
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        Dim newIcon As String = Path.Combine(folder, "new.ico")
        File.WriteAllBytes(newIcon, New Byte() {0, 0, 1, 0})
        Registry.ClassesRoot.CreateSubKey(".i12t").SetValue("", "i12tfile")
        Registry.ClassesRoot.CreateSubKey("i12tfile").SetValue("", Path.Combine(folder, "old.ico") & ",0")
        Using host As New Form()
            Dim list As ListView = Find(Of ListView)(Show(host, New ProgramListForm())).Single()
            list.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = ".i12t").Selected = True
            Using New DialogAnswers(Sub(d)
                                        Find(Of ComboBox)(d).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = newIcon
                                        Press(d, "Open")
                                    End Sub)
                list.ContextMenuStrip.Items(0).PerformClick()
            End Using
        End Using
        Assert.Equal(newIcon & ",0", Registry.ClassesRoot.OpenSubKey("i12tfile").GetValue(""))
    End Sub

    ''' <summary>Moving a listed folder moves its files and rewrites its entry to the new place; a file that
    ''' can't be copied (a file stands where its folder goes) keeps the old folder.</summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub MovingAFolderMovesItsFilesAndRewritesItsEntry(ByVal blocked As Boolean)
        Dim root As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        Dim oldPath As String = Path.Combine(root, "docs")
        Dim newPath As String = Path.Combine(root, "moved")
        File.WriteAllText(Path.Combine(Directory.CreateDirectory(Path.Combine(oldPath, "sub")).FullName, "a.txt"), "a")
        If blocked Then File.WriteAllText(Path.Combine(Directory.CreateDirectory(newPath).FullName, "sub"), "")
        Registry.CurrentUser.CreateSubKey(LocationsKey).SetValue("i12docs", oldPath)

        Using host As New Form()
            Dim list As ListView = DirectCast(Show(host, New PathListControl()).Items(0), PathListControl)._fileList
            list.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(2).Text = "i12docs").Selected = True
            Using New DialogAnswers(Sub(d)
                                        Find(Of TextBox)(d).Single().Text = newPath
                                        Press(d, "OK")
                                    End Sub,
                                    Sub(d) Press(d, "Yes"),
                                    Sub(d) Press(d, "No"))
                list.ContextMenuStrip.Items(1).PerformClick()
            End Using
        End Using

        Assert.Equal(Not blocked, File.Exists(Path.Combine(newPath, "sub", "a.txt")))
        Assert.Equal(blocked, File.Exists(Path.Combine(oldPath, "sub", "a.txt")))
        Assert.Equal(newPath, Registry.CurrentUser.OpenSubKey(LocationsKey).GetValue("i12docs"))
    End Sub

    ''' <summary>Restore on the toolbar with no item chosen leaves the list as it is.</summary>
    <Fact>
    Public Sub RestoringWithNothingChosenChangesNothing()
        Using host As New Form()
            Dim view As ItemStackPanel = Show(host, New ItemListForm())
            Dim list As ListView = Find(Of ListView)(view).Single()
            Dim before As String() = list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
            Find(Of ToolStrip)(view).First().Items.OfType(Of ToolStripButton)().ElementAt(2).PerformClick()
            Assert.Equal(before, list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
        End Using
    End Sub

End Class
