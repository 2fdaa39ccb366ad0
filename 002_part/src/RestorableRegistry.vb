Imports Interfaces

''' <summary>
''' The tweak controls that can undo their change; on closing, the main window offers to keep or
''' revert what they changed.
''' </summary>
Public Module RestorableRegistry

    Private ReadOnly s_items As New List(Of IRestorable)

    Public Sub Register(ByVal item As IRestorable)
        SyncLock s_items
            s_items.Add(item)
        End SyncLock
    End Sub

    Public Sub a(ByVal item As IRestorable)
        Register(item)
    End Sub

    Public Sub Add(ByVal item As IRestorable)
        Register(item)
    End Sub

    ''' <summary>True when a registered control holds a change.</summary>
    Public Function Exist() As Boolean
        SyncLock s_items
            Return s_items.Any(Function(item) item.IsModified())
        End SyncLock
    End Function

    ''' <summary>Undoes every change the registered controls hold.</summary>
    Public Sub Revert()
        SyncLock s_items
            For Each item As IRestorable In s_items
                If item.IsModified() Then
                    item.Restore()
                    item.RefreshValue()
                End If
            Next
        End SyncLock
    End Sub

    Public Sub Clear()
        SyncLock s_items
            s_items.Clear()
        End SyncLock
    End Sub

End Module
