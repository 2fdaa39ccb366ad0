' Finds old temporary and leftover files and folders on one drive, builds a FileEntry for each and
' passes it to the base class through AddToList. Execute runs two phases: first a fixed list of
' known temp, cache, cookie, recent and dump locations, each switched on by its own configuration
' key, and then, unless option k is set, a recursive walk from the drive root driven by user
' patterns and CleanerOptions flags. Each fixed location must start with the drive letter held in
' cp, and AddToList drops anything written within the last seven days. Errors are logged per item
' so the scan goes on, and the handlers that list AbortException rethrow it so the whole scan
' stops.
Imports Utils
Imports Localizator
Imports System.IO
Imports Microsoft.Win32

#Region " Scanner class "

Public Class TempCleaner
    Inherits CleanupTask(Of FileEntry)

    ''' <summary>
    ''' Path is the drive to scan, such as "C:"; appending "\" makes cp a root like "C:\", whose
    ''' first character is the drive letter that ScanFolder and the other location checks compare
    ''' against.
    ''' </summary>
    Public Sub New( _
       ByVal Path As String _
    )
        MyBase.New()

        Me.cp = Path & "\"
        ' Four slots, indices 0 to 3, which AddToList fills with path, size text, label and
        ' last-access text.
        ReDim Me.cm(3)
        Me.cu = New ArrayList()
        Me.co = True

        '
        ' Class for searching and cleaning temporary files
        '
        Me.cu.Add("~*")
        ' cu holds the folder-name wildcards that MatchesJunkFolderPattern tests with Like, so
        ' "~*" catches names such as "~tmp" and "FOUND.00?" catches names such as "FOUND.000" or
        ' "FOUND.001".
        Me.cu.Add("FOUND.00?")
        ' DefaultThumbsSetting returns True, so CanCheckFile accepts thumbs.db files whatever the
        ' hidden and read-only options say.
        Me.cl = Me.DefaultThumbsSetting()

    End Sub

    ''' <summary>
    ''' The fixed locations are scanned first and the walk from cp second; both phases feed the same
    ''' list through AddToList.
    ''' </summary>
    Protected Overrides Sub Execute()
        'System Files:
        If Scaners.Base.ConfigReader.GetKey("ScanForTempFiles") Then
            Me.ScanTempLocations()
        End If

        ' The recursive walk from the drive root is skipped whenever CleanerOptions.k is set.
        If Not AppHost.CleanerOptions.k Then
            Me.CleanPath(Me.cp)
        End If

    End Sub

    '
    ' Temp locations
    '
    Private Sub ScanTempLocations()

        '
        ' Wbem Log Files
        '
        If Scaners.Base.ConfigReader.GetKey("WbemLogs") Then
            ' Built from SystemRoot, so it points at the system drive; ScanFolder ignores it
            ' unless that is the drive being scanned.
            Dim WmbLogs As String = System.Environment.GetEnvironmentVariable("SystemRoot") & "\system32\wbem\logs"
            Me.ScanFolder(WmbLogs, "Wbem Log")
        End If

        '
        ' Temporary Internet Files
        '
        If Scaners.Base.ConfigReader.GetKey("TempInternetFiles") Then
            ' Registry.GetValue returns the " " default when the value is absent and Nothing when
            ' the key is absent; ScanFolder drops both, " " by failing the drive test and Nothing
            ' by throwing when indexed, which its Catch logs.
            Dim TempInternet As String = DirectCast(Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", "Cache", " "), String)
            Me.ScanFolder(TempInternet, "User Temp")

            Dim ieTemp As String = DirectCast(Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Internet Settings\Cache\Paths", "Directory", " "), String)
            Me.ScanFolder(ieTemp, SG.Get(1115, "Internet Explorer"))
        End If

        '
        ' System Temp
        '
        If Scaners.Base.ConfigReader.GetKey("WindowsTemp") Then
            Dim SystemTemp As String = System.Environment.GetEnvironmentVariable("SystemRoot") & "\temp"
            Me.ScanFolder(SystemTemp, SG.Get(2194, "System Temp"))

            ' When Windows lives on another drive, the SystemTemp scan above is dropped by
            ' ScanFolder, so the usual Windows folder names are tried on the scanned drive
            ' instead; e.g. SystemRoot "D:\Windows" with cp "C:\" scans C:\windows\temp,
            ' C:\winnt\temp and C:\win32\temp.
            If SystemTemp(0) <> Me.cp(0) Then
                Me.ScanFolder(Me.cp(0) & ":\windows\temp", SG.Get(2194, "System Temp"))
                Me.ScanFolder(Me.cp(0) & ":\winnt\temp", SG.Get(2194, "System Temp"))
                Me.ScanFolder(Me.cp(0) & ":\win32\temp", SG.Get(2194, "System Temp"))
            End If
        End If

        '
        ' Root Temp
        '
        If Scaners.Base.ConfigReader.GetKey("RootTemp") Then
            ' The temp folder at the scanned drive's root, e.g. "C:\temp" for cp "C:\".
            Dim RootTemp As String = Me.cp(0) & ":\temp"
            Me.ScanFolder(RootTemp, SG.Get(2195, "Root Temp"))
        End If

        '
        ' User's Temp
        '
        If Scaners.Base.ConfigReader.GetKey("LocalTemp") Then
            ' Uses the same LocalTemp key as the Local Temp section below, which skips its folder
            ' when it is this one.
            Dim UserTemp As String = System.Environment.GetEnvironmentVariable("TEMP")
            Me.ScanFolder(UserTemp, SG.Get(2196, "Temp"))
        End If

        '
        ' Cookies
        '
        If Scaners.Base.ConfigReader.GetKey("InternetCookies") Then
            Dim Cookies As String = DirectCast(Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", "Cookies", " "), String)
            Me.ScanFolder(Cookies, SG.Get(2197, "Cookie"))
        End If

        '
        ' Recent Files
        '
        If Scaners.Base.ConfigReader.GetKey("RecentFiles") Then
            Dim Recent As String = DirectCast(Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", SG.Get(2198, "Recent"), " "), String)
            Me.ScanFolder(Recent, SG.Get(2198, "Recent"))
        End If

        '
        ' Local Temp
        '
        If Scaners.Base.ConfigReader.GetKey("LocalTemp") Then
            Dim LocalTemp As String = If(DirectCast(Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", "Local AppData", " "), String), " ")

            ' The default " ", also taken when the key is missing, has length 1, so "\Temp" is not
            ' appended, and the drive check in ScanFolder then drops the value.
            If LocalTemp.Length > 1 Then
                LocalTemp &= "\Temp"
            End If

            ' The folder TEMP names has been scanned above, so it is not listed twice.
            If Not String.Equals(LocalTemp.TrimEnd("\"c), ("" & System.Environment.GetEnvironmentVariable("TEMP")).TrimEnd("\"c), StringComparison.OrdinalIgnoreCase) Then
                Me.ScanFolder(LocalTemp, SG.Get(2199, "Local Temp"))
            End If
        End If

        '
        ' DMP Files
        '
        If Scaners.Base.ConfigReader.GetKey("DumpFiles") Then
            Me.ScanMemoryDumps()
        End If

    End Sub

    '
    ' Get Localized Memory Dump Files
    '
    Private Sub ScanMemoryDumps()

        Try
            ' Dumps are looked for only when the scanned drive holds SystemRoot, since both dump
            ' paths are built from it.
            If Me.cp(0) = System.Environment.GetEnvironmentVariable("SystemRoot")(0) Then

                '
                ' Memory.dmp
                '
                Dim DumpPath As String = System.Environment.GetEnvironmentVariable("SystemRoot") & "\MEMORY.DMP"
                Dim DumpFile As New FileInfo(DumpPath)

                ' MEMORY.DMP is passed with exists True, so AddToList applies the file age test;
                ' its byte count goes as text and AddToList parses it back with Convert.ToInt64.
                If DumpFile.Exists Then
                    Me.AddToList(True, DumpPath, DumpFile.Length.ToString, SG.Get(2200, "Memory Dump"))
                End If

                '
                ' Minidump
                '
                Dim MiniDumpPath As String = System.Environment.GetEnvironmentVariable("SystemRoot") & "\Minidump"
                Dim MiniDumpDir As New DirectoryInfo(MiniDumpPath)

                If MiniDumpDir.Exists Then
                    ' Only files directly in Minidump are listed and subfolders are left alone; an
                    ' exception at any step ends the remaining dumps and is logged by the outer
                    ' Catch.
                    Dim MiniDumps As FileInfo() = MiniDumpDir.GetFiles()

                    For Each MiniDump As FileInfo In MiniDumps
                        Me.k(MiniDump.FullName)
                        Me.g()
                        Me.AddToList(True, MiniDump.FullName, MiniDump.Length.ToString, SG.Get(2201, "Memory Mini Dump"))
                    Next
                End If
            End If
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub

    '
    ' Folders
    '
    Private Sub ScanFolder( _
     ByVal Path As String, _
     ByVal Formater As String _
    )
        Try
            '
            ' If the driver letter is not the same as the scanned drive letter do nothing
            '
            If Path(0) <> Me.cp(0) Then
                Exit Sub
            End If

            Dim Dir As New DirectoryInfo(Path)

            If Not Dir.Exists Then
                Exit Sub
            End If

            ' Only the top level is walked: files are listed one by one, and each subfolder is
            ' listed as a single entry with its total size, without descending into it.
            Dim Files As FileInfo() = Dir.GetFiles()

            '
            ' Add the files to the list.
            '
            For Each Fil As FileInfo In Files
                ' A failure on one file is logged and the loop moves on to the next, while
                ' AbortException is rethrown to stop the scan.
                Try
                    Me.k(Fil.FullName)
                    Me.g()
                    ' The label is the section name plus the localized suffix, e.g. "Wbem Log"
                    ' followed by " File".
                    Me.AddToList(True, Fil.FullName, Fil.Length.ToString, String.Concat(Formater, SG.Get(2202, " File")))
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next

            '
            ' Add the folders to the list.
            '
            Dim dirs As DirectoryInfo() = Dir.GetDirectories()

            For Each subDir As DirectoryInfo In dirs
                ' GetDirectorySize walks the whole subtree; an exception there reaches the outer
                ' Catch, so the remaining subfolders of this folder are not listed.
                Me.AddToList(False, subDir.FullName, GetDirectorySize(subDir).ToString, String.Concat(Formater, SG.Get(2203, " Directory")))
            Next

        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub

    '
    ' Get directory's size
    '
    Public Shared Function GetDirectorySize(ByVal dir As System.IO.DirectoryInfo) As Long
        ' Sums file lengths recursively through every subfolder; e.g. a folder with files of 100
        ' and 200 bytes and one subfolder holding a 50-byte file returns 350. There is no Try
        ' here, so access errors propagate to the caller.
        Dim size As Long = 0

        ' Add file sizes.
        Dim files As System.IO.FileInfo() = dir.GetFiles()

        For Each fil As System.IO.FileInfo In files
            size += fil.Length
        Next

        ' Add subdirectory sizes.
        Dim dirs As System.IO.DirectoryInfo() = dir.GetDirectories()

        For Each subDir As System.IO.DirectoryInfo In dirs
            size += GetDirectorySize(subDir)
        Next

        Return size

    End Function

    '
    ' Update the List
    '
    Private Sub AddToList( _
     ByVal exists As Boolean, _
     ByVal Path As String, _
     ByVal Size As String, _
     ByVal Info As String _
    )
        ' exists selects whether the path is read as a file or a directory for the age test; only
        ' paths that pass it become a FileEntry handed to the base class method a.
        Try

            If exists = True Then
                ' Entries written in the last seven days are skipped: a file last written three
                ' days ago gives LastWriteTime plus seven days four days ahead of now, so it
                ' returns here, while one written ten days ago passes.
                If New System.IO.FileInfo(Path).LastWriteTime.AddDays(7) > Date.Now Then
                    Exit Sub
                End If
            Else
                If New System.IO.DirectoryInfo(Path).LastWriteTime.AddDays(7) > Date.Now Then
                    Exit Sub
                End If
            End If

            Me.cn = True
            Me.cm(0) = Path
            Me.cm(1) = Size
            Me.cm(2) = Info
            Me.cm(3) = Scaners.Base.ScanSetup.FileSystemHelper.GetLastAccessText(Path)
            ' The Size string is parsed with Convert.ToInt64, so callers pass a whole number as
            ' text; if parsing throws, the Catch below logs it and the entry is not added.
            Dim FoundInfo As New FileEntry(exists, Path, Size, Convert.ToInt64(Size), Info, Scaners.Base.ScanSetup.FileSystemHelper.GetLastAccessText(Path))
            MyBase.a(FoundInfo)
            Me.cq += 1

            Me.g()
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        ' Reached after the Catch for ordinary exceptions too, so cn returns to False unless an
        ' AbortException leaves the method.
        Me.cn = False
    End Sub

    ''' <summary>
    ''' Decides whether a file found by the recursive walk is examined further: thumbs.db is
    ''' accepted at once, data.bak and wpa.bak are refused at once, and any other name depends on
    ''' IsFileHidden, IsFileReadOnly and options r and q. Names are lowercased first, so "Thumbs.DB"
    ''' counts as thumbs.db; an ordinary exception yields False.
    ''' </summary>
    Private Function CanCheckFile( _
     ByVal file As String _
    ) As Boolean

        Dim FileisReal As Boolean
        Dim FileisMinReal As Boolean
        Dim DeleteIt As Boolean = False

        Try
            Dim fn As String = Path.GetFileName(file).ToLower

            'Check if the current file is .db or .bak
            If fn = "thumbs.db" AndAlso Me.cl Then
                Return True
            End If

            If fn = "data.bak" OrElse fn = "wpa.bak" Then
                Return False
            End If

            FileisReal = Scaners.Base.ScanSetup.FileSystemHelper.IsFileHidden(file)
            FileisMinReal = Scaners.Base.ScanSetup.FileSystemHelper.IsFileReadOnly(file)

            ' All four combinations of r and q return here. r alone accepts a file that is not
            ' hidden, q alone one that is not encrypted, and both together only when it is neither.
            ' Neither set accepts every file.
            If AppHost.CleanerOptions.r And Not AppHost.CleanerOptions.q Then
                If Not FileisReal Then
                    DeleteIt = True
                End If
                Return DeleteIt
            ElseIf Not AppHost.CleanerOptions.r And AppHost.CleanerOptions.q Then
                If Not FileisMinReal Then
                    DeleteIt = True
                End If
                Return DeleteIt
            ElseIf AppHost.CleanerOptions.r And AppHost.CleanerOptions.q Then
                If Not FileisReal And Not FileisMinReal Then
                    DeleteIt = True
                End If
                Return DeleteIt
            ElseIf Not AppHost.CleanerOptions.r And Not AppHost.CleanerOptions.q Then
                Return True
            End If

            DeleteIt = False

        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return DeleteIt

    End Function

    ''' <summary>
    ''' A folder may be reported as empty only if it is not hidden, not matched by IsExcludedPath,
    ''' and its lowercased path contains none of the four names; e.g. "C:\Program Files\Common
    ''' Files\Old" is refused for "common files". An ordinary exception yields False.
    ''' </summary>
    Private Function IsRemovableFolder( _
     ByVal Path As String _
    ) As Boolean
        Dim Deleteit As Boolean = False

        Try
            If Not Scaners.Base.ScanSetup.FileSystemHelper.IsDirectoryHidden(Path) _
             AndAlso Not Scaners.Base.ScanSetup.FileSystemHelper.IsExcludedPath(Path) _
             AndAlso InStr(Path.ToLower, "documents and settings") = 0 _
             AndAlso InStr(Path.ToLower, "windows") = 0 _
             AndAlso InStr(Path.ToLower, "common files") = 0 _
             AndAlso InStr(Path.ToLower, "microsoft office") = 0 Then
                Deleteit = True
            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return Deleteit

    End Function

    Private Function DefaultThumbsSetting() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Only .lnk files are tested; anything else returns False, and cr is replaced for each
    ''' shortcut checked.
    ''' </summary>
    Private Function IsInvalidShortcut( _
     ByVal filePath As String _
    ) As Boolean

        Dim Deleteit As Boolean = False

        Try
            ' Check if is a Shortcut and if it is valid
            If Path.GetExtension(filePath).ToLower = ".lnk" Then
                Me.cr = New ShortcutLink(filePath)

                ' The link is reported when the name in the string cr.b() returns does not start
                ' with "_" and neither that path nor the same path on the link's own drive exists;
                ' e.g. a link on C: whose value is "D:\Apps\tool.exe" is also checked as
                ' "C:\Apps\tool.exe".
                If Path.GetFileNameWithoutExtension(Me.cr.b())(0) <> "_" _
                 AndAlso Not File.Exists(Me.cr.b()) _
                 AndAlso Not File.Exists(filePath(0) & Me.cr.b().Remove(0, 1)) Then
                    Deleteit = True
                End If
            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return Deleteit

    End Function

    ''' <summary>
    ''' Compares the lowercased file name with each pattern in CleanerOptions.e using Like and stops
    ''' at the first match; e.g. "*.TMP" becomes "*.tmp" and matches "Log.tmp". A pattern that
    ''' throws is logged and the next is tried; with no patterns the result is False.
    ''' </summary>
    Private Function MatchesUserPattern( _
     ByVal filePath As String _
    ) As Boolean
        Dim del As Boolean = False

        If AppHost.CleanerOptions.e.Count = 0 Then
            Return False
        End If

        Try
            For Each FileWild As String In AppHost.CleanerOptions.e
                Try
                    If Path.GetFileName(filePath).ToLower Like FileWild.ToLower Then
                        Return True
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return del
    End Function

    ''' <summary>
    ''' True when the lowercased folder path contains any entry of CleanerOptions.p, which is
    ''' checked first and returns at once; when option l is set, folders under the temp directories
    ''' are excluded as well.
    ''' </summary>
    Private Function IsExcludedFolder( _
     ByVal folderPath As String _
    ) As Boolean

        Dim Deleteit As Boolean = False

        Try
            For Each Excluded As String In AppHost.CleanerOptions.p
                Try
                    If InStr(folderPath.ToLower, Excluded.ToLower) > 0 Then
                        Return True
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        If AppHost.CleanerOptions.l Then
            Try
                ' GetTempPath ends in a separator, so the first test matches folders beneath the
                ' user temp folder rather than the folder itself; the second builds e.g.
                ' "C:\Windows\temp" from a SystemDirectory of "C:\Windows\System32".
                If InStr(folderPath.ToLower, Path.GetTempPath().ToLower) > 0 _
                 OrElse InStr(folderPath.ToLower, String.Concat(Directory.GetParent(System.Environment.SystemDirectory), "\temp").ToLower) > 0 Then
                    Deleteit = True
                End If
            Catch ex As AbortException
                Throw
            Catch ex As Exception
                ErrorLogger.c(ex)
            End Try
        End If

        Return Deleteit

    End Function

    ''' <summary>
    ''' Tests only the last name in the path against the patterns in cu, lowercasing both; e.g.
    ''' "C:\FOUND.002" gives "found.002", which matches "found.00?".
    ''' </summary>
    Private Function MatchesJunkFolderPattern( _
     ByVal folderPath As String _
    ) As Boolean
        Dim del As Boolean = False
        Dim FileWild As String
        Try

            For Each FileWild In Me.cu
                Try
                    If Path.GetFileName(folderPath).ToLower Like FileWild.ToLower Then
                        Return True
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next

            Return del
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
        Return del
    End Function

    '
    ' Scan for Files
    '
    Private Sub ScanFiles( _
     ByVal folderPath As String _
    )
        ' Checks only the files directly in one folder. A file must pass CanCheckFile, then one
        ' test runs in this order: user pattern, invalid shortcut when g is set, zero length when
        ' n is set; so with g set, an empty file that is not a shortcut is never reported as
        ' empty.
        Try
            Dim ScannedFiles As String() = Directory.GetFiles(folderPath, "*.*")

            For ii As Integer = 0 To ScannedFiles.Length - 1
                Dim ScannedFile As String = ScannedFiles(ii)

                Try
                    Me.k(ScannedFile)
                    Me.g()

                    If Me.CanCheckFile(ScannedFile) Then

                        '
                        ' Check with file specific Filters
                        '
                        If Me.MatchesUserPattern(ScannedFile) Then
                            ' The label is the upper-case extension without its dot plus " File",
                            ' e.g. "report.tmp" gives "TMP File".
                            Me.AddToList(True, ScannedFile, Scaners.Base.ScanSetup.FileSystemHelper.GetFileSizeText(ScannedFile), String.Concat(Path.GetExtension(ScannedFile).ToUpper.Remove(0, 1), SG.Get(2202, " File")))

                        ElseIf AppHost.CleanerOptions.g Then
                            '
                            ' Check Links in Explorer
                            '
                            If Me.IsInvalidShortcut(ScannedFile) Then
                                Me.AddToList(True, ScannedFile, Scaners.Base.ScanSetup.FileSystemHelper.GetFileSizeText(ScannedFile), "Invalid Link")
                            End If

                        ElseIf AppHost.CleanerOptions.n Then
                            '
                            ' Check empty files
                            '
                            If CDbl(Scaners.Base.ScanSetup.FileSystemHelper.GetFileSizeText(ScannedFile)) = 0 _
                             AndAlso InStr(ScannedFile.ToLower, "sendto") = 0 Then
                                ' Reached for files whose size text converts to 0 and whose
                                ' lowercased path has no "sendto" in it.
                                Me.AddToList(True, ScannedFile, SG.Get(2204, SG.Get(2204, SG.Get(2204, SG.Get(2204, "0")))), SG.Get(2206, "0 Byte file"))
                            End If
                        End If

                        Me.g()
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub

    ''' <summary>
    ''' A folder's files are handled before its subfolders, and the starting folder itself is never
    ''' tested as a junk or empty folder.
    ''' </summary>
    Private Sub ScanPath(ByVal folderPath As String)
        Me.ScanFiles(folderPath)
        Me.ScanSubfolders(folderPath)
    End Sub

    '
    ' Scan Subfolders
    '
    Private Sub ScanSubfolders( _
     ByVal folderPath As String _
    )
        ' Walks the tree depth first. A subfolder whose name matches a junk pattern with m set is
        ' listed and not entered; otherwise, with i set, a removable folder with no entries is
        ' listed as empty and not entered; any other folder has its files checked and is then
        ' walked in turn.
        Try
            Dim SubFolders As String() = Directory.GetDirectories(folderPath)

            For Each SubFolder As String In SubFolders

                Try
                    ' Hidden folders, and excluded ones, are neither listed nor searched.
                    If Not Scaners.Base.ScanSetup.FileSystemHelper.IsDirectoryHidden(SubFolder) AndAlso Not Me.IsExcludedFolder(SubFolder) Then
                        Dim IsInvalid As Boolean = False

                        Try
                            ' A match lists the whole folder and IsInvalid keeps the walk out of
                            ' it, so nothing inside is reported separately.
                            If AppHost.CleanerOptions.m AndAlso Me.MatchesJunkFolderPattern(SubFolder) Then
                                Me.AddToList(False, SubFolder, Scaners.Base.ScanSetup.FileSystemHelper.GetFolderSizeText(SubFolder), "Invalid folder")
                                IsInvalid = True
                            End If
                        Catch ex As AbortException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.c(ex)
                        End Try

                        If Not IsInvalid Then
                            Dim IsEmpty As Boolean = False

                            If AppHost.CleanerOptions.i AndAlso Me.IsRemovableFolder(SubFolder) Then
                                Try
                                    ' GetFileSystemEntries counts files and folders alike, so a
                                    ' folder holding only an empty subfolder is not empty here.
                                    If Directory.GetFileSystemEntries(SubFolder).Length = 0 Then
                                        Me.AddToList(False, SubFolder, SG.Get(2204, SG.Get(2204, SG.Get(2204, SG.Get(2204, "0")))), SG.Get(2207, "Empty folder"))
                                        IsEmpty = True
                                    End If
                                Catch ex As AbortException
                                    Throw
                                Catch ex As Exception
                                    ErrorLogger.c(ex)
                                End Try
                            End If

                            If Not IsEmpty Then
                                Me.g()
                                Me.ScanFiles(SubFolder)
                                Me.ScanSubfolders(SubFolder)
                            End If
                        End If
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

                Me.g()
            Next
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Two gates: the method returns unless the e list is non-empty or one of h, g, i, j, l, m or n
    ''' is set, and it then scans only when e, g, i, m or n applies, so with only h, j or l set it
    ''' returns without scanning.
    ''' </summary>
    Public Sub CleanPath(ByVal rootPath As String)

        If Not ((AppHost.CleanerOptions.e IsNot Nothing AndAlso AppHost.CleanerOptions.e.Count <> 0) _
         OrElse AppHost.CleanerOptions.h _
         OrElse AppHost.CleanerOptions.g _
         OrElse AppHost.CleanerOptions.i _
         OrElse AppHost.CleanerOptions.j _
         OrElse AppHost.CleanerOptions.l _
         OrElse AppHost.CleanerOptions.m _
         OrElse AppHost.CleanerOptions.n) Then
            Exit Sub
        End If

        If (AppHost.CleanerOptions.e IsNot Nothing AndAlso AppHost.CleanerOptions.e.Count > 0) _
         OrElse AppHost.CleanerOptions.g _
         OrElse AppHost.CleanerOptions.i _
         OrElse AppHost.CleanerOptions.m _
         OrElse AppHost.CleanerOptions.n Then
            Me.ScanPath(rootPath)
        End If

    End Sub

End Class

#End Region
