''' <summary>
''' The added controls are enabled only while every added item is active. With no items, the
''' controls are enabled.
''' </summary>
Public Class ToggleGroup

    Private ctrls As New ArrayList
    Private semples As New ArrayList

    Private isEnabled As Boolean

    Public Sub AddItem(ByVal semple As IChangeNotifier)
        Me.semples.Add(semple)
        AddHandler semple.Changed, AddressOf Me.UpdateControls

        ' Apply the current state at once so the new entry matches it.
        Me.UpdateControls(Nothing, Nothing)
    End Sub

    Public Sub AddControl(ByVal ctrl As System.Windows.Forms.Control)
        Me.ctrls.Add(ctrl)

        Me.UpdateControls(Nothing, Nothing)
    End Sub

    Public Function AllItemsReady() As Boolean
        For Each cur As IChangeNotifier In Me.semples
            If Not cur.IsActive() Then
                Return False
            End If
        Next

        Return True
    End Function

    Public Sub RefreshItems()
        For Each cur As IChangeNotifier In Me.semples
            cur.Activate()
        Next

        Me.UpdateControls(Nothing, Nothing)
    End Sub

    Private Sub UpdateControls(ByVal sender As Object, ByVal e As EventArgs)
        Dim enabled As Boolean = Me.AllItemsReady()

        For Each ctrl As System.Windows.Forms.Control In Me.ctrls
            ctrl.Enabled = enabled
        Next

        ' Changed fires only when the combined state flips. It passes the triggering sender and
        ' args, which are Nothing for direct calls.
        If enabled <> Me.isEnabled Then
            RaiseEvent Changed(sender, e)

            Me.isEnabled = enabled
        End If
    End Sub

    Public Event Changed As EventHandler

End Class
