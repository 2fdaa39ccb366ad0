' Finds candidate files and folders on disk and passes each one through AddResult, which skips
' anything written in the last seven days, wraps the rest in a TweakItem2 and hands it to
' MyBase.a. RunChecks covers a fixed series of environment- and registry-derived folders and then
' a recursive walk of the root given to the constructor. RunScan separately handles temp folders,
' Start menu groups and Program Files, each gated by a Globals.ScanOptions flag. The recursive
' walkers decide what to report through the IsJunkFile, IsJunkFolder, pattern, shortcut and
' protected-path predicates. The fields hasOnlyFile and folderEmpty carry results out of recursive
' helpers, so each flag must be read right after the helper that sets it. Most methods log
' ordinary exceptions through ErrorLogger.c and carry on, but rethrow StopException so it passes
' up through the walkers.
Partial Public Class StartupScanner
    Inherits ResultListBase(Of TweakItem2)

    ''' <summary>
    ''' reportedPaths gets four slots, indexes 0 to 3, which are the ones AddResult fills.
    ''' excludedPatterns starts with the two entries that MatchesExcludedPattern tests. folderEmpty
    ''' starts True, so ScanProgramFiles sees True if the first CheckEmptyFolder call cannot list
    ''' its folder. GetReadyState always returns True, so isReady is True.
    ''' </summary>
    Public Sub New(ByVal root As String)
        basePath = root + ""
        ReDim reportedPaths(3)
        excludedPatterns = New ArrayList : folderEmpty = True : excludedPatterns.Add("") : excludedPatterns.Add("")
        isReady = GetReadyState()
    End Sub

    ''' <summary>
    ''' The known-location pass runs first, so its results come before those of the root walk.
    ''' ScanTarget itself applies further ScanOptions tests before it walks anything.
    ''' </summary>
    Protected Overrides Sub RunChecks()
        If FeatureFlags.a("") Then
            ScanKnownLocations()
        End If

        If Not Globals.ScanOptions.k Then
            ScanTarget(basePath)
        End If
    End Sub

    ''' <summary>
    ''' Each block is gated by its own FeatureFlags.a call, resolves one folder and scans it with a
    ''' category label. Blocks run in order, so results are added in this order. ScanFolder drops
    ''' any folder whose first character differs from basePath's.
    ''' </summary>
    Private Sub ScanKnownLocations()
        If FeatureFlags.a("") Then
            Dim p As String = System.Environment.GetEnvironmentVariable("") + ""
            ScanFolder(p, "")
        End If

        If FeatureFlags.a("") Then
            ' If the registry value does not exist, GetValue yields Nothing. ScanFolder then fails
            ' on folder(0), and its own handler logs the error, so that location adds nothing.
            Dim y As String = DirectCast(Microsoft.Win32.Registry.GetValue("", "", ""), String)
            ScanFolder(y, "")

            Dim x As String = DirectCast(Microsoft.Win32.Registry.GetValue("", "", ""), String)
            ScanFolder(x, Localizator.SG.Tr("", 1115))
        End If

        If FeatureFlags.a("") Then
            Dim u As String = System.Environment.GetEnvironmentVariable("") + ""
            ScanFolder(u, Localizator.SG.Tr("", 2194))

            ' This compares drive letters. With u = "C:\..." and basePath = "D:\...", the three
            ' folders built on basePath's drive "D" are scanned instead, because ScanFolder would
            ' reject u itself.
            If u(0) <> basePath(0) Then
                ScanFolder(basePath(0) & "", Localizator.SG.Tr("", 2194))
                ScanFolder(basePath(0) & "", Localizator.SG.Tr("", 2194))
                ScanFolder(basePath(0) & "", Localizator.SG.Tr("", 2194))
            End If
        End If

        If FeatureFlags.a("") Then
            Dim z As String = basePath(0) & ""
            ScanFolder(z, Localizator.SG.Tr("", 2195))
        End If

        If FeatureFlags.a("") Then
            Dim v As String = System.Environment.GetEnvironmentVariable("")
            ScanFolder(v, Localizator.SG.Tr("", 2196))
        End If

        If FeatureFlags.a("") Then
            Dim w As String = DirectCast(Microsoft.Win32.Registry.GetValue("", "", ""), String)
            ScanFolder(w, Localizator.SG.Tr("", 2197))
        End If

        If FeatureFlags.a("") Then
            Dim f As String = DirectCast(Microsoft.Win32.Registry.GetValue("", Localizator.SG.Tr("", 2198), ""), String)
            ScanFolder(f, Localizator.SG.Tr("", 2198))
        End If

        If FeatureFlags.a("") Then
            Dim s As String = DirectCast(Microsoft.Win32.Registry.GetValue("", "", ""), String)
            ' The suffix is appended only when the value has more than one character, so a missing
            ' or one-character value reaches ScanFolder unchanged.
            If s IsNot Nothing AndAlso s.Length > 1 Then
                s += ""
            End If
            ScanFolder(s, Localizator.SG.Tr("", 2199))
        End If

        If FeatureFlags.a("") Then
            ScanSystemDriveFiles()
        End If
    End Sub

    ''' <summary>
    ''' This runs only when basePath's first character matches the first character of an environment
    ''' variable. It reports one specific file if present, then every file directly inside one
    ''' directory. Any failure ends the method, but items already added stay in the list.
    ''' </summary>
    Private Sub ScanSystemDriveFiles()
        Try
            If basePath(0) = System.Environment.GetEnvironmentVariable("")(0) Then
                Dim path As String = System.Environment.GetEnvironmentVariable("") + ""
                Dim gf As New System.IO.FileInfo(path)

                If gf.Exists Then
                    AddResult(True, path, gf.Length.ToString, Localizator.SG.Tr("", 2200))
                End If

                Dim d As New System.IO.DirectoryInfo(System.Environment.GetEnvironmentVariable("") + "")

                If d.Exists Then
                    ' GetFiles is not recursive, so files in subdirectories of this directory are
                    ' not reported.
                    Dim f As IO.FileInfo() = d.GetFiles
                    For Each d1 As IO.FileInfo In f
                        q(d1.FullName)
                        k()
                        AddResult(True, d1.FullName, d1.Length.ToString, Localizator.SG.Tr("", 2201))
                    Next
                End If
            End If
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reports every file directly in the folder under its category label. Each immediate
    ''' subdirectory is reported as one entry sized by GetDirectorySize, so the walk never goes into
    ''' subdirectories file by file.
    ''' </summary>
    Private Sub ScanFolder(ByVal folder As String, ByVal category As String)
        Try
            ' For example, with basePath "D:\data", a folder "C:\x" is skipped and "D:\y" is
            ' scanned. Only the first character is compared, with no case folding.
            If folder(0) = basePath(0) Then
                Dim dir As New System.IO.DirectoryInfo(folder)

                If dir.Exists Then
                    For Each file As IO.FileInfo In dir.GetFiles
                        Try
                            q(file.FullName)
                            k()
                            AddResult(True, file.FullName, file.Length.ToString, category + Localizator.SG.Tr("", 2202))
                        Catch ex As StopException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.c(ex)
                        End Try
                    Next

                    ' An access error inside GetDirectorySize escapes to the outer handler, which
                    ' ends the loop over the remaining subdirectories.
                    For Each d As IO.DirectoryInfo In dir.GetDirectories
                        AddResult(False, d.FullName, GetDirectorySize(d).ToString, category + Localizator.SG.Tr("", 2203))
                    Next
                End If
            End If
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sums file lengths through the whole tree by recursion. For example, a folder holding a
    ''' 100-byte file and a subfolder holding a 50-byte file returns 150. An empty tree returns 0,
    ''' and any listing error propagates to the caller.
    ''' </summary>
    Public Shared Function GetDirectorySize(ByVal d As IO.DirectoryInfo) As Long
        Dim s As Long = 0
        Dim i As IO.FileInfo

        For Each i In d.GetFiles
            s += i.Length
        Next

        For Each s0 As IO.DirectoryInfo In d.GetDirectories
            s += GetDirectorySize(s0)
        Next

        Return s
    End Function

    ''' <summary>
    ''' Adds one result unless the item was written within the last seven days. The size string is
    ''' stored as given and also parsed to Int64 for TweakItem2. reportedPaths holds the latest
    ''' item's path, size, description and FileUtils.i value.
    ''' </summary>
    Private Sub AddResult(ByVal isFile As Boolean, ByVal path As String, ByVal size As String, ByVal description As String)
        Dim t0 As Date
        Dim t1 As Date

        Try
            If isFile Then
                Dim file As New System.IO.FileInfo(path)
                t0 = file.LastWriteTime
                ' For example, with a file written 3 days ago, t0 plus 7 days lies 4 days in the
                ' future, so the file is skipped. One written 10 days ago gives a date 3 days in
                ' the past, so it is reported.
                If t0.AddDays(7) > Date.Now Then
                    Exit Sub
                End If
            Else
                Dim dir As New System.IO.DirectoryInfo(path)
                t1 = dir.LastWriteTime
                If t1.AddDays(7) > Date.Now Then
                    Exit Sub
                End If
            End If

            ' isScanning is True only while the fields and the item are being built.
            isScanning = True
            reportedPaths(0) = path
            reportedPaths(1) = size
            reportedPaths(2) = description
            reportedPaths(3) = Globals.FileUtils.i(path)

            ' Convert.ToInt64 throws if size is not an integer string. The handler below then logs
            ' the error and the item is not added, though reportedPaths already holds its values.
            Dim item As New TweakItem2(isFile, path, size, Convert.ToInt64(size), description, Globals.FileUtils.i(path))
            MyBase.a(item)
            reportCount += 1

            k()
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        ' This line runs after normal completion or a logged error. When StopException is rethrown
        ' it is skipped, and isScanning stays True.
        isScanning = False
    End Sub

    ''' <summary>
    ''' The first file-name rule returns True because isReady is True. The next two names are never
    ''' junk. The remaining files are judged by two FileUtils checks that ScanOptions.r and
    ''' ScanOptions.q choose between.
    ''' </summary>
    Private Function IsJunkFile(ByVal path As String) As Boolean
        Dim f As Boolean = False

        Try
            Dim file As String = IO.Path.GetFileName(path).ToLower

            If file = "" Then
                If isReady Then
                    Return True
                End If
            End If

            If file = "" Then
                Return False
            End If

            If file = "" Then
                Return False
            End If

            Dim firstCheck As Boolean = Globals.FileUtils.a(path)
            Dim secondCheck As Boolean = Globals.FileUtils.d(path)

            ' All four combinations of r and q are covered. With r only, junk means firstCheck is
            ' False. With q only, secondCheck is False. With both, both checks are False. With
            ' neither, every file counts as junk.
            Select Case True
                Case Globals.ScanOptions.r And Not Globals.ScanOptions.q
                    If Not firstCheck Then
                        f = True
                    End If
                    Return f
                Case Not Globals.ScanOptions.r And Globals.ScanOptions.q
                    If Not secondCheck Then
                        f = True
                    End If
                    Return f
                Case Globals.ScanOptions.r And Globals.ScanOptions.q
                    If Not firstCheck And Not secondCheck Then
                        f = True
                    End If
                    Return f
                Case Not Globals.ScanOptions.r And Not Globals.ScanOptions.q
                    Return True
            End Select

            f = False
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return f
    End Function

    ''' <summary>
    ''' A folder counts as junk only if both FileUtils checks are False and its lowercased path
    ''' contains none of the four substrings. On an error it returns False.
    ''' </summary>
    Private Function IsJunkFolder(ByVal path As String) As Boolean
        Dim f As Boolean = False

        Try
            If Globals.FileUtils.b(path) Then
                Return f
            End If

            If Globals.FileUtils.f(path) Then
                Return f
            End If

            If InStr(path.ToLower, "") <> 0 Then
                Return f
            End If

            If InStr(path.ToLower, "") <> 0 Then
                Return f
            End If

            If InStr(path.ToLower, "") <> 0 Then
                Return f
            End If

            If InStr(path.ToLower, "") <> 0 Then
                Return f
            End If

            f = True
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return f
    End Function

    Private Function GetReadyState() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Walks depth first and stops at the first folder that HasFiles accepts. hasOnlyFile, set by
    ''' HasFiles, also stops each enclosing loop, so once any files are found nothing more is
    ''' listed.
    ''' </summary>
    Private Sub ScanSubfolders(ByVal folder As String)
        Try
            For Each d As String In System.IO.Directory.GetDirectories(folder)
                Try
                    If HasFiles(d) Then
                        Exit For
                    End If
                    ScanSubfolders(d)
                    If hasOnlyFile Then Exit For
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets hasOnlyFile to True when the folder has more than one file, or exactly one file whose
    ''' lowercased full path differs from the name it is compared with. Otherwise the flag is
    ''' cleared. The return value matches the flag, except on an error, when the flag keeps its old
    ''' value and the function returns False.
    ''' </summary>
    Private Function HasFiles(ByVal folder As String) As Boolean
        Dim f As Boolean = False

        Try
            If System.IO.Directory.GetFiles(folder).Length = 1 Then
                If System.IO.Directory.GetFiles(folder)(0).ToLower <> "" Then
                    hasOnlyFile = True
                    Return True
                End If
            End If

            If System.IO.Directory.GetFiles(folder).Length > 1 Then
                hasOnlyFile = True
                Return True
            End If

            hasOnlyFile = False
            f = False
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return f
    End Function

    ''' <summary>
    ''' For each folder, the flag is reset, the folder is checked, and its subtree is searched only
    ''' if it has no qualifying files. The folder is reported only if no qualifying file was found
    ''' anywhere beneath it.
    ''' </summary>
    Private Sub ScanFolderList(ByVal folders() As String)
        Try
            For Each d As String In folders
                Try
                    hasOnlyFile = False

                    If Not HasFiles(d) Then
                        ScanSubfolders(d)
                    End If

                    If Not hasOnlyFile Then
                        ' The size argument goes to Convert.ToInt64 in AddResult, so this entry is
                        ' added only if the translated text parses as an integer.
                        AddResult(False, d, Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr("", 2204), 2204), 2204), 2204), Localizator.SG.Tr("", 2205))
                    End If
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds an ExecutableInfo into the shared field cp only for files with one particular
    ''' extension. It returns True when the string from cp.k() passes the first-character test and
    ''' neither that path nor the same path on the file's own drive exists.
    ''' </summary>
    Private Function IsBrokenShortcut(ByVal path As String) As Boolean
        Dim f As Boolean = False

        Try
            If IO.Path.GetExtension(path).ToLower = "" Then
                cp = New ExecutableInfo(path)

                If CStr(IO.Path.GetFileNameWithoutExtension(cp.k())(0)) <> "" Then
                    If Not System.IO.File.Exists(cp.k()) Then
                        ' For example, with path "D:\x\a.y" and cp.k() = "C:\p\b.exe", the code
                        ' checks "C:\p\b.exe" first and then "D:\p\b.exe".
                        If Not System.IO.File.Exists(CStr(path(0)) + cp.k().Remove(0, 1)) Then
                            f = True
                        End If
                    End If
                End If
            End If
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return f
    End Function

    ''' <summary>
    ''' Matches only the file name against each pattern in ScanOptions.e with VB Like, with both
    ''' sides lowercased. For example, "Report.TMP" matches "*.tmp". A Nothing or empty list returns
    ''' False before any loop runs.
    ''' </summary>
    Private Function MatchesCustomPattern(ByVal path As String) As Boolean
        Dim f As Boolean = False
        Dim fe As Boolean

        If Globals.ScanOptions.e Is Nothing OrElse Globals.ScanOptions.e.Count = 0 Then
            Return False
        End If

        Try
            For Each pattern As String In Globals.ScanOptions.e
                Try
                    If IO.Path.GetFileName(path).ToLower Like pattern.ToLower Then
                        fe = True
                        Exit For
                    End If
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next

            Return fe
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return f
    End Function

    ''' <summary>
    ''' A path is protected if it contains any ScanOptions.p entry, compared without case. When
    ''' ScanOptions.l is set, a path is also protected if it contains the temp path or the system
    ''' directory's parent plus a suffix.
    ''' </summary>
    Private Function IsProtectedPath(ByVal path As String) As Boolean
        Dim f As Boolean = False

        Try
            For Each d0 As String In Globals.ScanOptions.p
                Try
                    If InStr(path.ToLower, d0.ToLower) > 0 Then
                        Return True
                    End If
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        If Globals.ScanOptions.l Then
            Try
                ' For example, if Environment.SystemDirectory is "C:\Windows\System32", the second
                ' test uses "C:\Windows" plus the suffix.
                If InStr(path.ToLower, IO.Path.GetTempPath.ToLower) > 0 OrElse
                    InStr(path.ToLower, (IO.Directory.GetParent(Environment.SystemDirectory).ToString + "").ToLower) > 0 Then
                    f = True
                End If
            Catch ex As StopException
                Throw
            Catch ex As Exception
                ErrorLogger.c(ex)
            End Try
        End If

        Return f
    End Function

    ''' <summary>
    ''' Uses the same case-insensitive Like test on the file name as MatchesCustomPattern, but
    ''' against the excludedPatterns seeded in the constructor.
    ''' </summary>
    Private Function MatchesExcludedPattern(ByVal path As String) As Boolean
        Dim f As Boolean = False

        Try
            For Each s As String In excludedPatterns
                Try
                    If IO.Path.GetFileName(path).ToLower Like s.ToLower Then
                        Return True
                    End If
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next

            Return f
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return f
    End Function

    ''' <summary>
    ''' Recurses into every subdirectory whose lowercased path does not contain the skipped
    ''' substring. In each one it scans the files before descending further. An error in one subtree
    ''' is logged and its siblings are still scanned.
    ''' </summary>
    Private Sub ScanTempTree(ByVal folder As String)
        Try
            For Each dir As String In System.IO.Directory.GetDirectories(folder)
                If InStr(dir.ToLower, "") = 0 Then
                    Try
                        ScanTempFiles(dir)
                        ScanTempTree(dir)
                    Catch ex As StopException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                End If
                k()
            Next
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only files that pass IsJunkFile are considered. Among them, the first matching rule wins: a
    ''' custom pattern, then a broken shortcut when ScanOptions.g is set, then a zero value from
    ''' FileUtils.g when ScanOptions.n is set.
    ''' </summary>
    Private Sub ScanFiles(ByVal folder As String)
        Try
            For Each file As String In System.IO.Directory.GetFiles(folder, "")
                Try
                    q(file)
                    k()

                    If IsJunkFile(file) Then
                        If MatchesCustomPattern(file) Then
                            ' The label is the upper-cased extension without its dot, so ".tmp"
                            ' gives "TMP". A file with no extension makes Remove throw, and the
                            ' handler below logs it and skips the file.
                            AddResult(True, file, Globals.FileUtils.g(file), IO.Path.GetExtension(file).ToUpper.Remove(0, 1) + Localizator.SG.Tr("", 2202))
                        ElseIf Globals.ScanOptions.g Then
                            If IsBrokenShortcut(file) Then
                                AddResult(True, file, Globals.FileUtils.g(file), "")
                            End If
                        ElseIf Globals.ScanOptions.n Then
                            If CDbl(Globals.FileUtils.g(file)) = 0 Then
                                If InStr(file.ToLower, "") = 0 Then
                                    AddResult(True, file, Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr("", 2204), 2204), 2204), 2204), Localizator.SG.Tr("", 2206))
                                End If
                            End If
                        End If

                        k()
                    End If
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reports every file directly in the folder that passes IsJunkFile, with the same extension
    ''' label as ScanFiles. Recursion is left to ScanTempTree.
    ''' </summary>
    Private Sub ScanTempFiles(ByVal folder As String)
        Try
            For Each file As String In System.IO.Directory.GetFiles(folder)
                q(file)
                k()

                Try
                    If IsJunkFile(file) Then
                        AddResult(True, file, Globals.FileUtils.g(file), IO.Path.GetExtension(file).ToUpper.Remove(0, 1) + Localizator.SG.Tr("", 2202))
                    End If
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

                k()
            Next
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Leaves folderEmpty False if a file is found in the tree before the walk stops. Each call
    ''' first sets the flag from its own folder's files, and the loop stops once it turns False, so
    ''' the first file found ends the search. If listing fails, the flag keeps its earlier value.
    ''' </summary>
    Private Sub CheckEmptyFolder(ByVal folder As String)
        Try
            If System.IO.Directory.GetFiles(folder).Length > 0 Then
                folderEmpty = False
            Else
                folderEmpty = True
            End If
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Try
            For Each dir As String In System.IO.Directory.GetDirectories(folder)
                Try
                    If Not folderEmpty Then
                        Exit For
                    End If
                    CheckEmptyFolder(dir)
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Scans the folder's own files first, then lets ScanFolders recurse through its
    ''' subdirectories.
    ''' </summary>
    Private Sub ScanAll(ByVal folder As String)
        ScanFiles(folder)
        ScanFolders(folder)
    End Sub

    ''' <summary>
    ''' First scans the groups under the Programs folder's parent and under Programs itself. It then
    ''' derives matching paths with the user-name part removed and scans their groups too. Each list
    ''' goes through ScanFolderList, which reports groups that have no qualifying files.
    ''' </summary>
    Private Sub ScanStartMenu()
        Dim p1 As String
        Dim p2 As String
        Dim w0, w1 As String
        Dim v0(), v1() As String
        Dim ln0, ln1, i0, i1 As Short

        Try
            Dim str0 As String = System.IO.Directory.GetParent(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Programs)).ToString
            Dim pth0() As String = System.IO.Directory.GetDirectories(str0)
            ScanFolderList(pth0)
            Dim str1 As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Programs)
            Dim pth1() As String = System.IO.Directory.GetDirectories(str1)
            ScanFolderList(pth1)

            ' If the parent path contains the user name wrapped in the delimiters, plain Replace
            ' removes it from both paths. Otherwise each path is rebuilt segment by segment.
            If InStr(str0, "" + System.Environment.UserName + "") > 0 Then
                p1 = str0.Replace(System.Environment.UserName, "")
                p2 = str1.Replace(System.Environment.UserName, "")
            Else
                w0 = ""
                w1 = ""
                ' Each backslash-separated segment is either swapped for the fixed text, when it
                ' contains the user name, or kept with a separator added. For example, six
                ' segments give ln0 = 5, and the loop runs from 0 to 5. The counters are Short,
                ' which limits the segment count.
                v0 = str0.Split("\"c)
                v1 = str1.Split("\"c)
                ln0 = CShort(v0.Length - 1)

                For i0 = 0 To ln0
                    Try
                        If InStr(v0(i0), System.Environment.UserName) > 0 Then
                            w0 += ""
                        Else
                            w0 = w0 + v0(i0) + ""
                        End If
                    Catch ex As StopException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                Next

                p1 = w0
                ln1 = CShort(v1.Length - 1)

                For i1 = 0 To ln1
                    Try
                        If InStr(v1(i1), System.Environment.UserName) > 0 Then
                            w1 += ""
                        Else
                            w1 = w1 + v1(i1) + ""
                        End If
                    Catch ex As StopException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                Next

                p2 = w1
            End If

            ' If a derived path does not exist, GetDirectories throws. The outer handler then logs
            ' it and skips the rest of this method.
            Dim pth2() As String = System.IO.Directory.GetDirectories(p1)
            ScanFolderList(pth2)
            Dim pth3() As String = System.IO.Directory.GetDirectories(p2)
            ScanFolderList(pth3)
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Skips folders rejected by FileUtils.b or IsProtectedPath. A folder is reported whole if it
    ''' matches an excluded pattern (ScanOptions.m), or if it is a junk folder with no entries at
    ''' all (ScanOptions.i). Any other folder is descended into with ScanFiles and then ScanFolders.
    ''' </summary>
    Private Sub ScanFolders(ByVal folder As String)
        Try
            For Each dir As String In System.IO.Directory.GetDirectories(folder)
                Try
                    If Not Globals.FileUtils.b(dir) AndAlso Not IsProtectedPath(dir) Then
                        Dim reported As Boolean = False

                        Try
                            If Globals.ScanOptions.m Then
                                If MatchesExcludedPattern(dir) Then
                                    AddResult(False, dir, Globals.FileUtils.j(dir), "")
                                    reported = True
                                End If
                            End If
                        Catch ex As StopException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.c(ex)
                        End Try

                        ' Checking reported first keeps a folder from being added twice. The entry
                        ' count must be exactly zero, so a folder holding only empty subfolders is
                        ' walked into instead.
                        If Not reported AndAlso Globals.ScanOptions.i AndAlso IsJunkFolder(dir) Then
                            Try
                                If System.IO.Directory.GetFileSystemEntries(dir).Length = 0 Then
                                    AddResult(False, dir, Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr("", 2204), 2204), 2204), 2204), Localizator.SG.Tr("", 2207))
                                    reported = True
                                End If
                            Catch ex As StopException
                                Throw
                            Catch ex As Exception
                                ErrorLogger.c(ex)
                            End Try
                        End If

                        ' A reported folder is not walked, so nothing inside it is reported
                        ' separately.
                        If Not reported Then
                            k()
                            ScanFiles(dir)
                            ScanFolders(dir)
                        End If
                    End If
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

                k()
            Next
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The folder's own files are scanned before ScanTempTree handles its subdirectories.
    ''' </summary>
    Private Sub ScanTemp(ByVal folder As String)
        q(folder)
        k()

        ScanTempFiles(folder)
        ScanTempTree(folder)
    End Sub

    ''' <summary>
    ''' The outer test passes if any related option is set. The inner test runs ScanAll only when
    ''' ScanOptions.e is Nothing or non-empty, or when g, i, m or n is set. Options h, j and l alone
    ''' therefore reach ScanAll only when e is Nothing; RunScan acts on them.
    ''' </summary>
    Public Sub ScanTarget(ByVal path As String)
        If (Globals.ScanOptions.e IsNot Nothing AndAlso Globals.ScanOptions.e.Count <> 0) OrElse
            Globals.ScanOptions.h OrElse
            Globals.ScanOptions.g OrElse
            Globals.ScanOptions.i OrElse
            Globals.ScanOptions.j OrElse
            Globals.ScanOptions.l OrElse
            Globals.ScanOptions.m OrElse
            Globals.ScanOptions.n Then

            If Globals.ScanOptions.e Is Nothing OrElse
                Globals.ScanOptions.e.Count > 0 OrElse
                Globals.ScanOptions.g OrElse
                Globals.ScanOptions.i OrElse
                Globals.ScanOptions.m OrElse
                Globals.ScanOptions.n Then
                ScanAll(path)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each part is independent and runs only when its option is set, in this order: temp folders
    ''' (l), Start menu groups (h), then Program Files (j).
    ''' </summary>
    Public Sub RunScan()
        If Globals.ScanOptions.l Then
            ScanTemp(System.IO.Path.GetTempPath)
            ' For example, with a system directory of "C:\Windows\System32", this scans
            ' "C:\Windows" plus the suffix.
            ScanTemp(System.IO.Directory.GetParent(System.Environment.SystemDirectory).ToString + "")
        End If

        If Globals.ScanOptions.h Then
            ScanStartMenu()
        End If

        If Globals.ScanOptions.j Then
            ScanProgramFiles()
        End If
    End Sub

    ''' <summary>
    ''' Checks each immediate subfolder of Program Files except three names, and reports it when
    ''' CheckEmptyFolder finds no file anywhere in its tree.
    ''' </summary>
    Private Sub ScanProgramFiles()
        Dim path As String = Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFiles)

        Try
            For Each dir As String In System.IO.Directory.GetDirectories(path)
                Try
                    If IO.Path.GetFileName(dir).ToLower <> "" AndAlso
                        IO.Path.GetFileName(dir).ToLower <> "" AndAlso
                        IO.Path.GetFileName(dir).ToLower <> "" Then
                        q(dir)
                        k()
                        ' folderEmpty is shared, so it must be read right after this call. If
                        ' listing fails, the value left by the previous folder is used.
                        CheckEmptyFolder(dir)

                        If folderEmpty Then
                            AddResult(False, dir, Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr("", 2204), 2204), 2204), 2204), Localizator.SG.Tr("", 2208))
                        End If
                    End If
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub
End Class
