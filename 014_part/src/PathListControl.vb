' A user control that lists path entries and lets the user open or edit them. On construction the
' list is filled through an EditEntryDialog's LoadRegistryEntries, and a two-item context menu is
' attached to the list. Open from the menu, the toolbar or a double-click ends in Process.Start on
' the second column of the first selected row. Edit shows an EditEntryDialog modally after
' pointing its shared _mainForm at this control. Exceptions are written to ErrorLogger and not
' passed on.
Imports DevExpress.XtraBars

Public Class PathListControl

#Region "Common functionality"
    Private fileMenu As ContextMenuStrip

    Public Sub New()
        Dim key As Integer = 16
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Load the entries into the list
        LoadEntries()
        ' The menu is built after LoadEntries. Each item takes its text from Localizator and its
        ' image from ImageLoader, and routes its click to the matching bar-button handler.
        fileMenu = New ContextMenuStrip
        fileMenu.ImageScalingSize = New Size(24, 24)
        ' we add an item
        fileMenu.Items.Add(Localizator.SG.Get(1652, Module1.DecodeString("", key)), ImageLoader.GetImage(Module1.DecodeString("", key)), AddressOf OpenMenuItem_Click)
        ' we add an item
        fileMenu.Items.Add(Localizator.SG.Get(1653, Module1.DecodeString("", key)), ImageLoader.GetImage(Module1.DecodeString("", key)), AddressOf EditMenuItem_Click)
        _fileList.ContextMenuStrip = fileMenu
        barManager1.AllowQuickCustomization = False
        barManager1.AllowCustomization = False
        barManager1.ShowFullMenus = False
    End Sub

    ''' <summary>
    ''' Forwards to the toolbar edit handler. That handler never reads its arguments, so TryCast
    ''' yielding Nothing for a plain EventArgs has no effect.
    ''' </summary>
    Private Sub EditMenuItem_Click(sender As Object, e As EventArgs)
        bEdit_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub OpenMenuItem_Click(sender As Object, e As EventArgs)
        bOpen_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub fileList_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Runs the text of column index 1 of the first selected row. With no selection,
    ''' SelectedItems(0) throws and the exception is logged. The cursor is reset after the Try, so
    ''' it is restored on both paths.
    ''' </summary>
    Private Sub fileList_DoubleClick(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Try
            Process.Start(_fileList.SelectedItems(0).SubItems(1).Text)
        Catch ex As Exception
            ErrorLogger.Write(ex)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Page handling"
    ''' <summary>
    ''' Checks for a selection first, then reuses the double-click path, which ignores the Nothing
    ''' arguments.
    ''' </summary>
    Private Sub bOpen_ItemClick(sender As Object, e As ItemClickEventArgs)
        Try
            If _fileList.SelectedItems.Count <> 0 Then
                ' Open the selected path
                fileList_DoubleClick(Nothing, Nothing)
            End If
        Catch ex As Exception
            ErrorLogger.Write(ex)
        End Try
    End Sub

    ''' <summary>
    ''' _mainForm is set before the dialog is constructed, so the new dialog can reach this control.
    ''' </summary>
    Private Sub bEdit_ItemClick(sender As Object, e As ItemClickEventArgs)
        Try
            If _fileList.SelectedItems.Count <> 0 Then
                ' Edit the selected entry
                EditEntryDialog._mainForm = Me
                Call New EditEntryDialog().ShowDialog()
            End If
        Catch ex As Exception
            ErrorLogger.Write(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The dialog instance is only used to fill _fileList and is never shown.
    ''' </summary>
    Private Sub LoadEntries()
        Try
            ' Create & load data by the edit dialog
            EditEntryDialog._mainForm = Me
            Dim dlg As New EditEntryDialog
            dlg.LoadRegistryEntries(_fileList)
        Catch ex As Exception
            ErrorLogger.Write(ex)
        End Try
    End Sub
#End Region

End Class
