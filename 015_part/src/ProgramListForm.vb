' Lists shell handler entries in listView1, filled with their icons by
' ShellRegistry.LoadShellHandlers, and lets the user repoint an entry's icon location. Subitem 2
' holds the current location as "file,index", subitem 3 the key passed to ShellRegistry, and
' subitem 4 the earlier location, which this form fills on the first change. ScheduleRefresh, the
' IArrangeable.ArrangeItems entry point, shows a wait dialog while InitTimerManagement loads the
' rows and builds the context menu. Locate file writes a picked icon through ShellRegistry and
' marks the row red. Change linked file writes subitem 4 back, clears it and marks the row black.
Imports System.Text

Partial Public Class ProgramListForm
    Implements IArrangeable

    Private _menuLocked As Boolean
    Private contextMenuStrip1 As ContextMenuStrip

    Public Sub New()
        InitializeComponent()
        Me.barAndDockingController.LookAndFeel.SkinName = ""
        ' Customization is turned off so users cannot rearrange or edit the toolbar and menu bars.
        Me.barManager1.AllowQuickCustomization = False
        Me.barManager1.AllowCustomization = False
        Me.barManager1.ShowFullMenus = False
        RefreshCaptions()
    End Sub

    Public Sub RefreshCaptions()
        Me.bMainToolbar.BarName = Translations.Tr(Translations.Tr("Main Toolbar", 1081), 1081)
        Me.bMainToolbar.Text = Translations.Tr(Translations.Tr("Main Toolbar", 1081), 1081)
        Me.btn_locate_file.Caption = Translations.Tr("Locate file", 1565)
        Me.btnChangeLinkedFile.Caption = Translations.Tr("Change linked file", 1608)
        Me.mainMenuBar.BarName = Translations.Tr(Translations.Tr("Main Menu", 1252), 1252)
        Me.mainMenuBar.Text = Translations.Tr(Translations.Tr("Main Menu", 1252), 1252)
        Me.columnHeaderApplicationName.Text = Translations.Tr("Application name", 1610)
        Me.columnHeaderReference.Text = Translations.Tr("Reference", 1611)
        Me.columnHeaderPath.Text = Translations.Tr("Path", 1612)
        Me.danger.Text = Translations.Tr("Status", 1613)
        Me.dangerString.Text = Translations.Tr("OldPath", 1614)
    End Sub

