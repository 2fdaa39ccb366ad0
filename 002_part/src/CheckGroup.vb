''' <summary>Tells whether an event brings its item into a list (True) or takes it out (False).</summary>
Public Interface IEntryEventArgs

    Function IsAdded() As Boolean

End Interface

''' <summary>A finding a cleaner lists: ticked or not, deleted on Apply, named, described and listed.</summary>
Public Interface IRegistryItem
    Inherits IEntryEventArgs

    Sub Delete()
    Function GetEnabled() As Boolean
    Sub SetEnabled(ByVal value As Boolean)
    Function GetFileName() As String
    Function GetFullPath() As String
    Function BuildContextMenu() As ContextMenu
    Function BuildDeleteMessage(ByVal items() As IRegistryItem) As String
    Function IsDirectory() As Boolean
    Function IsSelected() As Boolean
    Sub SetSelected(ByVal value As Boolean)

End Interface

''' <summary>Carries a list of values, e.g. the findings of the group that was clicked.</summary>
Public Class ValueArgs(Of T)
    Inherits EventArgs

    Public ReadOnly Values As List(Of T)

    Public Sub New(ByVal values As List(Of T))
        Me.Values = values
    End Sub

End Class

''' <summary>
''' One check group of a cleaner page: a tick box with its name, a link showing what its scan is reading
''' and then the number of findings (a click lists only them), the scan it runs and what that found.
''' Apply deletes the ticked findings; the unticked ones are remembered (UnselectedItems) and come back
''' unticked in the next scan.
''' </summary>
Public Class CheckGroup(Of T As {EventArgs, IEntryEventArgs})

    Public ReadOnly Items As New List(Of T)

    Private ReadOnly m_createTask As Func(Of CleanupTask(Of T))
    Private ReadOnly m_editor As New BooleanTweakEdit()
    Private ReadOnly m_link As New LinkLabel()
    Private ReadOnly m_timer As New Timer()
    Private m_task As CleanupTask(Of T)
    Private m_taskType As Type
    Private m_running As Boolean

    Public Event ItemFound As EventHandler(Of T)
    Public Event Finished As EventHandler
    Public Event GroupSelected As EventHandler(Of ValueArgs(Of T))

    ''' <summary>createTask makes the scan for each run.</summary>
    Public Sub New(ByVal caption As String, ByVal createTask As Func(Of CleanupTask(Of T)))
        m_createTask = createTask
        m_editor.Text = caption
        m_link.AutoEllipsis = True
        m_link.Text = "0"
        AddHandler m_link.LinkClicked, AddressOf Link_Clicked
        AddHandler m_link.Disposed, Sub(sender As Object, e As EventArgs) m_timer.Dispose()
        m_timer.Interval = 300
        AddHandler m_timer.Tick, AddressOf Timer_Tick
        m_timer.Start()
    End Sub

    Public Function GetEditor() As Control
        Return m_editor
    End Function

    Public Function GetLink() As LinkLabel
        Return m_link
    End Function

    Public Function CountItems() As Integer
        SyncLock Items
            Return Items.Count
        End SyncLock
    End Function

    ''' <summary>True from Prepare or Start until the scan has finished or was cancelled.</summary>
    Public Function IsRunning() As Boolean
        Return m_running
    End Function

    ''' <summary>Readies a run; clear takes the earlier findings off the list, the unticked ones remembered.</summary>
    Public Sub Prepare(ByVal clear As Boolean)
        m_running = True
        If clear Then
            For Each item As T In Snapshot()
                Remember(Entry(item))
                Remove(item)
            Next
        End If
    End Sub

    ''' <summary>Runs a new scan, on its own thread (async) or this one.</summary>
    Public Sub Start(ByVal async As Boolean)
        m_running = True
        m_task = m_createTask()
        m_taskType = m_task.GetType()
        AddHandler m_task.ItemFound, AddressOf Task_ItemFound
        AddHandler m_task.Finished, AddressOf Task_Finished
        m_task.Start(async)
    End Sub

    Public Sub Cancel()
        m_running = False
        If m_task IsNot Nothing Then m_task.Stop()
    End Sub

    ''' <summary>Deletes the ticked findings and takes them off the list; the unticked ones stay, remembered.</summary>
    Public Sub Apply()
        For Each item As T In Snapshot()
            Dim found As IRegistryItem = Entry(item)
            Remember(found)
            If found.GetEnabled() Then
                found.Delete()
                Remove(item)
            End If
        Next
    End Sub

    ''' <summary>Lays out each group's tick box and link, one row each.</summary>
    Public Shared Sub Place(ByVal groups As List(Of CheckGroup(Of T)), ByVal panel As Panel)
        Dim top As Integer = 0
        For Each group As CheckGroup(Of T) In groups
            group.GetEditor().SetBounds(0, top, 220, 22)
            group.GetLink().SetBounds(225, top + 3, panel.Width - 230, 18)
            group.GetLink().Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            panel.Controls.Add(group.GetEditor())
            panel.Controls.Add(group.GetLink())
            top += 24
        Next
    End Sub

    ''' <summary>A right click on a finding opens its menu.</summary>
    Public Shared Sub List_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim list As ListView = DirectCast(sender, ListView)
        Dim item As ListViewItem = list.GetItemAt(e.X, e.Y)
        If e.Button = MouseButtons.Right AndAlso item IsNot Nothing Then
            DirectCast(item.Tag, IRegistryItem).BuildContextMenu().Show(list, e.Location)
        End If
    End Sub

    Private Shared Function Entry(ByVal item As T) As IRegistryItem
        Return DirectCast(CObj(item), IRegistryItem)
    End Function

    Private Function Snapshot() As List(Of T)
        SyncLock Items
            Return New List(Of T)(Items)
        End SyncLock
    End Function

    Private Sub Remember(ByVal found As IRegistryItem)
        Scaners.Base.UnselectedItems.GetInstance(AppInfo.GetDataFile()).SetItemUnselected(m_taskType, found.GetFullPath(), Not found.GetEnabled())
    End Sub

    Private Sub Remove(ByVal item As T)
        SyncLock Items
            Items.Remove(item)
        End SyncLock
        Entry(item).SetSelected(False)
        RaiseEvent ItemFound(Me, item)
    End Sub

    Private Sub Task_ItemFound(ByVal sender As Object, ByVal item As T)
        Dim found As IRegistryItem = Entry(item)
        If Scaners.Base.UnselectedItems.GetInstance(AppInfo.GetDataFile()).IsItemUnselected(m_taskType, found.GetFullPath()) Then
            found.SetEnabled(False)
        End If
        SyncLock Items
            Items.Add(item)
        End SyncLock
        RaiseEvent ItemFound(Me, item)
    End Sub

    ''' <summary>A scan that was cancelled (Stop, or the page closing) ends without an event: its page is done already.</summary>
    Private Sub Task_Finished(ByVal sender As Object, ByVal e As EventArgs)
        If sender IsNot m_task OrElse Not m_running Then Return
        m_running = False
        RaiseEvent Finished(Me, EventArgs.Empty)
    End Sub

    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs)
        Dim text As String = If(m_running AndAlso m_task IsNot Nothing, m_task.GetStatus(), CountItems().ToString())
        If m_link.Text <> text Then m_link.Text = text
    End Sub

    Private Sub Link_Clicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        RaiseEvent GroupSelected(Me, New ValueArgs(Of T)(Snapshot()))
    End Sub

End Class
