' Finds files and folders that can be cleaned up and reports each one through the base class as a
' CleanupItem. The override a() starts the scan: it checks a fixed set of folders taken from
' environment variables and registry values, then walks the cm path recursively, applying the
' Settings flags. g() runs the separate temp, Start-menu and Program Files scans. All paths end in
' AddResult, which drops anything written in the last seven days and fills the ci array before
' handing the item to MyBase.a. Fields cl and ck carry results out of recursive helpers, so their
' callers must reset or read them in the order shown.
Imports System.IO
Imports Microsoft.Win32
Imports Localizator

Public Class DiskCleaner
    Inherits CleanupTaskBase(Of CleanupItem)

    ''' <summary>
    ''' _Path becomes the root in cm. cm's first character later limits which folders AddFolder and
    ''' ScanSpecialFolder accept. ci gets four slots, indices 0 to 3, which AddResult fills for each
    ''' item. cp holds the two patterns that MatchesDefaultMask tests against folder names.
    ''' </summary>
    Public Sub New(ByVal _Path As String)
        MyBase.New()
        cm = _Path & Module1.a("", 13)
        ci = New String(3) {}
        cp = New ArrayList()
        ck = True
        cp.Add(Module1.a("", 13))
        cp.Add(Module1.a("", 13))
        cg = GetDefaultState()
    End Sub

    ''' <summary>
    ''' Entry point of the scan. The fixed-folder pass runs only when Gate.a allows it. The
    ''' recursive walk of cm through p runs only while Settings.k is false. Both can run, one after
    ''' the other.
    ''' </summary>
    Protected Overrides Sub a()

        If Gate.a(Module1.a("", 1)) Then
            ScanRegistry()
        End If

        If Not Settings.k Then
            p(cm)
        End If

    End Sub

    ''' <summary>
    ''' Each block is switched on or off on its own by Gate.a and passes one or more folders to
    ''' AddFolder. Registry.GetValue returns Nothing when the key or value is absent, and an
    ''' environment variable can also be missing. AddFolder then fails on folderPath(0), logs the
    ''' error and adds nothing, so a missing source simply contributes no results.
    ''' </summary>
    Private Sub ScanRegistry()

        If Gate.a(Module1.a("", 16)) Then
            Dim envPath As String = Environment.GetEnvironmentVariable(Module1.a("", 16)) & Module1.a("", 16)
            AddFolder(envPath, Module1.a("", 16))
        End If

        If Gate.a(Module1.a("", 16)) Then
            Dim regValue1 As String = DirectCast(Registry.GetValue(Module1.a("", 16), Module1.a("", 16), Module1.a("", 16)), String)
            AddFolder(regValue1, Module1.a("", 16))
            Dim regValue2 As String = DirectCast(Registry.GetValue(Module1.a("", 16), Module1.a("", 16), Module1.a("", 16)), String)
            AddFolder(regValue2, SG.Get(1115, Module1.a("", 16)))
        End If

        If Gate.a(Module1.a("", 16)) Then
            Dim profilePath As String = Environment.GetEnvironmentVariable(Module1.a("", 16)) & Module1.a("", 16)
            AddFolder(profilePath, SG.Get(2194, Module1.a("", 16)))
            ' When the profile path starts with a different character from cm, three extra folders
            ' are built from cm's first character so that the root in cm is still covered.
            If profilePath(0) <> cm(0) Then
                AddFolder(cm(0) & Module1.a("", 16), SG.Get(2194, Module1.a("", 16)))
                AddFolder(cm(0) & Module1.a("", 16), SG.Get(2194, Module1.a("", 16)))
                AddFolder(cm(0) & Module1.a("", 16), SG.Get(2194, Module1.a("", 16)))
            End If
        End If

        If Gate.a(Module1.a("", 16)) Then
            Dim rootPath As String = cm(0) & Module1.a("", 16)
            AddFolder(rootPath, SG.Get(2195, Module1.a("", 16)))
        End If

        If Gate.a(Module1.a("", 16)) Then
            Dim envFolder As String = Environment.GetEnvironmentVariable(Module1.a("", 16))
            AddFolder(envFolder, SG.Get(2196, Module1.a("", 16)))
        End If

        If Gate.a(Module1.a("", 16)) Then
            Dim regValue3 As String = DirectCast(Registry.GetValue(Module1.a("", 16), Module1.a("", 16), Module1.a("", 16)), String)
            AddFolder(regValue3, SG.Get(2197, Module1.a("", 16)))
        End If

        If Gate.a(Module1.a("", 16)) Then
            Dim regValue4 As String = DirectCast(Registry.GetValue(Module1.a("", 16), SG.Get(2198, Module1.a("", 16)), Module1.a("", 16)), String)
            AddFolder(regValue4, SG.Get(2198, Module1.a("", 16)))
        End If

        If Gate.a(Module1.a("", 16)) Then
            Dim regValue5 As String = DirectCast(Registry.GetValue(Module1.a("", 16), Module1.a("", 16), Module1.a("", 16)), String)
            ' The suffix is appended only to a value longer than one character, so a Nothing or
            ' one-character value reaches AddFolder unchanged and is then rejected or ignored
            ' there.
            If regValue5 IsNot Nothing AndAlso regValue5.Length > 1 Then
                regValue5 &= Module1.a("", 16)
            End If
            AddFolder(regValue5, SG.Get(2199, Module1.a("", 16)))
        End If

        If Gate.a(Module1.a("", 16)) Then
            ScanSpecialFolder()
        End If

    End Sub

    ''' <summary>
    ''' Runs only when the root in cm starts with the same character as the environment-variable
    ''' path. It reports one single file, then the top-level files of one folder; subfolders are not
    ''' visited. Any exception, including a missing variable, is logged and ends the method.
    ''' </summary>
    Private Sub ScanSpecialFolder()

        Try

            If cm(0) = Environment.GetEnvironmentVariable(Module1.a("", 9))(0) Then

                Dim filePath As String = Environment.GetEnvironmentVariable(Module1.a("", 9)) & Module1.a("", 9)
                Dim fileEntry As New FileInfo(filePath)
                If fileEntry.Exists Then
                    AddResult(True, filePath, fileEntry.Length.ToString(), SG.Get(2200, Module1.a("", 9)))
                End If

                Dim folderPath As String = Environment.GetEnvironmentVariable(Module1.a("", 9)) & Module1.a("", 9)
                Dim folderEntry As New DirectoryInfo(folderPath)
                If folderEntry.Exists Then
                    Dim fs As FileInfo() = folderEntry.GetFiles()
                    For Each fn As FileInfo In fs
                        q(fn.FullName)
                        k()
                        AddResult(True, fn.FullName, fn.Length.ToString(), SG.Get(2201, Module1.a("", 9)))
                    Next
                End If

            End If

        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Adds the contents of one folder, but only when folderPath begins with the same character as
    ''' cm. Top-level files are reported one by one. Each subfolder is reported as a single item
    ''' whose size is the recursive total from a(). An exception on one file is logged and the loop
    ''' moves on, but a FatalException is rethrown.
    ''' </summary>
    Private Sub AddFolder(ByVal folderPath As String, ByVal reason As String)

        Try

            If folderPath(0) = cm(0) Then

                Dim folder As New DirectoryInfo(folderPath)
                If folder.Exists Then

                    Dim fs As FileInfo() = folder.GetFiles()
                    For Each fn As FileInfo In fs
                        Try
                            q(fn.FullName)
                            k()
                            AddResult(True, fn.FullName, fn.Length.ToString(), reason & SG.Get(2202, Module1.a("", 19)))
                        Catch ex As FatalException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.c(ex)
                        End Try
                    Next

                    ' a(d1) runs outside the per-file Try, so an unreadable subfolder throws to
                    ' the outer Catch. That ends the loop, and the remaining subfolders are not
                    ' reported.
                    Dim dirs As DirectoryInfo() = folder.GetDirectories()
                    For Each d1 As DirectoryInfo In dirs
                        AddResult(False, d1.FullName, a(d1).ToString(), reason & SG.Get(2203, Module1.a("", 19)))
                    Next

                End If

            End If

        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Adds up file lengths depth-first with no error handling, so one unreadable folder anywhere
    ''' below aborts the whole total. Example: two files of 100 and 50 bytes plus a subfolder
    ''' holding 25 bytes gives 175.
    ''' </summary>
    Public Overloads Shared Function a(ByVal folder As DirectoryInfo) As Long

        Dim size As Long = 0L

        For Each fn As FileInfo In folder.GetFiles()
            size += fn.Length
        Next

        For Each subFolder As DirectoryInfo In folder.GetDirectories()
            size += a(subFolder)
        Next

        Return size

    End Function

    ''' <summary>
    ''' Single sink for every result. An item is skipped when its LastWriteTime plus seven days is
    ''' still in the future. Example: an item written 3 days ago gives a time 4 days ahead and is
    ''' skipped, while one written 10 days ago gives a time 3 days past and is reported. size must
    ''' be text Convert.ToInt64 can parse; otherwise the conversion throws, the error is logged and
    ''' nothing is added.
    ''' </summary>
    Private Sub AddResult(ByVal isFile As Boolean, ByVal itemPath As String, ByVal size As String, ByVal reason As String)

        Dim boxRecent As DateTime
        Dim folderRecent As DateTime

        Try

            If isFile Then
                Dim fileEntry As New FileInfo(itemPath)
                boxRecent = fileEntry.LastWriteTime
                If boxRecent.AddDays(7) > DateTime.Now Then Exit Sub
            Else
                Dim folderEntry As New DirectoryInfo(itemPath)
                folderRecent = folderEntry.LastWriteTime
                If folderRecent.AddDays(7) > DateTime.Now Then Exit Sub
            End If

            ' cj is True only while the ci slots are being filled and the item is added. It is
            ' reset after the Try, so it also returns to False on a logged error or an early skip.
            cj = True
            ci(0) = itemPath
            ci(1) = size
            ci(2) = reason
            ci(3) = FileHelpers.i(itemPath)

            Dim sObj As New CleanupItem(isFile, itemPath, size, Convert.ToInt64(size), reason, FileHelpers.i(itemPath))

            MyBase.a(sObj)

            ' cn counts only the items that actually reached MyBase.a.
            cn += 1
            k()

        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        cj = False

    End Sub

    ''' <summary>
    ''' Decides whether a file may be listed. First, three file names are checked exactly after
    ''' lowercasing. Then Settings.r and Settings.q choose whether FileHelpers.a, FileHelpers.d,
    ''' both or neither can veto the file. An exception returns False.
    ''' </summary>
    Private Function IsFileMatch(ByVal filePath As String) As Boolean

        Dim isFirstKind As Boolean
        Dim isSecondKind As Boolean
        Dim result As Boolean = False

        Try

            Dim fileName As String = Path.GetFileName(filePath).ToLower()

            ' This name is accepted only while cg is True, and the constructor sets cg from
            ' GetDefaultState.
            If fileName = Module1.a("", 9) Then
                If cg Then Return True
            End If

            If fileName = Module1.a("", 9) Then Return False
            If fileName = Module1.a("", 9) Then Return False

            isFirstKind = FileHelpers.a(filePath)
            isSecondKind = FileHelpers.d(filePath)

            ' The four branches cover every combination of the two flags. Example: with r True and
            ' q False, a file for which FileHelpers.a is True returns False, and any other file
            ' returns True.
            If Settings.r And Not Settings.q Then
                If Not isFirstKind Then result = True
                Return result
            ElseIf Not Settings.r And Settings.q Then
                If Not isSecondKind Then result = True
                Return result
            ElseIf Settings.r And Settings.q Then
                If Not isFirstKind And Not isSecondKind Then result = True
                Return result
            ElseIf Not Settings.r And Not Settings.q Then
                Return True
            End If

            result = False

        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return result

    End Function

    ''' <summary>
    ''' True only when neither FileHelpers.b nor FileHelpers.f holds for the path and the lowercased
    ''' path contains none of the four strings. If a check throws, the result stays False, so the
    ''' empty folder is not reported.
    ''' </summary>
    Private Function CanReportEmpty(ByVal folderPath As String) As Boolean

        Dim result As Boolean = False

        Try

            If Not (FileHelpers.b(folderPath) OrElse
                    FileHelpers.f(folderPath) OrElse
                    InStr(folderPath.ToLower(), Module1.a("", 15)) <> 0 OrElse
                    InStr(folderPath.ToLower(), Module1.a("", 15)) <> 0 OrElse
                    InStr(folderPath.ToLower(), Module1.a("", 15)) <> 0 OrElse
                    InStr(folderPath.ToLower(), Module1.a("", 15)) <> 0) Then
                result = True
            End If

        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return result

    End Function

    Private Function GetDefaultState() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Depth-first search that stops at the first folder with files. HasFiles sets cl to True, and
    ''' each level returns once cl is True, so the stop reaches ScanProgramFolders through every
    ''' level of recursion.
    ''' </summary>
    Private Sub ScanNestedFolders(ByVal folderPath As String)

        Try

            Dim dirs() As String = Directory.GetDirectories(folderPath)
            For Each subFolder As String In dirs
                Try
                    If HasFiles(subFolder) Then Exit Sub
                    ScanNestedFolders(subFolder)
                    If cl Then Exit Sub
                Catch ex As FatalException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next

        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub

    ''' <summary>
    ''' GetFiles returns full paths, so the single-file test compares a whole lowercased path with
    ''' the string. Examples: exactly one file at that path gives False, any other single file gives
    ''' True, and two or more files give True. cl is written to match the result, except when an
    ''' exception occurs, which leaves cl unchanged and returns False.
    ''' </summary>
    Private Function HasFiles(ByVal folderPath As String) As Boolean

        Dim result As Boolean = False

        Try

            If Directory.GetFiles(folderPath).Length = 1 Then
                If Directory.GetFiles(folderPath)(0).ToLower() <> Module1.a("", 5) Then
                    cl = True
                    Return True
                End If
            End If

            If Directory.GetFiles(folderPath).Length > 1 Then
                cl = True
                Return True
            End If

            cl = False
            result = False

        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Reports a folder only when neither the folder nor any folder below it has files by HasFiles'
    ''' rule. cl must be reset before each folder, because HasFiles and ScanNestedFolders only ever
    ''' set it and never clear it for the next folder.
    ''' </summary>
    Private Sub ScanProgramFolders(ByVal folders As String())

        Try

            For Each folder As String In folders
                Try
                    cl = False
                    ' The nested search is needed only when the folder's own files do not already
                    ' settle the question.
                    If Not HasFiles(folder) Then
                        ScanNestedFolders(folder)
                    End If
                    If Not cl Then
                        AddResult(False, folder, SG.Get(2204, SG.Get(2204, SG.Get(2204, SG.Get(2204, Module1.a("", 5))))), SG.Get(2205, Module1.a("", 5)))
                    End If
                Catch ex As FatalException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next

        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub

    ''' <summary>
    ''' True for a file with the matching extension whose target, read through PathHolder's k(), is
    ''' missing both as stored and with its first character swapped for filePath's first character.
    ''' Example: for filePath D:\x with target C:\app\a.exe, both C:\app\a.exe and D:\app\a.exe must
    ''' be missing. Targets whose file name starts with the string are never counted.
    ''' </summary>
    Private Function IsBrokenShortcut(ByVal filePath As String) As Boolean

        Dim result As Boolean = False

        Try

            If Path.GetExtension(filePath).ToLower() = Module1.a("", 5) Then
                ' co is a shared field, so it keeps the last checked shortcut after this call
                ' returns.
                co = New PathHolder(filePath)
                If CStr(Path.GetFileNameWithoutExtension(co.k())(0)) <> Module1.a("", 5) Then
                    If Not File.Exists(co.k()) Then
                        If Not File.Exists(CStr(filePath(0)) & co.k().Remove(0, 1)) Then
                            result = True
                        End If
                    End If
                End If
            End If

        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Tests the file name, lowercased, against each entry of Settings.e with the VB Like operator.
    ''' Both sides are lowercased, so the match ignores case. The first hit returns True. An entry
    ''' that makes Like throw is logged and skipped.
    ''' </summary>
    Private Function MatchesUserMask(ByVal filePath As String) As Boolean

        Dim result As Boolean = False

        If Settings.e Is Nothing OrElse Settings.e.Count = 0 Then Return False

        Try
            Dim masks As IEnumerator = Settings.e.GetEnumerator()
            While masks.MoveNext()

                Dim mask As String = CStr(masks.Current)
                Try
                    If Path.GetFileName(filePath).ToLower() Like mask.ToLower() Then
                        Return True
                    End If
                Catch ex As FatalException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

            End While
            Return result
        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return result

    End Function

    ''' <summary>
    ''' A folder is excluded when its lowercased path contains any Settings.p entry as a substring,
    ''' so an entry can match anywhere in the path. When Settings.l is set, paths inside the temp
    ''' folder and one folder under the parent of the system directory are excluded too, because g
    ''' scans those separately.
    ''' </summary>
    Private Function IsExcludedPath(ByVal folderPath As String) As Boolean

        Dim result As Boolean = False

        Try
            Dim paths As IEnumerator = Settings.p.GetEnumerator()
            While paths.MoveNext()

                Dim excluded As String = CStr(paths.Current)
                Try
                    If InStr(folderPath.ToLower(), excluded.ToLower()) > 0 Then
                        Return True
                    End If
                Catch ex As FatalException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

            End While
        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        If Settings.l Then
            Try
                If InStr(folderPath.ToLower(), Path.GetTempPath().ToLower()) > 0 OrElse
                   InStr(folderPath.ToLower(), String.Concat(Directory.GetParent(Environment.SystemDirectory), Module1.a("", 14)).ToLower()) > 0 Then
                    result = True
                End If
            Catch ex As FatalException
                Throw
            Catch ex As Exception
                ErrorLogger.c(ex)
            End Try
        End If

        Return result

    End Function

    ''' <summary>
    ''' Same Like matching as MatchesUserMask, but the folder name is tested against the two
    ''' patterns in cp set by the constructor.
    ''' </summary>
    Private Function MatchesDefaultMask(ByVal folderPath As String) As Boolean

        Dim result As Boolean = False

        Try
            Dim masks As IEnumerator = cp.GetEnumerator()
            While masks.MoveNext()

                Dim mask As String = CStr(masks.Current)
                Try
                    If Path.GetFileName(folderPath).ToLower() Like mask.ToLower() Then
                        Return True
                    End If
                Catch ex As FatalException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

            End While
            Return result
        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Recursive walk used for temp folders. Each subfolder whose lowercased path does not contain
    ''' the string has its files passed to ScanMatchingFiles before the walk goes deeper. k() is
    ''' still called for skipped subfolders.
    ''' </summary>
    Private Sub ScanFolderTree(ByVal folderPath As String)

        Try

            Dim dirs() As String = Directory.GetDirectories(folderPath)
            For Each subFolder As String In dirs

                If InStr(subFolder.ToLower(), Module1.a("", 9)) = 0 Then
                    Try
                        ScanMatchingFiles(subFolder)
                        ScanFolderTree(subFolder)
                    Catch ex As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                End If
                k()

            Next

        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Lists files matching the Module1.a pattern. A file must pass IsFileMatch first. After that,
    ''' the branches are tried in order and at most one applies: a user mask, then the shortcut
    ''' check when Settings.g is on, otherwise the zero-size check when Settings.n is on. So with
    ''' Settings.g on, zero-size files are never tested.
    ''' </summary>
    Private Sub ScanFiles(ByVal folderPath As String)

        Try

            Dim files() As String = Directory.GetFiles(folderPath, Module1.a("", 3))
            For Each foundFile As String In files

                Try
                    q(foundFile)
                    k()

                    If IsFileMatch(foundFile) Then

                        If MatchesUserMask(foundFile) Then
                            ' The reason starts with the extension minus its dot. A file with no
                            ' extension makes Remove throw, the inner Catch logs it, and that file
                            ' is left out.
                            AddResult(True, foundFile, FileHelpers.g(foundFile), Path.GetExtension(foundFile).ToUpper().Remove(0, 1) & SG.Get(2202, Module1.a("", 3)))
                        ElseIf Settings.g Then
                            If IsBrokenShortcut(foundFile) Then
                                AddResult(True, foundFile, FileHelpers.g(foundFile), Module1.a("", 3))
                            End If
                        ElseIf Settings.n Then
                            ' FileHelpers.g returns the size as text, and CDbl turns it into a
                            ' number for the zero test.
                            If CDbl(FileHelpers.g(foundFile)) = 0 Then
                                If InStr(foundFile.ToLower(), Module1.a("", 3)) = 0 Then
                                    AddResult(True, foundFile, SG.Get(2204, SG.Get(2204, SG.Get(2204, SG.Get(2204, Module1.a("", 3))))), SG.Get(2206, Module1.a("", 3)))
                                End If
                            End If
                        End If

                        k()

                    End If

                Catch ex As FatalException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

            Next

        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Reports every file in one folder that passes IsFileMatch, using its extension in the reason.
    ''' The extension rule is the same as in ScanFiles, so a file without an extension is logged and
    ''' skipped.
    ''' </summary>
    Private Sub ScanMatchingFiles(ByVal folderPath As String)

        Try

            Dim files() As String = Directory.GetFiles(folderPath)
            For Each foundFile As String In files

                q(foundFile)
                k()

                Try
                    If IsFileMatch(foundFile) Then
                        AddResult(True, foundFile, FileHelpers.g(foundFile), Path.GetExtension(foundFile).ToUpper().Remove(0, 1) & SG.Get(2202, Module1.a("", 0)))
                    End If
                Catch ex As FatalException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

                k()

            Next

        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Leaves ck True only if this folder and every folder visited below it have no files. ck is
    ''' overwritten at each folder, and the loop stops as soon as it becomes False, so one folder
    ''' with files makes the final value False. A GetFiles failure leaves ck as it was before.
    ''' </summary>
    Private Sub CheckEmptyFolder(ByVal folderPath As String)

        Try
            If Directory.GetFiles(folderPath).Length > 0 Then
                ck = False
            Else
                ck = True
            End If
        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Try

            Dim dirs() As String = Directory.GetDirectories(folderPath)
            For Each subFolder As String In dirs
                Try
                    If Not ck Then Exit Sub
                    CheckEmptyFolder(subFolder)
                Catch ex As FatalException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next

        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub

    ''' <summary>
    ''' ScanFolder, ScanFiles and ScanSubfolders call one another to walk a tree: the files of each
    ''' level are handled before its subfolders.
    ''' </summary>
    Private Sub ScanFolder(ByVal folderPath As String)

        ScanFiles(folderPath)
        ScanSubfolders(folderPath)

    End Sub

    ''' <summary>
    ''' Scans program folders first under the current user's Start menu and Programs, then under
    ''' matching paths where the user name is replaced. If the path contains the user name set
    ''' between two copies of the string, Replace swaps it directly. Otherwise each path segment
    ''' that contains the user name is replaced segment by segment.
    ''' </summary>
    Private Sub ScanUserFolders()

        Dim commonStartMenu As String
        Dim commonPrograms As String

        Try

            Dim startMenu As String = Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.Programs)).ToString()
            Dim startMenuFolders() As String = Directory.GetDirectories(startMenu)
            ScanProgramFolders(startMenuFolders)

            Dim programs As String = Environment.GetFolderPath(Environment.SpecialFolder.Programs)
            Dim programFolders() As String = Directory.GetDirectories(programs)
            ScanProgramFolders(programFolders)

            If InStr(startMenu, Module1.a("", 13) & Environment.UserName & Module1.a("", 13)) > 0 Then

                commonStartMenu = startMenu.Replace(Environment.UserName, Module1.a("", 13))
                commonPrograms = programs.Replace(Environment.UserName, Module1.a("", 13))

            Else

                Dim startMenuPath As String = ""
                Dim programsPath As String = ""
                ' Example: a path split into four segments, the third holding the user name, is
                ' rebuilt as segments one and two, then the bare string in place of the third,
                ' then segment four. Each kept segment is followed by the string.
                Dim startMenuParts As String() = startMenu.Split("\"c)
                Dim programsParts As String() = programs.Split("\"c)

                For i As Short = 0 To CShort(startMenuParts.Length - 1)
                    Try
                        If InStr(startMenuParts(i), Environment.UserName) > 0 Then
                            startMenuPath &= Module1.a("", 13)
                        Else
                            startMenuPath = startMenuPath & startMenuParts(i) & Module1.a("", 13)
                        End If
                    Catch ex As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                Next

                commonStartMenu = startMenuPath

                For j As Short = 0 To CShort(programsParts.Length - 1)
                    Try
                        If InStr(programsParts(j), Environment.UserName) > 0 Then
                            programsPath &= Module1.a("", 13)
                        Else
                            programsPath = programsPath & programsParts(j) & Module1.a("", 13)
                        End If
                    Catch ex As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                Next

                commonPrograms = programsPath

            End If

            ' An error anywhere, including a rebuilt path that does not exist, is logged and skips
            ' every remaining scan in this method.
            Dim d1() As String = Directory.GetDirectories(commonStartMenu)
            ScanProgramFolders(d1)

            Dim d2() As String = Directory.GetDirectories(commonPrograms)
            ScanProgramFolders(d2)

        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub

    ''' <summary>
    ''' For each subfolder not rejected by FileHelpers.b or IsExcludedPath, one of three things
    ''' happens. A folder matching cp, when Settings.m is on, is reported whole with no descent.
    ''' Otherwise an empty folder, when Settings.i and CanReportEmpty allow, is reported. Otherwise
    ''' its files are scanned and the walk continues into it.
    ''' </summary>
    Private Sub ScanSubfolders(ByVal folderPath As String)

        Try

            Dim dirs() As String = Directory.GetDirectories(folderPath)
            For Each subFolder As String In dirs

                Try

                    If Not FileHelpers.b(subFolder) AndAlso Not IsExcludedPath(subFolder) Then

                        Dim isListed As Boolean = False
                        Try
                            If Settings.m AndAlso MatchesDefaultMask(subFolder) Then
                                AddResult(False, subFolder, FileHelpers.j(subFolder), Module1.a("", 17))
                                isListed = True
                            End If
                        Catch ex As FatalException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.c(ex)
                        End Try

                        ' isListed and isEmpty keep the walk from going into a folder that is
                        ' already reported, so its contents are not listed a second time.
                        If Not isListed Then

                            Dim isEmpty As Boolean = False
                            If Settings.i AndAlso CanReportEmpty(subFolder) Then
                                Try
                                    If Directory.GetFileSystemEntries(subFolder).Length = 0 Then
                                        AddResult(False, subFolder, SG.Get(2204, SG.Get(2204, SG.Get(2204, SG.Get(2204, Module1.a("", 17))))), SG.Get(2207, Module1.a("", 17)))
                                        isEmpty = True
                                    End If
                                Catch ex As FatalException
                                    Throw
                                Catch ex As Exception
                                    ErrorLogger.c(ex)
                                End Try
                            End If

                            If Not isEmpty Then
                                k()
                                ScanFiles(subFolder)
                                ScanSubfolders(subFolder)
                            End If

                        End If

                    End If

                Catch ex As FatalException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

                k()

            Next

        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Reports the top level of folderPath through ScanMatchingFiles, then every subfolder except
    ''' the excluded ones through ScanFolderTree.
    ''' </summary>
    Private Sub ScanTempFolder(ByVal folderPath As String)

        q(folderPath)
        k()
        ScanMatchingFiles(folderPath)
        ScanFolderTree(folderPath)

    End Sub

    ''' <summary>
    ''' The walk runs only when both conditions hold. Example: with Settings.e an empty list and
    ''' only Settings.h set, the outer test passes but the inner one fails, so nothing is scanned.
    ''' With Settings.e Nothing and only Settings.h set, both pass.
    ''' </summary>
    Public Sub p(ByVal folderPath As String)

        If (Settings.e IsNot Nothing AndAlso Settings.e.Count <> 0) OrElse
           Settings.h OrElse Settings.g OrElse Settings.i OrElse Settings.j OrElse
           Settings.l OrElse Settings.m OrElse Settings.n Then

            If Settings.e Is Nothing OrElse Settings.e.Count > 0 OrElse
               Settings.g OrElse Settings.i OrElse Settings.m OrElse Settings.n Then
                ScanFolder(folderPath)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs the scans of fixed locations, each switched by its own Settings flag, in this order:
    ''' the two temp folders, then Start-menu folders, then Program Files.
    ''' </summary>
    Public Sub g()

        If Settings.l Then
            ScanTempFolder(Path.GetTempPath())
            ScanTempFolder(String.Concat(Directory.GetParent(Environment.SystemDirectory), Module1.a("", 12)))
        End If

        If Settings.h Then
            ScanUserFolders()
        End If

        If Settings.j Then
            ScanProgramFiles()
        End If

    End Sub

    ''' <summary>
    ''' Reports a top-level folder under Program Files when CheckEmptyFolder finds no files in it or
    ''' below it. Three folder names are always skipped. ck is read right after CheckEmptyFolder
    ''' because that call is what sets it for this folder.
    ''' </summary>
    Private Sub ScanProgramFiles()

        Dim programFiles As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)

        Try

            Dim dirs() As String = Directory.GetDirectories(programFiles)
            For Each folder As String In dirs

                Try
                    If Path.GetFileName(folder).ToLower() <> Module1.a("", 1) AndAlso
                       Path.GetFileName(folder).ToLower() <> Module1.a("", 1) AndAlso
                       Path.GetFileName(folder).ToLower() <> Module1.a("", 1) Then

                        q(folder)
                        k()
                        CheckEmptyFolder(folder)

                        If ck Then
                            AddResult(False, folder, SG.Get(2204, SG.Get(2204, SG.Get(2204, SG.Get(2204, Module1.a("", 1))))), SG.Get(2208, Module1.a("", 1)))
                        End If

                    End If
                Catch ex As FatalException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try

            Next

        Catch ex As FatalException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub

End Class
