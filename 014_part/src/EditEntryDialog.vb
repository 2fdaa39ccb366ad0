' Lets the user relocate the folder behind the entry selected in the main form's list, move or
' copy its contents there, and record the new path as an expandable-string value under the
' InstallationSearch registry key. The constructor reads the selected row from the shared
' _mainForm list. btnSave_Click checks input with ValidateInput, then WriteEntry starts BeginMove,
' which runs CopyDirectory and its recursive helpers over the shared sourceDir, targetDir and
' copyFailed fields. LoadRegistryEntries then rebuilds the list from the machine and user keys.
' btnDefault_Click takes the same route through SaveEntry toward a computed default folder.
' _mainForm has to be assigned before the dialog is constructed, because the constructor
' dereferences it.
Imports Microsoft.Win32

Public Class EditEntryDialog

    ''' <summary>
    ''' Name of the registry value being turned into a row while LoadRegistryEntries walks the user
    ''' key; it is shared by every instance of the dialog.
    ''' </summary>
    Private Shared actkey As String
    ''' <summary>
    ''' Owner list shared by all instances. Its rows carry columns in the order LoadRegistryEntries
    ''' builds them: 0 display name, 1 stored path, 2 value name, 3 full root key path. Every
    ''' handler here indexes SelectedItems(0) by those positions.
    ''' </summary>
    Public Shared _mainForm As PathListControl
    ''' <summary>
    ''' Reused for each row that LoadRegistryEntries adds; each row gets a new instance before it is
    ''' added.
    ''' </summary>
    Private Shared listviewi As ListViewItem
    ''' <summary>
    ''' Key handle opened by LoadRegistryEntries, first on the machine hive and then on the user
    ''' hive; the second assignment replaces the first.
    ''' </summary>
    Private Shared view As RegistryKey
    'inicializacia variables
    Private operation As String
    ''' <summary>
    ''' The next three fields hold the arguments of BeginCopy or BeginMove, so the recursive copy
    ''' helpers can map every source folder onto the target tree without passing the roots down.
    ''' </summary>
    Private createTarget As Boolean
    Private targetDir As String
    Private sourceDir As String
    ''' <summary>
    ''' Reset by CopyDirectory and set by any failed file or subfolder copy. BeginMove reads it to
    ''' decide whether the source may be deleted.
    ''' </summary>
    Private copyFailed As Boolean

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Nastavenie ikony Inštalačného adresára
        pictureEdit.Image = ImageLoader.a("Installation")
        'ziskanie hodnot Adresár aplikácie a Kľúč v registroch
        If _mainForm._fileList.SelectedItems.Count <> 0 Then
            ' lblTarget gets the display name from column 0 and lblKey gets the stored path from
            ' column 1. btnDefault is then disabled when PathExists finds that path already equal
            ' to the default for that value name. With no selection the labels keep their designer
            ' values.
            lblTarget.Text = _mainForm._fileList.SelectedItems(0).Text
            lblKey.Text = _mainForm._fileList.SelectedItems(0).SubItems(1).Text
            'Zistenie ci uz je nieco z danou hodnotou nastavené
            btnDefault.Enabled = Not PathExists(_mainForm._fileList.SelectedItems(0).SubItems(2).Text, lblKey.Text)
        End If

    End Sub

    'sub pre vyber priecinka(volanie dialogu)
    Private Sub tbxPath_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Builds the proposed target from the chosen folder plus the last segment of the current
        ' path. For example, choosing D:\Apps while the current path is C:\Old\Tool gives
        ' D:\Apps\Tool. If the current path ends in a backslash, GetFileName returns an empty
        ' string and the target is just the chosen folder.
        Dim t As String
        FolderBrowserDialog1.ShowNewFolderButton = True
        FolderBrowserDialog1.Description = Localizator.SG.Get(1615, "Zvoľte adresár kde vyberiete voľný priečinok potom zvolíte OK")
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            t = FolderBrowserDialog1.SelectedPath
            ' Adds exactly one separator before appending. A drive root such as D:\ already ends
            ' with one, so it is left unchanged.
            If Not (t.EndsWith("\")) Then
                t += "\"
            End If
            If lblKey.Text <> "" Then
                tbxPath.Text = t + IO.Path.GetFileName(lblKey.Text)
            Else
                ' With no current path, the row's display text is used as the folder name. This
                ' reads the first selected row, so it expects a selection.
                tbxPath.Text = t + _mainForm._fileList.SelectedItems(0).Text
            End If
        End If
    End Sub

    'sub pre udalosť zrušiť okno
    Private Sub btnCancle_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Closes without touching files or the registry.
        Me.Close()
    End Sub

    'sub pre udalosť uložiť
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' When validation fails, nothing is written and the dialog stays open with focus on
        ' tbxPath.
        If ValidateInput() Then
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Each of the three branches passes the same arguments: the user root string as
                ' regk, column 3 to pick the hive, column 2 as value name, then the current and
                ' new paths.
                If rgTypes.SelectedIndex.ToString = "0" Then 'minulý inštalačný priečinok
                    ' Because regk equals the user root string, WriteEntry moves the folder rather
                    ' than copying it. Column 3 decides whether the user or the machine hive
                    ' receives the new value.
                    WriteEntry("HKEY_CURRENT_USER\Software\SystemInformer\InstallationSearch", _mainForm._fileList.SelectedItems(0).SubItems(3).Text, _mainForm._fileList.SelectedItems(0).SubItems(2).Text, lblKey.Text, tbxPath.Text)
                ElseIf rgTypes.SelectedIndex.ToString = "1" Then 'iný adresár pre inštaláciu
                    WriteEntry("HKEY_CURRENT_USER\Software\SystemInformer\InstallationSearch", _mainForm._fileList.SelectedItems(0).SubItems(3).Text, _mainForm._fileList.SelectedItems(0).SubItems(2).Text, lblKey.Text, tbxPath.Text)
                Else
                    WriteEntry("HKEY_CURRENT_USER\Software\SystemInformer\InstallationSearch", _mainForm._fileList.SelectedItems(0).SubItems(3).Text, _mainForm._fileList.SelectedItems(0).SubItems(2).Text, lblKey.Text, tbxPath.Text)
                End If
                ' Lets pending window messages run after the possibly long file move, before the
                ' list is rebuilt.
                Application.DoEvents()
                ' Cleared first because LoadRegistryEntries only appends rows; without this every
                ' entry would appear twice.
                _mainForm._fileList.Items.Clear()
                LoadRegistryEntries(_mainForm._fileList)
                ProcessKiller.ConfirmAndKill()

            Catch ex As Exception
                ' Registry write failures land here and are logged. The dialog still closes below,
                ' so the user gets no error message.
                ErrorLogger.b(ex)
            End Try
            Me.Close()
        End If
    End Sub

    'sub pre vyplnenie listview hodnotami
    Public Sub LoadRegistryEntries(ByVal lwv As ListView)
        ' Column order is display name, stored path, value name, root key path, and the other
        ' handlers rely on it. The ListViewItem constructor builds its subitems from the array's
        ' current contents, so reusing the array does not alter earlier rows.
        Dim subitms(3) As String

        ' Adds a single row for the machine key. If the key is absent, view is Nothing and
        ' GetValue throws; that is caught and logged, and the user rows still load because the
        ' second block has its own Try.
        Try
            'ziskanie imformacii o ulozených nastaveniach
            view = Registry.LocalMachine.OpenSubKey("Software\SystemInformer\InstallationSearch")

            subitms(0) = GetDisplayName("Software\SystemInformer\InstallationSearch")
            ' Convert.ToString turns a missing value (Nothing) into an empty string, so the path
            ' column is never Nothing.
            subitms(1) = Convert.ToString(view.GetValue("Software\SystemInformer\InstallationSearch"))
            subitms(2) = "Software\SystemInformer\InstallationSearch"

            subitms(3) = "HKEY_LOCAL_MACHINE\Software\SystemInformer\InstallationSearch"
            listviewi = New ListViewItem(subitms)
            ' Checked in this order because IsKnownEntry only returns True when PathExists also
            ' does. Testing Black first would hide every Maroon row. Navy marks paths that differ
            ' from the computed default.
            If IsKnownEntry(subitms(2), subitms(1)) Then
                listviewi.ForeColor = Color.Maroon
            ElseIf PathExists(subitms(2), subitms(1)) Then
                listviewi.ForeColor = Color.Black
            Else
                listviewi.ForeColor = Color.Navy
            End If
            lwv.Items.Add(listviewi)

        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try

        ' Adds one row per value under the user key. A missing key throws on GetValueNames and the
        ' whole block is logged with no user rows added; a key with no values adds nothing.
        Try
            'ziskanie imformacii o ulozených nastaveniach
            view = Registry.CurrentUser.OpenSubKey("Software\SystemInformer\InstallationSearch")
            Dim values As String() = view.GetValueNames

            Dim i As Integer

            For i = 0 To values.Length - 1
                actkey = values(i)

                subitms(0) = GetDisplayName(actkey)
                subitms(1) = Convert.ToString(view.GetValue(actkey))
                subitms(2) = actkey
                ' Every user row gets the user root string in column 3, so saving such a row
                ' writes back to the user hive.
                subitms(3) = "HKEY_CURRENT_USER\Software\SystemInformer\InstallationSearch"

                listviewi = New ListViewItem(subitms)

                If IsKnownEntry(subitms(2), subitms(1)) Then
                    listviewi.ForeColor = Color.Maroon
                ElseIf PathExists(subitms(2), subitms(1)) Then
                    listviewi.ForeColor = Color.Black
                Else
                    listviewi.ForeColor = Color.Navy
                End If

                lwv.Items.Add(listviewi)

            Next

        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    'sub pre zápis do registrov 
    Public Sub WriteEntry(ByVal regk As String, ByVal valstr As String, ByVal key As String, ByVal oldpath As String, ByVal newpath As String)
        ' Files are touched only when both paths are non-empty. regk equal to the user root string
        ' means move, an empty regk means copy, and any other value skips the file step. File
        ' errors are logged here, and the registry write below still runs.
        Try
            If oldpath <> "" AndAlso newpath <> "" Then
                If regk = "HKEY_CURRENT_USER\Software\SystemInformer\InstallationSearch" Then
                    BeginMove(oldpath, newpath, True)
                ElseIf regk = "" Then
                    BeginCopy(oldpath, newpath, True)
                End If
            End If
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try

        ' valstr picks the hive; any other string writes nothing. CreateSubKey opens the key or
        ' creates it. ExpandString makes %VAR% references in the path expand when the value is
        ' read.
        If valstr = "HKEY_CURRENT_USER\Software\SystemInformer\InstallationSearch" Then
            Registry.CurrentUser.CreateSubKey("Software\SystemInformer\InstallationSearch").SetValue(key, newpath, RegistryValueKind.ExpandString)
        ElseIf valstr = "HKEY_LOCAL_MACHINE\Software\SystemInformer\InstallationSearch" Then
            Registry.LocalMachine.CreateSubKey("Software\SystemInformer\InstallationSearch").SetValue(key, newpath, RegistryValueKind.ExpandString)
        End If
    End Sub

    ''' <summary>
    ''' Rules are checked in this order: an empty path is an error; three characters or fewer, such
    ''' as D:\, is an error. When a current path exists, a matching first character ignoring case
    ''' (c:\x against C:\y) asks Yes/No and No cancels. A path identical to the current one ignoring
    ''' case is an error.
    ''' </summary>
    Private Function ValidateInput() As Boolean
        Dim chr As Char, ostree As Char
        'kontrola čo treba zadat
        If tbxPath.Text = "" Then
            ' The title is the localized text for id 1002, looked up through nested calls that all
            ' use the same id.
            MessageBox.Show(Localizator.SG.Get(1616, "Je nutné zadať v spodnej časti hodnotu"), Localizator.SG.Get(1002, Localizator.SG.Get(1002, Localizator.SG.Get(1002, Localizator.SG.Get(1002, "Chyba")))), MessageBoxButtons.OK, MessageBoxIcon.Error)
            tbxPath.Focus() 'Set focus to the TextBox

            Return False

        ElseIf tbxPath.Text.Length <= 3 Then
            MessageBox.Show(Localizator.SG.Get(1617, "Je nutné zadať v spodnej časti korektnú cestu voľného adresára"), Localizator.SG.Get(1002, Localizator.SG.Get(1002, Localizator.SG.Get(1002, Localizator.SG.Get(1002, "Chyba")))), MessageBoxButtons.OK, MessageBoxIcon.Error)
            tbxPath.Focus()
            Return False
        ElseIf lblKey.Text <> "" Then
            chr = tbxPath.Text(0)
            ostree = lblKey.Text(0)
            If chr.ToString.ToLower = ostree.ToString.ToLower Then
                If MessageBox.Show(Localizator.SG.Get(1618, "Chceš pokračovať aj napriek tomu , že si zmenil virtuálny disk, na ktorom leží aplikácia?"), Localizator.SG.Get(1035, Localizator.SG.Get(1035, "Otázka")), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Return False ' Exit the function
                End If
            End If
            ' Runs even after the user answered Yes above, so moving a folder onto itself is still
            ' refused.
            If tbxPath.Text.ToLower = lblKey.Text.ToLower Then
                MessageBox.Show(Localizator.SG.Get(1619, ""), Localizator.SG.Get(1002, Localizator.SG.Get(1002, Localizator.SG.Get(1002, Localizator.SG.Get(1002, "Chyba")))), MessageBoxButtons.OK, MessageBoxIcon.Error)
                tbxPath.Focus()
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Lowercases the name and maps known names to localized labels through Localizator.SG.Get(id,
    ''' fallback). An unknown name comes back lowercased, so MyTool is shown as mytool.
    ''' </summary>
    Public Function GetDisplayName(ByVal item As String) As String
        item = item.ToLower()
        Select Case item
            Case "hkey_current_user"
                Return Localizator.SG.Get(1620, "Miesto uloženia: Aktuálny užívateľ")
            Case "hkey_local_machine"
                Return Localizator.SG.Get(1621, "Miesto uloženia: Local machine")
            Case "activedesktop"
                Return Localizator.SG.Get(1622, "Active Desktop")
            Case "allow"
                Return Localizator.SG.Get(1623, "Povoliť priame programovanie Active Desktop-u")
            Case "channelupdate"
                Return Localizator.SG.Get(1153, "Povoliť aktualizácie kanálov Active Desktop-u (Netherlands -> Special Hack)")
            Case "allowpopups"
                Return Localizator.SG.Get(1624, "Povoliť automatické uzatváranie aplikácií")
            Case "cookieexplorer"
                Return Localizator.SG.Get(1625, "Nastavenie Cookies - Prieskumník")
            Case "allowonlytrustpolicy"
                Return Localizator.SG.Get(1626, "Povoliť len dôveryhodné Cookie")
            Case "denythirdparty"
                Return Localizator.SG.Get(1627, "Vždy blokovať cookie náležiace tretej strane")
            Case "setforssecure"
                Return Localizator.SG.Get(1628, "Nastavenia Cookies - Aplikácia")
            Case "cookies"
                Return Localizator.SG.Get(1629, "Cookies")
            Case "cpl_explorer"
                Return Localizator.SG.Get(1630, "Nástroj ""Možnosti internetu"" - Prieskumník")
            Case "disablecrypting"
                Return Localizator.SG.Get(1631, "Vypnúť podporu šifrovania - HTTPS")
            Case "secsettingsreversecheckstatus"
                Return Localizator.SG.Get(1632, "Kontrolovať nezhodné certifikáty serverov?")
            Case "advanced"
                Return Localizator.SG.Get(1633, "Inštaller - Advanced.cpl")
            Case "allowiewithftp"
                Return Localizator.SG.Get(1634, "Povoliť používanie Microsoft Internet Exploreru pre FTP?")
            Case "blurfocus"
                Return Localizator.SG.Get(1635, " Animovať políčka trochu z čiernej")
            Case "configured"
                Return Localizator.SG.Get(1636, "rozlišovacích vlastností strán.")
            Case "ftp"
                Return Localizator.SG.Get(1637, "Samostaný FTP klient pre stránky")
            Case "disablevistoggle"
                Return Localizator.SG.Get(1137, "Vypnúť Active Service Pack-y")
            Case "advancedoptions"
                Return Localizator.SG.Get(1638, "Inštaller - Extra Options")
            Case "apptheme"
                Return Localizator.SG.Get(1639, "Okruh témy aplikácie")
            Case "internettimeout"
                Return Localizator.SG.Get(2579, "Nastavenie zastavovania prenosu")
        End Select
        Return item
    End Function

    ''' <summary>
    ''' Returns True only when the lowercased value name is one of the listed names and PathExists
    ''' confirms that its stored path equals that name's default.
    ''' </summary>
    Private Function IsKnownEntry(ByVal keyStr As String, ByVal valstr As String) As Boolean
        keyStr = keyStr.ToLower()
        Dim names As String() = New String() {"", "", "", "", "", ""}
        For Each name As String In names
            If keyStr = name Then
                If PathExists(keyStr, valstr) Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Despite its name, this compares strings only and never checks the file system. It lowercases
    ''' the value name, looks up a default path for it, and returns True when Key1 equals that
    ''' default ignoring case. Names without a default give False. profile is the root of the
    ''' user-profile folder joined with the user name.
    ''' </summary>
    Public Function PathExists(ByVal key As String, ByVal Key1 As String) As Boolean
        Dim result As Boolean = False
        Dim defaultPath As String = ""
        Dim profile As String
        If Theme.c Then
            profile = IO.Path.GetPathRoot(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)) & "" & Environment.UserName
        Else
            profile = IO.Path.GetPathRoot(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)) & "" & Environment.UserName
        End If
        key = key.ToLower()
        If Theme.c Then
            Select Case key
                Case ""
                    defaultPath = profile & ""
                Case ""
                    defaultPath = profile & ""
                Case ""
                    defaultPath = profile & ""
                Case ""
                    defaultPath = profile & ""
                Case ""
                    defaultPath = profile & ""
                Case ""
                    defaultPath = profile & ""
                Case ""
                    defaultPath = profile & ""
                Case ""
                    defaultPath = profile & ""
                Case ""
                    defaultPath = profile & ""
                Case ""
                    defaultPath = profile & ""
                Case ""
                    defaultPath = profile & ""
                Case ""
                    defaultPath = profile & ""
                Case ""
                    defaultPath = profile & ""
                Case ""
                    defaultPath = profile & ""
                Case ""
                    defaultPath = profile & ""
                Case ""
                    defaultPath = profile & ""
                Case ""
                    defaultPath = profile & ""
                Case ""
                    defaultPath = profile & ""
                Case ""
                    defaultPath = profile & ""
                Case ""
                    defaultPath = profile & ""
                Case ""
                    ' This default starts from the parent of the system directory, for example
                    ' C:\Windows for C:\Windows\System32. Concat turns the DirectoryInfo into its
                    ' path string.
                    defaultPath = String.Concat(IO.Directory.GetParent(Environment.SystemDirectory), "")
            End Select
        End If
        ' Runs whether or not Theme.c is set. When it matches, it replaces any default chosen by
        ' the block above.
        Select Case key
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = profile & ""
            Case ""
                defaultPath = String.Concat(IO.Directory.GetParent(Environment.SystemDirectory), "")
            Case ""
                defaultPath = profile & ""
        End Select
        ' An empty default means no known default, so result stays False.
        If defaultPath <> "" Then
            Try
                ' A failed comparison is logged and the method returns False.
                If Key1.ToLower() = defaultPath.ToLower() Then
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
    ''' Copies source into target and leaves the source in place. The arguments go into the shared
    ''' fields, which CopyDirectory and its helpers read.
    ''' </summary>
    Public Sub BeginCopy(ByVal source As String, ByVal target As String, ByVal create As Boolean)
        sourceDir = source
        targetDir = target
        createTarget = create
        operation = ""
        CopyDirectory()
    End Sub

    ''' <summary>
    ''' Copies first and deletes the source tree only when no file or subfolder failed. Errors
    ''' during deletion are swallowed, so the source can be left partly removed.
    ''' </summary>
    Public Sub BeginMove(ByVal source As String, ByVal target As String, ByVal create As Boolean)
        sourceDir = source
        targetDir = target
        createTarget = create
        operation = ""
        CopyDirectory()
        Try
            If Not copyFailed Then IO.Directory.Delete(sourceDir, True)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Clears copyFailed first so an earlier run cannot block a later move. It creates the target,
    ''' including any missing parents, then copies the top-level files and recurses. If the source
    ''' is missing, GetFiles throws, copyFailed is set, and BeginMove keeps the source.
    ''' </summary>
    Private Sub CopyDirectory()
        copyFailed = False
        Try
            If Not IO.Directory.Exists(targetDir) Then
                IO.Directory.CreateDirectory(targetDir)
            End If
            Application.DoEvents()
            CopyFiles(sourceDir, targetDir)
            CopySubdirectories(sourceDir)
        Catch ex As Exception
            copyFailed = True
            ErrorLogger.b(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Maps each subfolder onto the target by cutting sourceDir plus one separator off its path.
    ''' For example, sourceDir C:\Old\Tool and dir C:\Old\Tool\bin\x64 give bin\x64 under targetDir.
    ''' This expects sourceDir to have no trailing separator. A failure in one subtree is logged and
    ''' the loop goes on with the next one.
    ''' </summary>
    Private Sub CopySubdirectories(ByVal folder As String)
        Dim dir As String
        Dim newDir As String
        For Each dir In IO.Directory.GetDirectories(folder)
            newDir = targetDir & "\" & dir.Remove(0, sourceDir.Length + 1)
            IO.Directory.CreateDirectory(newDir)
            Try
                CopyFiles(dir, newDir)
                CopySubdirectories(dir)
            Catch ex As Exception
                copyFailed = True
                ErrorLogger.b(ex)
            End Try
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Overwrites existing files. A file that fails is logged and flagged, and the rest are still
    ''' copied. DoEvents keeps the window responsive during long copies.
    ''' </summary>
    Private Sub CopyFiles(ByVal source As String, ByVal target As String)
        Dim file As String
        For Each file In IO.Directory.GetFiles(source)
            Try
                IO.File.Copy(file, target & "\" & IO.Path.GetFileName(file), True)
            Catch ex As Exception
                copyFailed = True
                ErrorLogger.b(ex)
            End Try
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Needs a current path and a Yes to a question that includes the display name. Then SaveEntry
    ''' moves or copies the folder to its default and rewrites the value, and the list is rebuilt.
    ''' The dialog closes even if that fails.
    ''' </summary>
    Private Sub btnDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If lblKey.Text = "" Then
            MessageBox.Show(Localizator.SG.Get(1640, ""), Localizator.SG.Get(1002, Localizator.SG.Get(1002, Localizator.SG.Get(1002, Localizator.SG.Get(1002, "Chyba")))), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        If MessageBox.Show(Localizator.SG.Get(1641, "") & lblTarget.Text & Localizator.SG.Get(1642, ""), Localizator.SG.Get(1035, Localizator.SG.Get(1035, "Otázka")), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Return
        End If
        Try
            If rgTypes.SelectedIndex.ToString = "" Then
                ' Each of the three branches passes the same column values: 3 as key path, 2 as
                ' value name, and the current path.
                SaveEntry("", _mainForm._fileList.SelectedItems(0).SubItems(3).Text, _mainForm._fileList.SelectedItems(0).SubItems(2).Text, lblKey.Text)
            ElseIf rgTypes.SelectedIndex.ToString = "" Then
                SaveEntry("", _mainForm._fileList.SelectedItems(0).SubItems(3).Text, _mainForm._fileList.SelectedItems(0).SubItems(2).Text, lblKey.Text)
            Else
                SaveEntry("", _mainForm._fileList.SelectedItems(0).SubItems(3).Text, _mainForm._fileList.SelectedItems(0).SubItems(2).Text, lblKey.Text)
            End If
            _mainForm._fileList.Items.Clear()
            LoadRegistryEntries(_mainForm._fileList)
            ProcessKiller.ConfirmAndKill()
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
        Me.Close()
    End Sub

    ''' <summary>
    ''' Looks up the value data and default folder for the value name under the given key path. Then
    ''' mode selects a move or copy from currentPath to that default, and keyPath selects the hive
    ''' that receives the value. If no case matches, valueData and defaultPath keep their initial
    ''' values. Here profile comes from the root of the system directory, not the profile folder
    ''' that PathExists uses.
    ''' </summary>
    Public Sub SaveEntry(ByVal mode As String, ByVal keyPath As String, ByVal valueName As String, ByVal currentPath As String)
        Dim valueData As String = ""
        Dim defaultPath As String = ""
        Dim profile As String
        If Theme.c Then
            profile = IO.Path.GetPathRoot(Environment.SystemDirectory) & "" & Environment.UserName
        Else
            profile = IO.Path.GetPathRoot(Environment.SystemDirectory) & "" & Environment.UserName
        End If
        If Theme.c Then
            valueName = valueName.ToLower()
            If keyPath = "" Then
                Select Case valueName
                    Case ""
                        valueData = ""
                        defaultPath = profile & ""
                    Case ""
                        valueData = ""
                        defaultPath = profile & ""
                    Case ""
                        valueData = ""
                        defaultPath = profile & ""
                    Case ""
                        valueData = ""
                        defaultPath = profile & ""
                    Case ""
                        valueData = ""
                        defaultPath = profile & ""
                    Case ""
                        valueData = ""
                        defaultPath = profile & ""
                    Case ""
                        valueData = ""
                        defaultPath = profile & ""
                    Case ""
                        valueData = ""
                        defaultPath = profile & ""
                    Case ""
                        valueData = ""
                        defaultPath = profile & ""
                    Case ""
                        valueData = ""
                        defaultPath = profile & ""
                    Case ""
                        valueData = ""
                        defaultPath = profile & ""
                    Case ""
                        valueData = ""
                        defaultPath = profile & ""
                    Case ""
                        valueData = ""
                        defaultPath = profile & ""
                    Case ""
                        valueData = ""
                        defaultPath = profile & ""
                    Case ""
                        valueData = ""
                        defaultPath = profile & ""
                    Case ""
                        valueData = ""
                        defaultPath = profile & ""
                    Case ""
                        valueData = ""
                        defaultPath = profile & ""
                    Case ""
                        valueData = ""
                        defaultPath = profile & ""
                    Case ""
                        valueData = ""
                        defaultPath = profile & ""
                    Case ""
                        valueData = ""
                        defaultPath = profile & ""
                End Select
            End If
        End If
        ' Lowercased again so the second lookup also works when Theme.c is not set. As a result
        ' the value name written below is always lower case.
        valueName = valueName.ToLower()
        If keyPath = "" Then
            Select Case valueName
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
                Case ""
                    valueData = ""
                    defaultPath = profile & ""
            End Select
        ElseIf keyPath = "" Then
            valueData = ""
            ' Same default base as in PathExists: the parent of the system directory.
            defaultPath = String.Concat(IO.Directory.GetParent(Environment.SystemDirectory), "")
        End If
        ' Move and copy work as in WriteEntry. Both catch their own failures, so the registry
        ' write below runs whatever happens to the files.
        If mode = "" Then
            BeginMove(currentPath, defaultPath, True)
        ElseIf mode = "" Then
            BeginCopy(currentPath, defaultPath, True)
        End If
        ' Written as ExpandString into the user or machine hive according to keyPath; any other
        ' keyPath writes nothing.
        If keyPath = "" Then
            Registry.CurrentUser.CreateSubKey("").SetValue(valueName, valueData, RegistryValueKind.ExpandString)
        ElseIf keyPath = "" Then
            Registry.LocalMachine.CreateSubKey("").SetValue(valueName, valueData, RegistryValueKind.ExpandString)
        End If
    End Sub

End Class
