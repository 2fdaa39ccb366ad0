' Lets the user move a folder that a registry value points to, or put it back at a computed
' default location. The form shows the selected row of the shared list in Context, whose text and
' sub-items 1 to 3 hold the display name, current path, value name and key path. Apply and Find
' copy the folder tree from the current path to the new one, optionally delete the source, write
' the new path as an expandable registry string, then rebuild the list from the registry. The
' private path and flag fields carry one copy job from PrepareCopy or PrepareDelete through
' RunCopy into the recursive helpers. Context must be assigned before the form is constructed,
' because the constructor reads its list at once.
Imports System.IO
Imports Microsoft.Win32
Imports Localizator

Public Class FolderCopyForm

    ''' <summary>
    ''' Holds the value name of the row currently being built by the loop in LoadRegistryEntries; it
    ''' is shared by every instance of the form.
    ''' </summary>
    Private Shared _currentValueName As String
    ''' <summary>
    ''' Must be set before New runs; every handler reads the selected row of Context.fs and reloads
    ''' that list afterwards.
    ''' </summary>
    Public Shared Context As AppState
    ''' <summary>
    ''' The row most recently built by LoadRegistryEntries; it is replaced for each row and is
    ''' shared across instances.
    ''' </summary>
    Private Shared _currentItem As ListViewItem
    ''' <summary>
    ''' The key opened most recently by LoadRegistryEntries; each block reassigns it before reading
    ''' values.
    ''' </summary>
    Private Shared _registryKey As RegistryKey
    ''' <summary>
    ''' Assigned by PrepareCopy and PrepareDelete just before RunCopy starts.
    ''' </summary>
    Private _mode As String
    ''' <summary>
    ''' Receives the createTarget argument of the prepare methods; RunCopy creates a missing target
    ''' directory on its own.
    ''' </summary>
    Private _createTarget As Boolean
    ''' <summary>
    ''' Reset to False at the start of RunCopy and set to True by any caught copy failure;
    ''' PrepareDelete removes the source only while it stays False.
    ''' </summary>
    Private _copyFailed As Boolean
    ''' <summary>
    ''' Only grows: AddFileCount adds to it, and nothing shown here resets it between counts.
    ''' </summary>
    Private _fileCount As Long
    ''' <summary>
    ''' Root of the copy destination; CopyDirectories prefixes it to every relative subdirectory
    ''' path.
    ''' </summary>
    Private _targetPath As String
    ''' <summary>
    ''' Root of the copy source; CopyDirectories strips its length from each subdirectory path to
    ''' get the relative part.
    ''' </summary>
    Private _sourcePath As String

    ''' <summary>
    ''' Fills the labels from the first selected row, if any row is selected. With no selection the
    ''' labels and the Find button keep their designer state.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.picIcon.Image = ImageLoader.a("InstallFolder")

        If Context.fs.SelectedItems.Count <> 0 Then
            Me.lblProgramName.Text = Context.fs.SelectedItems.Item(0).Text
            Me.lblCurrentPath.Text = Context.fs.SelectedItems.Item(0).SubItems(1).Text
            ' Find stays enabled only while IsProtectedPath reports that the current value differs
            ' from the default path it expects for this value name.
            Me.btnFind.Enabled = Not Me.IsProtectedPath(Context.fs.SelectedItems.Item(0).SubItems(2).Text, Me.lblCurrentPath.Text)
        End If

        ' Runs after the row data is loaded, so it only replaces captions and never the name or
        ' path labels.
        Me.ApplyLocalization()
    End Sub

    ''' <summary>
    ''' Each caption is looked up through Translations.Tr with its fallback text, its numeric id and
    ''' an empty argument array.
    ''' </summary>
    Public Sub ApplyLocalization()
        Me.lblAvailableCaption.Text = Translations.Tr("Available programs", 1643, New Object() {})
        Me.lblProposedCaption.Text = Translations.Tr("Proposed program", 1644, New Object() {})
        Me.lblTargetCaption.Text = Translations.Tr("Directory that will be safe:", 1645, New Object() {})

        ' Shows the text of the first option, so the group opens on the first choice.
        Me.rgDuplicateMode.EditValue = Translations.Tr(Translations.Tr("Ask me what to do, if it would be duplicated", 1646, New Object() {}), 1646, New Object() {})
        Me.btnFind.Text = Translations.Tr("Find", 1608, New Object() {})
        Me.btnApply.Text = Translations.Tr("&Apply", 1269, New Object() {})
        Me.btnClose.Text = Translations.Tr("Close", 1016, New Object() {})
        Me.Text = Translations.Tr("Program Installation Folder", 1651, New Object() {})

        ' The three options are in a fixed order, and the Apply and Find handlers choose their
        ' mode by the SelectedIndex of this group.
        Me.rgDuplicateMode.Properties.Items.Item(0).Description = Translations.Tr("Ask me what to do, if it would be duplicated", 1646, New Object() {})
        Me.rgDuplicateMode.Properties.Items.Item(1).Description = Translations.Tr("Overwrite duplicate entries", 1648, New Object() {})
        Me.rgDuplicateMode.Properties.Items.Item(2).Description = Translations.Tr("Get different names to the duplicate Appellations", 1650, New Object() {})
    End Sub

    ''' <summary>
    ''' Builds the proposed target from the chosen folder, a separator-like suffix taken from
    ''' Decode, and the last name of the current path. For example, with folder E:\Backup and
    ''' current path D:\Data\Docs, the text becomes E:\Backup, then the suffix, then Docs.
    ''' </summary>
    Private Sub TargetFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim folder As String = Nothing
        Dim key As Integer = 1

        Me.folderBrowser.ShowNewFolderButton = True
        Me.folderBrowser.Description = Translations.Tr("Find the target directory for your file:", 1615, New Object() {})

        If Me.folderBrowser.ShowDialog() = DialogResult.OK Then
            folder = Me.folderBrowser.SelectedPath

            ' Adds the suffix only when it is not already at the end, so the suffix is never
            ' doubled.
            If Not folder.EndsWith(Decode("Øñýîì.exe", key)) Then
                folder &= Decode("Øñýîì.exe", key)
            End If

            ' If the current path is empty, the row's display text serves as the leaf name
            ' instead; that needs a selected row, because Item(0) is read directly.
            If Me.lblCurrentPath.Text <> "" Then
                Me.txtTargetFolder.Text = folder & Path.GetFileName(Me.lblCurrentPath.Text)
            Else
                Me.txtTargetFolder.Text = folder & Context.fs.SelectedItems.Item(0).Text
            End If
        End If
    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates the target, moves the data and rewrites the registry value, then reloads the list.
    ''' The form closes afterward even when the try block logged an exception.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim key As Integer = 12

        ' When validation fails, nothing has been touched yet and the form stays open for
        ' correction.
        If Not Me.ValidateTarget() Then
            Return
        End If

        ' The copy runs on the UI thread, so the wait cursor is what the user sees during a long
        ' copy.
        Me.Cursor = Cursors.WaitCursor

        Try
            ' The index is turned into a string and compared with Decode results; the first match
            ' picks the mode string passed on to SaveRegistryValue.
            Dim selected As Integer = Me.rgDuplicateMode.SelectedIndex

            If selected.ToString() = Decode("Myñò", key) Then
                ' Passes the row's key path (sub-item 3), value name (sub-item 2), the current
                ' path and the typed target, in the order that SaveRegistryValue expects.
                Me.SaveRegistryValue(Decode("Myñò", key), Context.fs.SelectedItems.Item(0).SubItems(3).Text, Context.fs.SelectedItems.Item(0).SubItems(2).Text, Me.lblCurrentPath.Text, Me.txtTargetFolder.Text)
            Else
                Dim selectedAgain As Integer = Me.rgDuplicateMode.SelectedIndex

                If selectedAgain.ToString() = Decode("_È¾´w", key) Then
                    Me.SaveRegistryValue(Decode("_È¾´w", key), Context.fs.SelectedItems.Item(0).SubItems(3).Text, Context.fs.SelectedItems.Item(0).SubItems(2).Text, Me.lblCurrentPath.Text, Me.txtTargetFolder.Text)
                Else
                    ' Any index that matches neither earlier string falls through to this third
                    ' mode.
                    Me.SaveRegistryValue(Decode("", key), Context.fs.SelectedItems.Item(0).SubItems(3).Text, Context.fs.SelectedItems.Item(0).SubItems(2).Text, Me.lblCurrentPath.Text, Me.txtTargetFolder.Text)
                End If
            End If

            ' Lets pending UI messages run before the list is cleared and refilled.
            Application.DoEvents()
            Context.fs.Items.Clear()
            ' The list is rebuilt from the registry, so it shows the values just written and not
            ' the old row text.
            Me.LoadRegistryEntries(Context.fs)
            a.rl()
        Catch ex As Exception
            ' Exceptions from the copy, the registry write or the reload end up here; the rows
            ' already added to the list stay.
            ErrorLogger.b(ex)
        End Try

        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the list with one row for a value under a LocalMachine key, then one row for each
    ''' value name under a CurrentUser key. Each row's columns are display name, current value,
    ''' value name and key path, which are the sub-item indexes read elsewhere in this form.
    ''' </summary>
    Public Sub LoadRegistryEntries(ByVal list As ListView)
        Dim key As Integer = 4
        ' The array of four strings is reused for every row; each new ListViewItem is built from
        ' its contents at that moment.
        Dim columns As String() = New String(3) {}

        Try
            ' OpenSubKey returns Nothing for a missing key, so the GetValue call that follows
            ' throws, and the catch skips this row.
            _registryKey = Registry.LocalMachine.OpenSubKey(Decode("", key))
            columns(0) = Me.GetNameError(Decode("", key))
            ' Convert.ToString turns a missing value into an empty string, so that column is never
            ' Nothing.
            columns(1) = Convert.ToString(_registryKey.GetValue(Decode("", key)))
            columns(2) = Decode("", key)
            columns(3) = Decode("", key)
            _currentItem = New ListViewItem(columns)

            ' The colour rule is maroon for a critical entry that is at its default, black for any
            ' entry at its default path, and navy for an entry that has been moved.
            If Me.IsCriticalEntry(columns(2), columns(1)) Then
                _currentItem.ForeColor = Color.Maroon
            ElseIf Me.IsProtectedPath(columns(2), columns(1)) Then
                _currentItem.ForeColor = Color.Black
            Else
                _currentItem.ForeColor = Color.Navy
            End If

            list.Items.Add(_currentItem)
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try

        ' This block is separate from the first, so a failure on the LocalMachine row does not
        ' stop the CurrentUser rows.
        Try
            _registryKey = Registry.CurrentUser.OpenSubKey(Decode("qÇØ¼©ñò_Ë½ÍßÚ±Ð­¶¹½", key))
            ' If this key is missing, the Nothing result throws here and no CurrentUser rows are
            ' added.
            Dim valueNames As String() = _registryKey.GetValueNames()

            For Each entryName As String In valueNames
                _currentValueName = entryName
                columns(0) = Me.GetNameError(_currentValueName)
                columns(1) = Convert.ToString(_registryKey.GetValue(_currentValueName))
                columns(2) = _currentValueName
                ' Stores the same key string that was opened, so SaveRegistryValue and
                ' ApplyRegistryChanges can compare sub-item 3 to pick the hive.
                columns(3) = Decode("qÇØ¼©ñò_Ë½ÍßÚ±Ð­¶¹½", key)
                _currentItem = New ListViewItem(columns)

                If Me.IsCriticalEntry(columns(2), columns(1)) Then
                    _currentItem.ForeColor = Color.Maroon
                ElseIf Me.IsProtectedPath(columns(2), columns(1)) Then
                    _currentItem.ForeColor = Color.Black
                Else
                    _currentItem.ForeColor = Color.Navy
                End If

                list.Items.Add(_currentItem)
            Next
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the folder contents according to mode, then writes targetPath under the hive chosen by
    ''' keyPath. A mode that matches neither string skips the file work, and the registry write
    ''' still happens.
    ''' </summary>
    Public Sub SaveRegistryValue(ByVal mode As String, ByVal keyPath As String, ByVal valueName As String, ByVal sourcePath As String, ByVal targetPath As String)
        Dim key As Integer = 15

        Try
            ' File work needs both paths; with either path empty, only the registry is updated.
            If sourcePath <> "" AndAlso targetPath <> "" Then
                If mode = Decode("", key) Then
                    ' This mode copies the tree and then deletes the source, but only if no copy
                    ' error was recorded.
                    Me.PrepareDelete(sourcePath, targetPath, True)
                ElseIf mode = Decode("qÇØ¼ó_Á½ÅË¹_ÚÏ¾«ÄË", key) Then
                    Me.PrepareCopy(sourcePath, targetPath, True)
                End If
            End If
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try

        ' CreateSubKey opens the key or creates it with write access. Exceptions here are not
        ' caught in this method and reach the caller's catch.
        If keyPath = Decode("qÇØ¼ý_Á½ÅË¹_ÚÏ¾«ÄË", key) Then
            ' ExpandString lets environment variables in the stored path be expanded when the
            ' value is read.
            Registry.CurrentUser.CreateSubKey(Decode("qÇØ¼ý_Á½ÅË¹_ÚÏ¾«ÄË", key)).SetValue(valueName, targetPath, RegistryValueKind.ExpandString)
        ElseIf keyPath = Decode("", key) Then
            ' Writing under LocalMachine needs write rights there; if those are missing the call
            ' throws and the caller logs it.
            Registry.LocalMachine.CreateSubKey(Decode("qÇØ¼ý_Á½ÅË¹_ÚÏ¾«ÄË", key)).SetValue(valueName, targetPath, RegistryValueKind.ExpandString)
        End If
    End Sub

    ''' <summary>
    ''' Runs its checks in order and stops at the first failure, focusing the text box. A same-drive
    ''' target only asks for confirmation, while a target equal to the current path is always
    ''' refused.
    ''' </summary>
    Private Function ValidateTarget() As Boolean
        Dim targetDrive As Char = Nothing
        Dim sourceDrive As Char = Nothing
        Dim key As Integer = 2

        If Me.txtTargetFolder.Text = "" Then
            MessageBox.Show(Translations.Tr("First enter folder you want to safe.", 1616, New Object() {}), Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("Warning Message", 1002, New Object() {}), 1002, New Object() {}), 1002, New Object() {}), 1002, New Object() {}), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Me.txtTargetFolder.Focus()
            Return False
        End If

        ' Rejects three characters or fewer. For example, D:\ (3) is refused and D:\X (4) passes
        ' this check.
        If Me.txtTargetFolder.Text.Length <= 3 Then
            MessageBox.Show(Translations.Tr(Decode("", key), 1617, New Object() {}), Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("Warning Message", 1002, New Object() {}), 1002, New Object() {}), 1002, New Object() {}), 1002, New Object() {}), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Me.txtTargetFolder.Focus()
            Return False
        End If

        ' The drive and equality checks run only when a current path is known.
        If Me.lblCurrentPath.Text <> "" Then
            targetDrive = Me.txtTargetFolder.Text.Chars(0)
            sourceDrive = Me.lblCurrentPath.Text.Chars(0)

            ' Compares the first characters without regard to case, so c:\a and C:\b count as the
            ' same drive and bring up the Yes/No question.
            If targetDrive.ToString().ToLower() = sourceDrive.ToString().ToLower() Then
                ' Answering No cancels, and Yes continues to the equality check.
                If MessageBox.Show(Translations.Tr(Decode("", key), 1618, New Object() {}), Translations.Tr(Translations.Tr(Decode("", key), 1035, New Object() {}), 1035, New Object() {}), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Return False
                End If
            End If

            ' The equality check ignores case only; D:\Docs and D:\Docs\ are different strings and
            ' both pass.
            If Me.txtTargetFolder.Text.ToLower() = Me.lblCurrentPath.Text.ToLower() Then
                MessageBox.Show(Translations.Tr(Decode("", key), 1619, New Object() {}), Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("Warning Message", 1002, New Object() {}), 1002, New Object() {}), 1002, New Object() {}), 1002, New Object() {}), MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Me.txtTargetFolder.Focus()
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Maps a lowercased value name to its translated display name. An unknown name is returned in
    ''' lowercase, so MyFolder shows as myfolder.
    ''' </summary>
    Public Function GetNameError(ByVal valueName As String) As String
        Dim key As Integer = 12

        ' Lowercasing first means the Case labels must be lowercase to match; with duplicate
        ' labels, the first matching Case wins.
        valueName = valueName.ToLower()

        Select Case valueName
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1620, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1621, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1622, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1623, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1153, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1624, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1625, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1626, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1627, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1628, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1629, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1630, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1631, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1632, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1633, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1634, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1635, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1636, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1637, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1137, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1638, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 1639, New Object() {})
            Case Decode("", key)
                Return Translations.Tr(Decode("", key), 2579, New Object() {})
        End Select

        Return valueName
    End Function

    ''' <summary>
    ''' Returns True only when the name is one of six listed names and IsProtectedPath also reports
    ''' it at its default path. A listed name that has been moved therefore gets False.
    ''' </summary>
    Private Function IsCriticalEntry(ByVal valueName As String, ByVal currentValue As String) As Boolean
        Dim key As Integer = 1

        valueName = valueName.ToLower()
        Dim names As String() = New String() {Decode("", key), Decode("", key), Decode("", key), Decode("", key), Decode("", key), Decode("", key)}

        For Each candidate As String In names
            If valueName = candidate Then
                ' The name passed on is already lowercase; IsProtectedPath lowercases it again
                ' without changing it.
                If Me.IsProtectedPath(valueName, currentValue) Then
                    Return True
                End If
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Computes the default path expected for a value name and reports whether currentValue equals
    ''' it, ignoring case. An unknown name leaves expected empty and returns False.
    ''' </summary>
    Public Function IsProtectedPath(ByVal valueName As String, ByVal currentValue As String) As Boolean
        Dim key As Integer = 11
        Dim result As Boolean = False
        Dim expected As String = ""
        Dim userRoot As String

        If Theme.x Then
            ' The base is the root of the system drive, a Decode segment and the user name. With
            ' C:\Windows\System32 and user user1, that is C:\, the segment, then user1.
            userRoot = Path.GetPathRoot(Environment.SystemDirectory) & Decode("", key) & Environment.UserName
        Else
            userRoot = Path.GetPathRoot(Environment.SystemDirectory) & Decode("", key) & Environment.UserName
        End If

        valueName = valueName.ToLower()

        ' This first table applies only when Theme.x is set; the second table below always runs
        ' and replaces expected whenever it also matches the name.
        If Theme.x Then
            Select Case valueName
                Case Decode("", key)
                    expected = userRoot & Decode("", key)
                Case Decode("", key)
                    expected = userRoot & Decode("", key)
                Case Decode("", key)
                    expected = userRoot & Decode("", key)
                Case Decode("", key)
                    expected = userRoot & Decode("", key)
                Case Decode("", key)
                    expected = userRoot & Decode("", key)
                Case Decode("", key)
                    expected = userRoot & Decode("", key)
                Case Decode("", key)
                    expected = userRoot & Decode("", key)
                Case Decode("", key)
                    expected = userRoot & Decode("", key)
                Case Decode("", key)
                    expected = userRoot & Decode("", key)
                Case Decode("", key)
                    expected = userRoot & Decode("", key)
                Case Decode("", key)
                    expected = userRoot & Decode("", key)
                Case Decode("", key)
                    expected = userRoot & Decode("", key)
                Case Decode("", key)
                    expected = userRoot & Decode("", key)
                Case Decode("", key)
                    expected = userRoot & Decode("", key)
                Case Decode("", key)
                    expected = userRoot & Decode("", key)
                Case Decode("", key)
                    expected = userRoot & Decode("", key)
                Case Decode("", key)
                    expected = userRoot & Decode("", key)
                Case Decode("", key)
                    expected = userRoot & Decode("", key)
                Case Decode("", key)
                    expected = userRoot & Decode("", key)
                Case Decode("", key)
                    expected = userRoot & Decode("", key)
                Case Decode("", key)
                    ' Directory.GetParent of C:\Windows\System32 is C:\Windows, and the Decode
                    ' part is appended to that text.
                    expected = String.Concat(Directory.GetParent(Environment.SystemDirectory), Decode("", key))
            End Select
        End If

        Select Case valueName
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = userRoot & Decode("", key)
            Case Decode("", key)
                expected = String.Concat(Directory.GetParent(Environment.SystemDirectory), Decode("", key))
            Case Decode("", key)
                expected = userRoot & Decode("", key)
        End Select

        ' An empty expected value skips the comparison and leaves result False.
        If expected <> "" Then
            Try
                ' A Nothing currentValue throws at ToLower; the catch logs it and the method
                ' returns False.
                If currentValue.ToLower() = expected.ToLower() Then
                    Return True
                End If
                result = False
            Catch ex As Exception
                ErrorLogger.b(ex)
            End Try
        End If

        Return result
    End Function

    ''' <summary>
    ''' Stores the job in the fields and copies the tree; the source is left in place.
    ''' </summary>
    Public Sub PrepareCopy(ByVal sourcePath As String, ByVal targetPath As String, ByVal createTarget As Boolean)
        Dim key As Integer = 10
        _sourcePath = sourcePath
        _targetPath = targetPath
        _createTarget = createTarget
        _mode = Decode("", key)
        Me.RunCopy()
    End Sub

    ''' <summary>
    ''' Copies like PrepareCopy, then removes the whole source tree, but only if no file or
    ''' directory failed to copy.
    ''' </summary>
    Public Sub PrepareDelete(ByVal sourcePath As String, ByVal targetPath As String, ByVal createTarget As Boolean)
        Dim key As Integer = 10
        _sourcePath = sourcePath
        _targetPath = targetPath
        _createTarget = createTarget
        _mode = Decode("", key)
        Me.RunCopy()

        Try
            ' Errors from the recursive delete are swallowed, so a partly deleted source is left
            ' as it is without any log entry.
            If Not _copyFailed Then Directory.Delete(_sourcePath, True)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Copies top-level files first and then each subtree. Errors caught inside the helpers set the
    ''' flag and let the copy continue, while errors here abort the rest.
    ''' </summary>
    Private Sub RunCopy()
        _copyFailed = False
        Try
            ' CreateDirectory also creates any missing parent directories of the target.
            If Not Directory.Exists(_targetPath) Then
                Directory.CreateDirectory(_targetPath)
            End If

            Application.DoEvents()
            Me.CopyFiles(_sourcePath, _targetPath)
            ' Takes only the source path and builds target paths from _sourcePath and _targetPath,
            ' so the fields must be set first.
            Me.CopyDirectories(_sourcePath)
        Catch ex As Exception
            _copyFailed = True
            ErrorLogger.b(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the files in the source root and in every descendant directory, adding the total to
    ''' _fileCount.
    ''' </summary>
    Private Sub CountAllFiles()
        Try
            Me.AddFileCount(_sourcePath)
            Me.CountFilesRecursive(_sourcePath)
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A subdirectory that cannot be read is logged and skipped, and its siblings are still
    ''' counted.
    ''' </summary>
    Private Sub CountFilesRecursive(ByVal folder As String)
        For Each subDir As String In Directory.GetDirectories(folder)
            Try
                Me.AddFileCount(subDir)
                Me.CountFilesRecursive(subDir)
            Catch ex As Exception
                ErrorLogger.b(ex)
            End Try
        Next
    End Sub

    Private Sub AddFileCount(ByVal folder As String)
        _fileCount += Directory.GetFiles(folder).Length
    End Sub

    ''' <summary>
    ''' Walks the tree depth-first, recreating each subdirectory under _targetPath and copying its
    ''' files before going deeper.
    ''' </summary>
    Private Sub CopyDirectories(ByVal sourceDir As String)
        Dim key As Integer = 16

        For Each subDir As String In Directory.GetDirectories(sourceDir)
            ' Strips the source prefix and one separator. With _sourcePath D:\Docs and subDir
            ' D:\Docs\A\B, the relative part is A\B. A trailing separator on _sourcePath would cut
            ' one more character.
            Dim targetDir As String = _targetPath & Decode("", key) & subDir.Remove(0, _sourcePath.Length + 1)
            ' Creating a directory that already exists is not an error, so copying again into an
            ' earlier target works.
            Directory.CreateDirectory(targetDir)

            Try
                Me.CopyFiles(subDir, targetDir)
                Me.CopyDirectories(subDir)
            Catch ex As Exception
                ' A failed subtree marks the job as failed, which stops PrepareDelete from
                ' deleting, and the loop moves on to the next sibling.
                _copyFailed = True
                ErrorLogger.b(ex)
            End Try

            Application.DoEvents()
        Next
    End Sub

    Private Sub CopyFiles(ByVal sourceDir As String, ByVal targetDir As String)
        Dim key As Integer = 4

        For Each filePath As String In Directory.GetFiles(sourceDir)
            Try
                ' Overwrite is True, so files that already exist in the target are replaced.
                File.Copy(filePath, targetDir & Decode("", key) & Path.GetFileName(filePath), True)
            Catch ex As Exception
                ' One failed file marks the whole job as failed, and the remaining files are still
                ' copied.
                _copyFailed = True
                ErrorLogger.b(ex)
            End Try

            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Moves the folder back to its computed default location after a Yes/No confirmation. Without
    ''' a current path it only warns and returns.
    ''' </summary>
    Private Sub FindButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim key As Integer = 1

        If Me.lblCurrentPath.Text = "" Then
            MessageBox.Show(Translations.Tr(Decode("", key), 1640, New Object() {}), Translations.Tr(Translations.Tr(Translations.Tr(Translations.Tr("Warning Message", 1002, New Object() {}), 1002, New Object() {}), 1002, New Object() {}), 1002, New Object() {}), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return
        End If

        ' The prompt is built from two translated parts with the program name between them;
        ' answering No leaves everything unchanged.
        If MessageBox.Show(Translations.Tr(Decode("", key), 1641, New Object() {}) & Me.lblProgramName.Text & Translations.Tr(Decode("", key), 1642, New Object() {}), Translations.Tr(Translations.Tr(Decode("", key), 1035, New Object() {}), 1035, New Object() {}), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Return
        End If

        Try
            Dim selected As Integer = Me.rgDuplicateMode.SelectedIndex

            ' As in Apply, the mode string is chosen by comparing the radio index, turned into
            ' text, with Decode results.
            If selected.ToString() = Decode("Óòù»°_¿Á½ÅË¹»°_ÚÏ¾«ÄË", key) Then
                Me.ApplyRegistryChanges(Decode("", key), Context.fs.SelectedItems.Item(0).SubItems(3).Text, Context.fs.SelectedItems.Item(0).SubItems(2).Text, Me.lblCurrentPath.Text)
            Else
                Dim selectedAgain As Integer = Me.rgDuplicateMode.SelectedIndex

                If selectedAgain.ToString() = Decode("", key) Then
                    Me.ApplyRegistryChanges(Decode("", key), Context.fs.SelectedItems.Item(0).SubItems(3).Text, Context.fs.SelectedItems.Item(0).SubItems(2).Text, Me.lblCurrentPath.Text)
                Else
                    Me.ApplyRegistryChanges(Decode("", key), Context.fs.SelectedItems.Item(0).SubItems(3).Text, Context.fs.SelectedItems.Item(0).SubItems(2).Text, Me.lblCurrentPath.Text)
                End If
            End If

            ' The list is reloaded from the registry, and then the form closes even if an error
            ' was logged.
            Context.fs.Items.Clear()
            Me.LoadRegistryEntries(Context.fs)
            a.rl()
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try

        Me.Close()
    End Sub

    ''' <summary>
    ''' Chooses a registry value (newValue) and a physical folder (targetPath) from keyPath and the
    ''' lowercased value name, moves the files there according to mode, and writes newValue to the
    ''' registry. The two strings come from separate Decode results.
    ''' </summary>
    Public Sub ApplyRegistryChanges(ByVal mode As String, ByVal keyPath As String, ByVal valueName As String, ByVal sourcePath As String)
        Dim key As Integer = 1
        Dim userRoot As String
        Dim newValue As String = ""
        Dim targetPath As String = ""

        If Theme.x Then
            ' The user root is built the same way as in IsProtectedPath, so these targets line up
            ' with what that method treats as default.
            userRoot = Path.GetPathRoot(Environment.SystemDirectory) & Decode("", key) & Environment.UserName
        Else
            userRoot = Path.GetPathRoot(Environment.SystemDirectory) & Decode("", key) & Environment.UserName
        End If

        ' Under Theme.x, this first table sets both strings; the table below can replace them when
        ' the same name matches there.
        If Theme.x Then
            valueName = valueName.ToLower()

            If keyPath = Decode("", key) Then
                Select Case valueName
                    Case Decode("", key)
                        newValue = Decode("", key)
                        targetPath = userRoot & Decode("", key)
                    Case Decode("", key)
                        newValue = Decode("", key)
                        targetPath = userRoot & Decode("", key)
                    Case Decode("", key)
                        newValue = Decode("", key)
                        targetPath = userRoot & Decode("", key)
                    Case Decode("", key)
                        newValue = Decode("", key)
                        targetPath = userRoot & Decode("", key)
                    Case Decode("", key)
                        newValue = Decode("", key)
                        targetPath = userRoot & Decode("", key)
                    Case Decode("", key)
                        newValue = Decode("", key)
                        targetPath = userRoot & Decode("", key)
                    Case Decode("", key)
                        newValue = Decode("", key)
                        targetPath = userRoot & Decode("", key)
                    Case Decode("", key)
                        newValue = Decode("", key)
                        targetPath = userRoot & Decode("", key)
                    Case Decode("", key)
                        newValue = Decode("", key)
                        targetPath = userRoot & Decode("", key)
                    Case Decode("", key)
                        newValue = Decode("", key)
                        targetPath = userRoot & Decode("", key)
                    Case Decode("", key)
                        newValue = Decode("", key)
                        targetPath = userRoot & Decode("", key)
                    Case Decode("", key)
                        newValue = Decode("", key)
                        targetPath = userRoot & Decode("", key)
                    Case Decode("", key)
                        newValue = Decode("", key)
                        targetPath = userRoot & Decode("", key)
                    Case Decode("", key)
                        newValue = Decode("", key)
                        targetPath = userRoot & Decode("", key)
                    Case Decode("", key)
                        newValue = Decode("", key)
                        targetPath = userRoot & Decode("", key)
                    Case Decode("", key)
                        newValue = Decode("", key)
                        targetPath = userRoot & Decode("", key)
                    Case Decode("", key)
                        newValue = Decode("", key)
                        targetPath = userRoot & Decode("", key)
                    Case Decode("", key)
                        newValue = Decode("", key)
                        targetPath = userRoot & Decode("", key)
                    Case Decode("", key)
                        newValue = Decode("", key)
                        targetPath = userRoot & Decode("", key)
                    Case Decode("", key)
                        newValue = Decode("", key)
                        targetPath = userRoot & Decode("", key)
                End Select
            End If
        End If

        ' Lowercasing again lets the second table match whether or not the Theme.x branch ran.
        valueName = valueName.ToLower()

        If keyPath = Decode("", key) Then
            Select Case valueName
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
                Case Decode("", key)
                    newValue = Decode("", key)
                    targetPath = userRoot & Decode("", key)
            End Select
        ElseIf keyPath = Decode("", key) Then
            ' This key path gets a single fixed value and a folder under the parent of the system
            ' directory, whatever the value name is.
            newValue = Decode("", key)
            targetPath = String.Concat(Directory.GetParent(Environment.SystemDirectory), Decode("", key))
        End If

        ' If no table matched, targetPath is empty; RunCopy's CreateDirectory then fails,
        ' _copyFailed is set, and PrepareDelete keeps the source.
        If mode = Decode("", key) Then
            Me.PrepareDelete(sourcePath, targetPath, True)
        ElseIf mode = Decode("", key) Then
            Me.PrepareCopy(sourcePath, targetPath, True)
        End If

        ' Exceptions from this write are not caught here and reach the catch in FindButton_Click.
        If keyPath = Decode("", key) Then
            Registry.CurrentUser.CreateSubKey(Decode("", key)).SetValue(valueName, newValue, RegistryValueKind.ExpandString)
        ElseIf keyPath = Decode("", key) Then
            Registry.LocalMachine.CreateSubKey(Decode("", key)).SetValue(valueName, newValue, RegistryValueKind.ExpandString)
        End If
    End Sub

End Class
