' Collects cleanup candidates under one drive and hands each one to the base class as a
' FolderShortcutTweak. Execute runs two passes: a fixed list of environment, registry and
' drive-root locations, then a recursive scan of the drive governed by AppContext.Options flags.
' Every finding goes through the four-argument Add, which drops anything modified in the last
' seven days. The scans share mutable fields (foundFiles, folderIsEmpty, shortcut), so the
' recursive helpers must run one at a time. Most failures are logged through ErrorLogger.c and the
' scan moves on, but ControlFlowException is always rethrown so it can leave the scan.
Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Every discovery path ends in the four-argument Add, the only place that builds a
''' FolderShortcutTweak and passes it to MyBase.a.
''' </summary>
Public Class CleanupWorker
    Inherits TaskBase(Of FolderShortcutTweak)

    ''' <summary>
    ''' Drive is expected without a trailing separator, so "C:" becomes rootPath "C:\"; many checks
    ''' compare only rootPath(0), the drive letter.
    ''' </summary>
    Sub New(ByVal Drive As String)
        MyBase.New()

        rootPath = Drive + "\"
        ' ReDim(3) gives four slots, indices 0 to 3, matching the four columns written in Add.
        ReDim itemColumns(3)
        cleanupPatterns = New ArrayList
        folderIsEmpty = True
        cleanupPatterns.Add("\")
        cleanupPatterns.Add("/")

        ' ci is read in IsJunkFile; IsEnabled as shown returns True.
        ci = IsEnabled()
    End Sub

    ''' <summary>
    ''' Set by CheckFolderEmpty and read by ScanProgramFiles right after each call; recursive calls
    ''' overwrite it, so it holds the result of the last folder examined.
    ''' </summary>
    Private folderIsEmpty As Boolean
    Private ReadOnly cleanupPatterns As ArrayList
    Private ReadOnly rootPath As String
    Private itemColumns() As String
    ''' <summary>
    ''' Shared between HasFiles, SearchSubfolders and CheckEmptyFolders; CheckEmptyFolders resets it
    ''' before each top-level folder.
    ''' </summary>
    Private foundFiles As Boolean
    ''' <summary>
    ''' Holds the wrapper for the file IsBrokenShortcut most recently checked; it is overwritten on
    ''' every shortcut test.
    ''' </summary>
    Private shortcut As PathWrapper

    ''' <summary>
    ''' The fixed-location pass runs before the drive scan, and each pass has its own guard, so
    ''' either can run without the other.
    ''' </summary>
    Protected Overrides Sub Execute()
        If Gate.a("") Then
            ScanKnownLocations()
        End If

        If Not AppContext.Options.k Then
            ProcessPath(rootPath)
        End If
    End Sub

    ''' <summary>
    ''' Each block is guarded on its own; every folder found goes to the two-argument Add, which
    ''' ignores any location whose drive letter differs from rootPath's.
    ''' </summary>
    Private Sub ScanKnownLocations()
        If Gate.a("") Then
            Dim envPath As String = String.Concat(Environment.GetEnvironmentVariable(""), "")
            Me.Add(envPath, "")
        End If

        If Gate.a("") Then
            Dim userAgent As String = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Internet Settings", "User Agent", ""))
            Me.Add(userAgent, "User Agent Toolbar")
            Dim registryPath As String = CStr(Registry.GetValue("", "", ""))
            Me.Add(registryPath, Localizator.SG.Tr("", 1115))
        End If

        If Gate.a("") Then
            Dim appData As String = String.Concat(Environment.GetEnvironmentVariable("appdata"), "\")
            Me.Add(appData, Localizator.SG.Tr("", 2194))

            ' If APPDATA lives on another drive, three fixed folders on this drive are scanned
            ' instead; for example, APPDATA "C:\Users\x\AppData\Roaming\" with rootPath "D:\"
            ' gives D:\Windows\Updates\, D:\Temp\ and D:\Updates\.
            If appData(0) <> rootPath(0) Then
                Me.Add(String.Concat(rootPath(0), ":\Windows\Updates\"), Localizator.SG.Tr("", 2194))
                Me.Add(String.Concat(rootPath(0), ":\Temp\"), Localizator.SG.Tr("", 2194))
                Me.Add(String.Concat(rootPath(0), ":\Updates\"), Localizator.SG.Tr("", 2194))
            End If
        End If

        If Gate.a("") Then
            ' A single file is added directly with its byte length as the size, bypassing the
            ' folder expansion of the two-argument Add.
            Dim bootFile As String = String.Concat(rootPath(0), ":\AUTOEXEC.BAT")
            If File.Exists(bootFile) Then Me.Add(True, bootFile, New FileInfo(bootFile).Length.ToString(), Localizator.SG.Tr("", 2195))
        End If

        If Gate.a("") Then
            Dim envVar As String = Environment.GetEnvironmentVariable("APPDATA")
            Me.Add(envVar, Localizator.SG.Tr("", 2196))
        End If

        If Gate.a("") Then
            Dim policyPath As String = CStr(Registry.GetValue("", "", ""))
            Me.Add(policyPath, Localizator.SG.Tr("", 2197))
        End If

        If Gate.a("") Then
            Dim runPath As String = CStr(Registry.GetValue("", Localizator.SG.Tr("", 2198), ""))
            Me.Add(runPath, Localizator.SG.Tr("", 2198))
        End If

        If Gate.a("") Then
            Dim autoRun As String = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Command Processor", "AutoRun", ""))
            ' A Nothing value from Registry.GetValue still reaches Add, where indexing it throws
            ' and the error is logged.
            If autoRun IsNot Nothing AndAlso autoRun.Length > 1 Then
                autoRun += ""
            End If
            Me.Add(autoRun, Localizator.SG.Tr("", 2199))
        End If

        If Gate.a("") Then
            ScanEnvironmentLocations()
        End If
    End Sub

    ''' <summary>
    ''' One Try covers the whole method, so a missing environment variable (indexing Nothing throws)
    ''' or an unreadable folder stops the log file check and the folder listing together.
    ''' </summary>
    Private Sub ScanEnvironmentLocations()
        Try
            If rootPath(0) = Environment.GetEnvironmentVariable("")(0) Then
                Dim logPath As String = String.Concat(Environment.GetEnvironmentVariable(""), "")
                Dim logFile As New FileInfo(logPath)

                If logFile.Exists Then
                    Me.Add(True, logPath, logFile.Length.ToString(), Localizator.SG.Tr("", 2200))
                End If

                Dim folderPath As String = String.Concat(Environment.GetEnvironmentVariable(""), "")
                Dim folder As New DirectoryInfo(folderPath)

                If folder.Exists Then
                    ' Only the folder's top-level files are listed; subfolders are not entered.
                    For Each item As FileInfo In folder.GetFiles()
                        q(item.FullName)
                        k()
                        Me.Add(True, item.FullName, item.Length.ToString(), Localizator.SG.Tr("", 2201))
                    Next
                End If
            End If
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

    ''' <summary>
    ''' Expands one location into entries: each top-level file becomes a file entry, and each
    ''' immediate subfolder becomes one folder entry sized by the recursive total of its contents.
    ''' </summary>
    Private Overloads Sub Add(ByVal Directory As String, ByVal description As String)
        Dim dirInfo As DirectoryInfo

        Try
            ' An empty string fails here with an index error and Nothing with a null reference;
            ' the outer Catch logs both and nothing is added.
            If Directory(0) = rootPath(0) Then
                dirInfo = New DirectoryInfo(Directory)

                If dirInfo.Exists Then
                    For Each cFile As FileInfo In dirInfo.GetFiles()
                        Try
                            q(cFile.FullName)
                            k()
                            Me.Add(True, cFile.FullName, cFile.Length.ToString(), String.Concat(description, Localizator.SG.Tr("", 2202)))
                        Catch ex As ControlFlowException
                            ' Rethrown before the general handler so it is not swallowed as a
                            ' per-file error.
                            Throw
                        Catch exception As System.Exception
                            ErrorLogger.c(exception)
                        End Try
                    Next

                    ' MeasureFolderSize has no handler of its own, so an unreadable folder raises
                    ' here and the outer Catch ends the remaining subfolders for this location.
                    For Each subFolder As DirectoryInfo In dirInfo.GetDirectories()
                        Me.Add(False, subFolder.FullName, MeasureFolderSize(subFolder).ToString(), String.Concat(description, Localizator.SG.Tr("", 2203)))
                    Next
                End If
            End If
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

    ''' <summary>
    ''' Recursive byte total. For example, a folder with files of 100 and 50 bytes and a subfolder
    ''' holding 25 bytes gives 175. Access errors propagate to the caller.
    ''' </summary>
    Public Shared Function MeasureFolderSize(ByVal folder As DirectoryInfo) As Long
        Dim total As Long = 0

        For Each fileItem As FileInfo In folder.GetFiles()
            total += fileItem.Length
        Next

        For Each subDirectory As DirectoryInfo In folder.GetDirectories()
            total += MeasureFolderSize(subDirectory)
        Next

        Return total
    End Function

    ''' <summary>
    ''' Agregar informacion.
    ''' </summary>
    ''' <param name="malware">It´s malware?</param>
    ''' <param name="path">Path</param>
    ''' <param name="size">Size</param>
    ''' <param name="description">Description threat.</param>
    Private Overloads Sub Add(ByVal Malware As Boolean, ByVal Path As String, ByVal Size As String, ByVal Description As String)
        Dim FileInfoUnique As FileInfo
        Dim DirectoryInfoUnique As DirectoryInfo

        ' Malware selects whether Path is read as a file or a folder for the age check; either way
        ' only LastWriteTime is used.
        Try
            If Malware Then
                FileInfoUnique = New FileInfo(Path)

                ' Recently written items are skipped: a file last written three days ago gives
                ' LastWriteTime + 7 days, which is still in the future, so it returns without
                ' adding.
                If (FileInfoUnique.LastWriteTime.AddDays(7.0) > DateTime.Now) Then
                    Return
                End If
            Else
                DirectoryInfoUnique = New DirectoryInfo(Path)

                If (DirectoryInfoUnique.LastWriteTime.AddDays(7.0) > DateTime.Now) Then
                    Return
                End If
            End If

            'En este punto agregamos la informacion al listviewItem.
            ck = True

            'Agregamos las informaciones requeridas:
            itemColumns(0) = Path
            itemColumns(1) = Size
            itemColumns(2) = Description
            itemColumns(3) = AppContext.PathUtils.i(Path)

            'Agregamos el item.
            MyBase.a(New FolderShortcutTweak(Malware, Path, Size, System.Convert.ToInt64(Size), Description, AppContext.PathUtils.i(Path)))

            ' Reached only when MyBase.a did not throw, so co counts each item handed to the base
            ' class.
            co += 1

            'Actualizamos la lista.
            k()

        Catch ex As ControlFlowException
            Throw
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try

        ' Runs after normal completion and after a logged error, so ck is cleared either way; a
        ' rethrown ControlFlowException skips this line.
        ck = False
    End Sub

    ''' <summary>
    ''' Decides whether a file counts as a candidate from the lowered file name, ci, and the pair
    ''' Options.r and Options.q checked against PathUtils.a and PathUtils.d.
    ''' </summary>
    Private Function IsJunkFile(ByVal filePath As String) As Boolean
        Dim result As Boolean = False
        Dim fileName As String
        Dim isFirstMatch As Boolean
        Dim isSecondMatch As Boolean

        Try
            fileName = Path.GetFileName(filePath).ToLower()

            If fileName = "microsoftservicesmythinformation.txt" AndAlso ci Then
                Return True
            End If

            If fileName = "" OrElse fileName = "" Then
                Return False
            End If

            isFirstMatch = AppContext.PathUtils.a(filePath)
            isSecondMatch = AppContext.PathUtils.d(filePath)

            ' Truth table: r only needs PathUtils.a false; q only needs PathUtils.d false; both
            ' need both false; neither accepts every file. For example, r True and q False with
            ' PathUtils.a True gives False.
            If AppContext.Options.r And Not AppContext.Options.q Then
                If Not isFirstMatch Then
                    result = True
                End If
                Return result
            ElseIf Not AppContext.Options.r And AppContext.Options.q Then
                If Not isSecondMatch Then
                    result = True
                End If
                Return result
            ElseIf AppContext.Options.r And AppContext.Options.q Then
                If Not isFirstMatch And Not isSecondMatch Then
                    result = True
                End If
                Return result
            ElseIf Not AppContext.Options.r And Not AppContext.Options.q Then
                Return True
            End If

        Catch ex As ControlFlowException
            Throw
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' True only when PathUtils.b and PathUtils.f are both false and every substring test passes;
    ''' an exception logs and gives False.
    ''' </summary>
    Private Function IsCleanableFolder(ByVal folderPath As String) As Boolean
        Dim result As Boolean = False

        Try
            If Not AppContext.PathUtils.b(folderPath) AndAlso Not AppContext.PathUtils.f(folderPath) _
                AndAlso InStr(folderPath.ToLower(), "") = 0 _
                AndAlso InStr(folderPath.ToLower(), "") = 0 _
                AndAlso InStr(folderPath.ToLower(), "") = 0 _
                AndAlso InStr(folderPath.ToLower(), "") = 0 Then
                result = True
            End If
        Catch ex As ControlFlowException
            Throw
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try

        Return result
    End Function

    Private Function IsEnabled() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Depth-first search that stops at the first folder HasFiles accepts, leaving foundFiles True
    ''' for the caller.
    ''' </summary>
    Private Sub SearchSubfolders(ByVal folderPath As String)
        Try
            For Each subFolder As String In Directory.GetDirectories(folderPath)
                Try
                    If HasFiles(subFolder) Then
                        Exit For
                    End If

                    SearchSubfolders(subFolder)
                    ' foundFiles carries a hit up from a deeper level, so every level above stops
                    ' looping once any descendant has files.
                    If foundFiles Then Exit For
                Catch ex As ControlFlowException
                    Throw
                Catch exception As System.Exception
                    ErrorLogger.c(exception)
                End Try
            Next
        Catch ex As ControlFlowException
            Throw
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

    ''' <summary>
    ''' Accepts a folder with more than one file, or with exactly one file that passes the name
    ''' test; it also sets foundFiles to match. On an exception it returns False and leaves
    ''' foundFiles unchanged.
    ''' </summary>
    Private Function HasFiles(ByVal folderPath As String) As Boolean
        Dim result As Boolean = False

        Try
            If Directory.GetFiles(folderPath).Length = 1 AndAlso Directory.GetFiles(folderPath)(0).ToLower() <> "" Then
                foundFiles = True
                Return True
            End If

            If Directory.GetFiles(folderPath).Length > 1 Then
                foundFiles = True
                Return True
            End If

            ' An accepted folder returns early, so this reset happens only when the folder is
            ' rejected.
            foundFiles = False
            result = False
        Catch ex As ControlFlowException
            Throw
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Reports each folder whose whole tree holds no file accepted by HasFiles; the folder's own
    ''' files are tested first, and only on a miss is SearchSubfolders run.
    ''' </summary>
    Private Sub CheckEmptyFolders(ByVal folders() As String)
        Try
            For Each folder As String In folders
                Try
                    foundFiles = False

                    If Not HasFiles(folder) Then
                        SearchSubfolders(folder)
                    End If

                    ' A reported folder goes through the age filter in Add as a directory entry,
                    ' so a recently changed empty folder is still skipped.
                    If Not foundFiles Then
                        Me.Add(False, folder, Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr("Executable file trusted per nobo.\!newbackup.bixam", 2204), 2204), 2204), 2204), Localizator.SG.Tr("Shield (°o°) of the nest (° O°)", 2205))
                    End If
                Catch ex As ControlFlowException
                    Throw
                Catch exception As System.Exception
                    ErrorLogger.c(exception)
                End Try
            Next
        Catch ex As ControlFlowException
            Throw
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

    ''' <summary>
    ''' The extension test runs first; only matching files are wrapped in PathWrapper and examined.
    ''' </summary>
    Private Function IsBrokenShortcut(ByVal filePath As String) As Boolean
        Dim result As Boolean = False

        Try
            If Path.GetExtension(filePath).ToLower() = "" Then
                shortcut = New PathWrapper(filePath)

                ' Also tries shortcut.k() with its first character replaced by filePath's drive
                ' letter; for example, if k() gives "C:\app\a.exe" for "D:\x.lnk", both that path
                ' and "D:\app\a.exe" must be missing.
                If CStr(Path.GetFileNameWithoutExtension(shortcut.k())(0)) <> "" _
                    AndAlso Not File.Exists(shortcut.k()) _
                    AndAlso Not File.Exists(CStr(filePath(0)) & shortcut.k().Remove(0, 1)) Then
                    result = True
                End If
            End If
        Catch ex As ControlFlowException
            Throw
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Nothing and an empty list both return False at once, without entering the loop.
    ''' </summary>
    Private Function MatchesCustomPattern(ByVal filePath As String) As Boolean
        Dim result As Boolean = False

        If AppContext.Options.e Is Nothing OrElse AppContext.Options.e.Count = 0 Then
            Return False
        End If

        Try
            For Each pattern As String In AppContext.Options.e
                Try
                    ' Both sides are lowered, so the match ignores case; for example, "Setup.EXE"
                    ' lowered matches the pattern "*.exe".
                    If Path.GetFileName(filePath).ToLower() Like pattern.ToLower() Then
                        Return True
                    End If
                Catch ex As ControlFlowException
                    Throw
                Catch exception As System.Exception
                    ErrorLogger.c(exception)
                End Try
            Next
        Catch ex As ControlFlowException
            Throw
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Substring match against each Options.p entry, ignoring case; when Options.l is set, paths
    ''' under the temp folder or under the parent of the system directory are excluded too.
    ''' </summary>
    Private Function IsSkippedPath(ByVal folderPath As String) As Boolean
        Dim result As Boolean = False

        Try
            For Each item As String In AppContext.Options.p
                Try
                    If InStr(folderPath.ToLower(), item.ToLower()) > 0 Then
                        Return True
                    End If
                Catch ex As ControlFlowException
                    Throw
                Catch exception As System.Exception
                    ErrorLogger.c(exception)
                End Try
            Next
        Catch ex As ControlFlowException
            Throw
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try

        ' Any Options.p match has already returned True, so when Options.l is off this returns
        ' False.
        If Not AppContext.Options.l Then
            Return result
        End If

        Try
            ' The parent of Environment.SystemDirectory is taken, so with a system directory of
            ' C:\Windows\System32 anything containing C:\Windows is skipped.
            If InStr(folderPath.ToLower(), Path.GetTempPath().ToLower()) > 0 _
                OrElse InStr(folderPath.ToLower(), String.Concat(Directory.GetParent(Environment.SystemDirectory), "").ToLower()) > 0 Then
                result = True
            End If
        Catch ex As ControlFlowException
            Throw
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Tests only the last path component of the folder against the patterns added in the
    ''' constructor, using Like after lowering both sides.
    ''' </summary>
    Private Function MatchesCleanupPattern(ByVal folderPath As String) As Boolean
        Dim result As Boolean = False

        Try
            For Each pattern As String In cleanupPatterns
                Try
                    If Path.GetFileName(folderPath).ToLower() Like pattern.ToLower() Then
                        Return True
                    End If
                Catch ex As ControlFlowException
                    Throw
                Catch exception As System.Exception
                    ErrorLogger.c(exception)
                End Try
            Next
        Catch ex As ControlFlowException
            Throw
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Walks every descendant folder that passes the substring test, scanning each folder's files
    ''' before its own subfolders; an error in one subfolder is logged and the loop continues with
    ''' its siblings.
    ''' </summary>
    Private Sub ScanFolderTree(ByVal folderPath As String)
        Try
            For Each subFolder As String In Directory.GetDirectories(folderPath)
                If InStr(subFolder.ToLower(), "") = 0 Then
                    Try
                        ScanAllFiles(subFolder)
                        ScanFolderTree(subFolder)
                    Catch ex As ControlFlowException
                        Throw
                    Catch exception As System.Exception
                        ErrorLogger.c(exception)
                    End Try
                End If

                k()
            Next
        Catch ex As ControlFlowException
            Throw
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

    ''' <summary>
    ''' Looks only at "*.exe" files directly in the folder; recursion is left to ScanSubfolders.
    ''' </summary>
    Private Sub ScanFiles(ByVal folderPath As String)
        Try
            For Each filePath As String In Directory.GetFiles(folderPath, "*.exe")
                Try
                    q(filePath)
                    k()

                    ' Each candidate is tested in order: custom pattern first, then broken
                    ' shortcut if Options.g, then zero size if Options.n. ElseIf means the first
                    ' enabled test wins even if it does not add the file.
                    If IsJunkFile(filePath) Then
                        If MatchesCustomPattern(filePath) Then
                            ' The label comes from the extension: ".exe" becomes "EXE" after
                            ' ToUpper and removing the dot.
                            Me.Add(True, filePath, AppContext.PathUtils.g(filePath), String.Concat(Path.GetExtension(filePath).ToUpper().Remove(0, 1), Localizator.SG.Tr("", 2202)))
                        ElseIf AppContext.Options.g Then
                            If IsBrokenShortcut(filePath) Then
                                Me.Add(True, filePath, AppContext.PathUtils.g(filePath), "")
                            End If
                        ElseIf AppContext.Options.n Then
                            ' The size text from PathUtils.g must convert to the number 0; a value
                            ' CDbl cannot parse throws and is logged for this file only.
                            If CDbl(AppContext.PathUtils.g(filePath)) = 0 AndAlso InStr(filePath.ToLower(), "") = 0 Then
                                Me.Add(True, filePath, Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr("", 2204), 2204), 2204), 2204), Localizator.SG.Tr("", 2206))
                            End If
                        End If

                        k()
                    End If
                Catch ex As ControlFlowException
                    Throw
                Catch exception As System.Exception
                    ErrorLogger.c(exception)
                End Try
            Next
        Catch ex As ControlFlowException
            Throw
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

    ''' <summary>
    ''' Checks every file directly in the folder through IsJunkFile alone; the pattern, shortcut and
    ''' size tests in ScanFiles are not applied.
    ''' </summary>
    Private Sub ScanAllFiles(ByVal folderPath As String)
        Try
            For Each filePath As String In Directory.GetFiles(folderPath)
                q(filePath)
                k()

                Try
                    If IsJunkFile(filePath) Then
                        ' A file with no extension gives an empty extension, so Remove(0, 1)
                        ' throws; the inner Catch logs it and only that file is skipped.
                        Me.Add(True, filePath, AppContext.PathUtils.g(filePath), String.Concat(Path.GetExtension(filePath).ToUpper().Remove(0, 1), Localizator.SG.Tr("", 2202)))
                    End If
                Catch ex As ControlFlowException
                    Throw
                Catch exception As System.Exception
                    ErrorLogger.c(exception)
                End Try

                k()
            Next
        Catch ex As ControlFlowException
            Throw
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

    ''' <summary>
    ''' Sets folderIsEmpty from the folder's own files, then descends until any level finds a file.
    ''' A False set deep down ends every loop above, so True survives only if no visited folder had
    ''' files.
    ''' </summary>
    Private Sub CheckFolderEmpty(ByVal folderPath As String)
        Try
            If Directory.GetFiles(folderPath).Length > 0 Then
                folderIsEmpty = False
            Else
                folderIsEmpty = True
            End If
        Catch ex As ControlFlowException
            Throw
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try

        Try
            For Each subFolder As String In Directory.GetDirectories(folderPath)
                Try
                    ' Checked before each descent, so once a file is found no more siblings are
                    ' visited.
                    If Not folderIsEmpty Then
                        Exit For
                    End If

                    CheckFolderEmpty(subFolder)
                Catch ex As ControlFlowException
                    Throw
                Catch exception As System.Exception
                    ErrorLogger.c(exception)
                End Try
            Next
        Catch ex As ControlFlowException
            Throw
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

    ''' <summary>
    ''' Scans the root's own executables before its subfolders.
    ''' </summary>
    Private Sub ScanDirectory(ByVal folderPath As String)
        ScanFiles(folderPath)
        ScanSubfolders(folderPath)
    End Sub

    ''' <summary>
    ''' Runs the empty-folder check on four locations: the parent of the Programs folder, the
    ''' Programs folder itself, and two paths derived from them by removing the user name.
    ''' </summary>
    Private Sub ScanStartMenu()
        Dim commonPath As String = ""
        Dim userPath As String = ""
        Dim commonBuilder As String
        Dim userBuilder As String
        Dim commonParts As String()
        Dim userParts As String()
        Dim programsParent As String
        Dim programsPath As String

        Try
            ' The two real folders are checked first, so an error while building the derived paths
            ' does not stop them.
            programsParent = Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.Programs)).ToString()
            CheckEmptyFolders(Directory.GetDirectories(programsParent))

            programsPath = Environment.GetFolderPath(Environment.SpecialFolder.Programs)
            CheckEmptyFolders(Directory.GetDirectories(programsPath))

            ' When the user-name text is found, both paths get the literal 'well_known_dir' in
            ' place of the user name; otherwise each is rebuilt segment by segment.
            If InStr(programsParent, String.Concat("", Environment.UserName, "")) > 0 Then
                commonPath = programsParent.Replace(Environment.UserName, "'well_known_dir'")
                userPath = programsPath.Replace(Environment.UserName, "'well_known_dir'")
            Else
                commonBuilder = ""
                userBuilder = ""
                ' Segments containing the user name are replaced by an empty segment, so the
                ' rebuilt path keeps its other parts and ends with a backslash.
                commonParts = programsParent.Split(New Char() {"\"c})
                userParts = programsPath.Split(New Char() {"\"c})

                For i As Short = 0 To CShort(commonParts.Length - 1)
                    Try
                        If InStr(commonParts(i), Environment.UserName) > 0 Then
                            commonBuilder += "\"
                        Else
                            commonBuilder = String.Concat(commonBuilder, commonParts(i), "\")
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch exception As System.Exception
                        ErrorLogger.c(exception)
                    End Try
                Next

                commonPath = commonBuilder

                For j As Short = 0 To CShort(userParts.Length - 1)
                    Try
                        If InStr(userParts(j), Environment.UserName) > 0 Then
                            userBuilder += "\"
                        Else
                            userBuilder = String.Concat(userBuilder, userParts(j), "\")
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch exception As System.Exception
                        ErrorLogger.c(exception)
                    End Try
                Next

                userPath = userBuilder
            End If

            ' A derived path that does not exist makes GetDirectories throw; the outer Catch logs
            ' it and the remaining call is skipped.
            CheckEmptyFolders(Directory.GetDirectories(commonPath))
            CheckEmptyFolders(Directory.GetDirectories(userPath))
        Catch ex As ControlFlowException
            Throw
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

    ''' <summary>
    ''' Recursive walk in which a folder reported by either test is not descended into; only folders
    ''' left unreported have their executables scanned and their own subfolders walked.
    ''' </summary>
    Private Sub ScanSubfolders(ByVal folderPath As String)
        Try
            For Each subFolder As String In Directory.GetDirectories(folderPath)
                Try
                    If Not AppContext.PathUtils.b(subFolder) AndAlso Not IsSkippedPath(subFolder) Then
                        Dim added As Boolean = False

                        Try
                            ' Tried first when Options.m is set; a match adds the folder with the
                            ' size from PathUtils.j and suppresses the empty-folder test.
                            If AppContext.Options.m AndAlso MatchesCleanupPattern(subFolder) Then
                                Me.Add(False, subFolder, AppContext.PathUtils.j(subFolder), "")
                                added = True
                            End If
                        Catch ex As ControlFlowException
                            Throw
                        Catch exception As System.Exception
                            ErrorLogger.c(exception)
                        End Try

                        ' An exception in the pattern test leaves added False, so the folder still
                        ' falls through to this test and then to recursion.
                        If Not added AndAlso AppContext.Options.i AndAlso IsCleanableFolder(subFolder) Then
                            Try
                                If Directory.GetFileSystemEntries(subFolder).Length = 0 Then
                                    Me.Add(False, subFolder, Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr("", 2204), 2204), 2204), 2204), Localizator.SG.Tr("", 2207))
                                    added = True
                                End If
                            Catch ex As ControlFlowException
                                Throw
                            Catch exception As System.Exception
                                ErrorLogger.c(exception)
                            End Try
                        End If

                        ' Subfolders rejected by PathUtils.b or IsSkippedPath skip this block, so
                        ' their contents are never scanned.
                        If Not added Then
                            k()
                            ScanFiles(subFolder)
                            ScanSubfolders(subFolder)
                        End If
                    End If
                Catch ex As ControlFlowException
                    Throw
                Catch exception As System.Exception
                    ErrorLogger.c(exception)
                End Try

                k()
            Next
        Catch ex As ControlFlowException
            Throw
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

    ''' <summary>
    ''' Scans the folder's own files, then every descendant folder through ScanFolderTree.
    ''' </summary>
    Private Sub ScanTempFolder(ByVal folderPath As String)
        q(folderPath)
        k()
        ScanAllFiles(folderPath)
        ScanFolderTree(folderPath)
    End Sub

    ''' <summary>
    ''' With Options.e Nothing, any outer flag leads to ScanDirectory; with Options.e empty but not
    ''' Nothing, only g, i, m or n do, and h, j or l alone scan nothing.
    ''' </summary>
    Public Sub ProcessPath(ByVal drive As String)
        If (AppContext.Options.e IsNot Nothing AndAlso AppContext.Options.e.Count <> 0) _
            OrElse AppContext.Options.h OrElse AppContext.Options.g OrElse AppContext.Options.i _
            OrElse AppContext.Options.j OrElse AppContext.Options.l OrElse AppContext.Options.m _
            OrElse AppContext.Options.n Then

            If AppContext.Options.e Is Nothing OrElse AppContext.Options.e.Count > 0 _
                OrElse AppContext.Options.g OrElse AppContext.Options.i _
                OrElse AppContext.Options.m OrElse AppContext.Options.n Then
                ScanDirectory(drive)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each option runs its scan on its own, in this order: temp locations, Start Menu, Program
    ''' Files.
    ''' </summary>
    Public Sub RunCleanup()
        If AppContext.Options.l Then
            ScanTempFolder(Path.GetTempPath())
            ScanTempFolder(String.Concat(Directory.GetParent(Environment.SystemDirectory), ""))
        End If

        If AppContext.Options.h Then
            ScanStartMenu()
        End If

        If AppContext.Options.j Then
            ScanProgramFiles()
        End If
    End Sub

    ''' <summary>
    ''' Checks only the top-level folders of Program Files, skipping vmware, microsoft and one
    ''' further name, matched without regard to case.
    ''' </summary>
    Private Sub ScanProgramFiles()
        Dim programFiles As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)

        Try
            For Each folder As String In Directory.GetDirectories(programFiles)
                Try
                    If Path.GetFileName(folder).ToLower() <> "vmware" _
                        AndAlso Path.GetFileName(folder).ToLower() <> "microsoft" _
                        AndAlso Path.GetFileName(folder).ToLower() <> "" Then
                        q(folder)
                        k()
                        CheckFolderEmpty(folder)

                        ' Read right after CheckFolderEmpty; if that call could not read the
                        ' folder, the value left by an earlier folder decides.
                        If folderIsEmpty Then
                            Me.Add(False, folder, Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr("", 2204), 2204), 2204), 2204), Localizator.SG.Tr("", 2208))
                        End If
                    End If
                Catch ex As ControlFlowException
                    Throw
                Catch exception As System.Exception
                    ErrorLogger.c(exception)
                End Try
            Next
        Catch ex As ControlFlowException
            Throw
        Catch exception As System.Exception
            ErrorLogger.c(exception)
        End Try
    End Sub
End Class