#Region "Form Stuff"
    Public Sub ScheduleRefresh() Implements IArrangeable.ArrangeItems
        ' InitTimerManagement runs while a wait dialog with this translated caption is shown.
        WaitDialog.RunWaitDialogOnMain(Translations.Tr("ListBooster opened", 1564), AddressOf Me.InitTimerManagement)
    End Sub

    Private Sub btnChangeLinkedFile_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Context menu items pass a plain EventArgs, so TryCast yields Nothing here; the ItemClick
        ' handlers never read e, so this is harmless.
        Me.btnChangeLinkedFile_ItemClick(sender, TryCast(e, DevExpress.XtraBars.ItemClickEventArgs))
    End Sub

    Private Sub btn_locate_file_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.btn_locate_file_ItemClick(sender, TryCast(e, DevExpress.XtraBars.ItemClickEventArgs))
    End Sub

    Public Property MenuLocked() As Boolean Implements IArrangeable.IsArranged
        Get
            Return _menuLocked
        End Get
        Set(ByVal Value As Boolean)
            _menuLocked = Value
        End Set
    End Property


    Private Sub btn_locate_file_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        ' With no selected row there is nothing to change.
        If Me.listView1.SelectedItems.Count = 0 Then
            Return
        End If

        ' An empty subitem 4 means the row has not been changed yet. The current location is
        ' written through TrySetExpandValue and copied into subitem 4 so Change linked file can
        ' return to it later. If that write fails, a warning is shown and the picker never opens.
        If Me.listView1.SelectedItems(0).SubItems(4).Text = "" Then
            If Not ShellRegistry.TrySetExpandValue(Me.listView1.SelectedItems(0).SubItems(3).Text, Me.listView1.SelectedItems(0).SubItems(2).Text) Then
                Notifier.ShowWarning(Translations.Tr("Could not change path of the file. Make sure the process is not running.", 1609))
                Return
            End If
            'empty old destination
            Me.listView1.SelectedItems(0).SubItems(4).Text = Me.listView1.SelectedItems(0).SubItems(2).Text
        End If

        Try
            Dim path1 As String = Me.listView1.SelectedItems(0).SubItems(2).Text
            ' Element 0 is used as the file and element 1, passed through CInt, as the icon index.
            ' A non-numeric index throws, and the exception is logged by the Catch below.
            Dim filename As String = ShellIcons.ParseIconLocation(path1)(0)
            Dim NumIcon As Integer = CInt(ShellIcons.ParseIconLocation(path1)(1))
            ' The buffer starts with the current file and has room for 500 characters, so the
            ' dialog can write back a longer path. That path is read back into filename
            ' afterwards.
            Dim buffer As New StringBuilder(filename, 500)
            Dim result As Integer = PickIconDialog.Show(Me.Handle, buffer, buffer.Capacity, NumIcon)
            filename = buffer.ToString()

            ' A zero result is taken as a cancel: subitem 2 keeps its text, but the value is still
            ' written to the registry and the row is still marked red below.
            If result <> 0 Then
                Dim oIcon As Icon = ShellIcons.GetIconFromFile(filename, NumIcon)
                Me.listView1.SelectedItems(0).SubItems(2).Text = filename & "," & CStr(NumIcon)
                ' Each pick appends a new image rather than replacing one. With 10 images the row
                ' ends up at index 9. Setting the index to -1 first, with DoEvents in between,
                ' makes the list view show the new icon.
                imageList1.Images.Add(oIcon)
                Application.DoEvents()
                Me.listView1.SelectedItems(0).ImageIndex = -1
                Application.DoEvents()
                Me.listView1.SelectedItems(0).ImageIndex = imageList1.Images.Count - 1
            End If

            ShellRegistry.SetExpandValue(Me.listView1.SelectedItems(0).SubItems(3).Text, Me.listView1.SelectedItems(0).SubItems(2).Text)

            Me.listView1.SelectedItems(0).ForeColor = Color.Red
            ' The selection handler ignores its arguments, so calling it directly re-evaluates the
            ' Change linked file button for the updated row.
            Me.listView1_SelectedIndexChanged(Nothing, Nothing)

            ShellUtilities.NotifyShellChange()
        Catch exc As Exception
            ' Failures are only logged; the user sees no message, and earlier writes in this block
            ' are not undone.
            ErrorLogger.Log(exc)
            Return
        End Try
    End Sub

    Private Sub listView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

        Try
            ' When nothing is selected, both buttons keep whatever enabled state they had.
            If Me.listView1.SelectedItems.Count > 0 Then

                Me.btn_locate_file.Enabled = True
                Dim path1 As String = Me.listView1.SelectedItems(0).SubItems(2).Text

                Dim path2 As String = Me.listView1.SelectedItems(0).SubItems(4).Text

                If path2 <> "" Then

                    ' Paths are compared after expanding environment variables and ignoring case.
                    ' For example, "%SystemRoot%\a.dll" and "C:\Windows\A.DLL" match when
                    ' SystemRoot is C:\Windows, so the button is disabled.
                    If Environment.ExpandEnvironmentVariables(path1).ToLower() = Environment.ExpandEnvironmentVariables(path2).ToLower() Then
                        Me.btnChangeLinkedFile.Enabled = False
                    Else
                        Me.btnChangeLinkedFile.Enabled = True
                    End If

                Else
                    Me.btnChangeLinkedFile.Enabled = False
                End If

            End If

        Catch exc As Exception
            ErrorLogger.Log(exc)
            Return
        End Try


    End Sub

    Private Sub btnChangeLinkedFile_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        ' The context menu item reaches this handler regardless of the bar button's state, so the
        ' Enabled check is what gates the action there too.
        If Me.btnChangeLinkedFile.Enabled Then
            Try
                ' The saved location in subitem 4 is written under the key in subitem 3, and then
                ' DeleteExpandValue is called for that same key.
                ShellRegistry.SetExpandValue(Me.listView1.SelectedItems(0).SubItems(3).Text, Me.listView1.SelectedItems(0).SubItems(4).Text)

                ShellRegistry.DeleteExpandValue(Me.listView1.SelectedItems(0).SubItems(3).Text)

                'swap the old and new destination
                Me.listView1.SelectedItems(0).SubItems(2).Text = Me.listView1.SelectedItems(0).SubItems(4).Text
                'delete the new destination
                Me.listView1.SelectedItems(0).SubItems(4).Text = ""

                Dim path1 As String = Me.listView1.SelectedItems(0).SubItems(2).Text

                Dim filename As String = ShellIcons.ParseIconLocation(path1)(0)
                Dim NumIcon As Integer = CInt(ShellIcons.ParseIconLocation(path1)(1))
                ' The icon is rebuilt from the restored location, and the new image is appended to
                ' the image list in the same way as in the locate handler.
                Dim oIcon As Icon = ShellIcons.GetIconFromFile(filename, NumIcon)
                imageList1.Images.Add(oIcon)
                Application.DoEvents()
                Me.listView1.SelectedItems(0).ImageIndex = -1
                Application.DoEvents()
                Me.listView1.SelectedItems(0).ImageIndex = imageList1.Images.Count - 1


                ' Black undoes the red marking that a locate leaves on a changed row.
                Me.listView1.SelectedItems(0).ForeColor = Color.Black
                Me.listView1_SelectedIndexChanged(Nothing, Nothing)

                ShellUtilities.NotifyShellChange()
            Catch exc As Exception
                ErrorLogger.Log(exc)
            End Try
        End If
    End Sub

#End Region

#Region "Timer_Management"

    Private Sub InitTimerManagement()
        timer_acquire_process_info.Enabled = True
        Me.contextMenuStrip1 = New ContextMenuStrip()
        contextMenuStrip1.ImageScalingSize = New Size(24, 24)
        ' Both menu items go through the _Click wrappers, which forward to the same ItemClick
        ' handlers that the bar buttons use.
        contextMenuStrip1.Items.Add(Translations.Tr("Locate file", 1565), ImageLoader.Load("btn_locate_file.Glyph"), AddressOf btn_locate_file_Click)
        contextMenuStrip1.Items.Add(Translations.Tr("Change linked file", 1608), ImageLoader.Load("btn_change_file_link.Glyph"), AddressOf btnChangeLinkedFile_Click)

        Me.listView1.ContextMenuStrip = contextMenuStrip1
        ' Rows and their icons are loaded last, after the context menu is attached to the list
        ' view.
        ShellRegistry.LoadShellHandlers(Me.listView1, imageList1)
    End Sub
#End Region

End Class
