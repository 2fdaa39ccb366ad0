' Walks user and system folders to collect file and folder entries, each with a path, size text
' and category, and stores them in the base EntryStore through MyBase.a. Scan is the entry point:
' it runs ScanApplicationTraces when PathChecker.a allows it, then RunSelectedScans over the path
' in co unless AppContext.o.k is set. Every candidate goes through AddEntry, which drops anything
' written in the last seven days and fills the shared cj array before storing the item. The
' recursive walkers share the flags cn and cm across calls, so their results depend on call order.
' RetryableException is always rethrown, while other exceptions are logged through ErrorLogger.c
' and the walk goes on.
Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Items are typed as FileSystemItem, so every entry built in AddEntry carries a file-or-folder
''' flag, the path, the size as text and as a number, a category and a value from AppContext.t.i.
''' </summary>
Public Class UserTraceScanner
    Inherits EntryStore(Of FileSystemItem)

    ''' <summary>
    ''' The first character of co is later compared with the first character of other paths, so
    ''' rootPath should start with the drive letter that the scan is limited to.
    ''' </summary>
    Public Sub New(ByVal rootPath As String)
        MyBase.New()
        Dim key As Integer = 10
        Me.co = rootPath & Module1.a("55B615A62B483E0A5567762FBE73104C40E3C2A8", key)
        ' New String(3) creates four slots, indices 0 to 3, which AddEntry overwrites for each
        ' accepted item.
        Me.cj = New String(3) {}
        Me.cr = New ArrayList()
        Me.cm = True
        ' The two strings added to cr are the only patterns that MatchesTraceFolderName tests
        ' folder names against.
        Me.cr.Add(Module1.a("96AD0C486B11678791470D9B4DFABA4331A03F60", key))
        Me.cr.Add(Module1.a("F4B8A7F028A614C2F47393F9C27B060BD4AE595D", key))
        ' GetInitialCheckState returns True, so ci starts True and the first test in
        ' ShouldListFile is live.
        Me.ci = Me.GetInitialCheckState()
    End Sub

    ''' <summary>
    ''' Runs in two stages: the application trace locations first, then the configurable scan rooted
    ''' at co, which AppContext.o.k can suppress.
    ''' </summary>
    Protected Overrides Sub Scan()
        Dim key As Integer = 19
        If PathChecker.a(Module1.a("", key)) Then
            Me.ScanApplicationTraces()
        End If
        If Not AppContext.o.k Then
            RunSelectedScans(Me.co)
        End If
    End Sub

    ''' <summary>
    ''' Each block is gated by its own PathChecker.a result. It builds a folder from an environment
    ''' variable, a registry value or the drive of co, then hands it to AddFolderContents with a
    ''' category label. A folder on another drive, or a lookup that returns Nothing, is dropped
    ''' inside AddFolderContents.
    ''' </summary>
    Private Sub ScanApplicationTraces()
        Dim key As Integer = 13

        If PathChecker.a(Module1.a("", key)) Then
            Dim environmentFolder As String = Environment.GetEnvironmentVariable(Module1.a("", key)) & Module1.a("", key)
            Me.AddFolderContents(environmentFolder, Module1.a("", key))
        End If

        If PathChecker.a(Module1.a("", key)) Then
            ' Registry.GetValue returns Nothing when the key or value is absent, and DirectCast
            ' passes Nothing through. AddFolderContents then fails on folderPath(0) and logs the
            ' error, so a missing value just skips this folder.
            Dim firstRegistryFolder As String = DirectCast(Registry.GetValue(Module1.a("", key), Module1.a("", key), Module1.a("", key)), String)
            Me.AddFolderContents(firstRegistryFolder, Module1.a("", key))
            Dim secondRegistryFolder As String = DirectCast(Registry.GetValue(Module1.a("", key), Module1.a("", key), Module1.a("", key)), String)
            Me.AddFolderContents(secondRegistryFolder, Translator.Tr(Module1.a("", key), 1115, New Object() {}))
        End If

        If PathChecker.a(Module1.a("", key)) Then
            Dim profileFolder As String = Environment.GetEnvironmentVariable(Module1.a("", key)) & Module1.a("", key)
            Me.AddFolderContents(profileFolder, Translator.Tr(Module1.a("", key), 2194, New Object() {}))
            ' When the environment-based profile folder is on a different drive from co, three
            ' fixed folders on co's drive are scanned instead, all with the same category text.
            If profileFolder(0) <> Me.co(0) Then
                Me.AddFolderContents(String.Concat(Me.co(0), Module1.a("", key)), Translator.Tr(Module1.a("", key), 2194, New Object() {}))
                Me.AddFolderContents(String.Concat(Me.co(0), Module1.a("", key)), Translator.Tr(Module1.a("", key), 2194, New Object() {}))
                Me.AddFolderContents(String.Concat(Me.co(0), Module1.a("", key)), Translator.Tr(Module1.a("", key), 2194, New Object() {}))
            End If
        End If

        If PathChecker.a(Module1.a("", key)) Then
            Dim driveFolder As String = String.Concat(Me.co(0), Module1.a("", key))
            Me.AddFolderContents(driveFolder, Translator.Tr(Module1.a("", key), 2195, New Object() {}))
        End If

        If PathChecker.a(Module1.a("", key)) Then
            Dim variableFolder As String = Environment.GetEnvironmentVariable(Module1.a("", key))
            Me.AddFolderContents(variableFolder, Translator.Tr(Module1.a("", key), 2196, New Object() {}))
        End If

        If PathChecker.a(Module1.a("", key)) Then
            Dim installFolder As String = DirectCast(Registry.GetValue(Module1.a("", key), Module1.a("", key), Module1.a("", key)), String)
            Me.AddFolderContents(installFolder, Translator.Tr(Module1.a("", key), 2197, New Object() {}))
        End If

        If PathChecker.a(Module1.a("", key)) Then
            Dim dataFolder As String = DirectCast(Registry.GetValue(Module1.a("", key), Translator.Tr(Module1.a("", key), 2198, New Object() {}), Module1.a("", key)), String)
            Me.AddFolderContents(dataFolder, Translator.Tr(Module1.a("", key), 2198, New Object() {}))
        End If

        If PathChecker.a(Module1.a("", key)) Then
            Dim settingsFolder As String = DirectCast(Registry.GetValue(Module1.a("", key), Module1.a("", key), Module1.a("", key)), String)
            ' The suffix is appended only when the registry value is longer than one character. An
            ' empty or one-character value is passed through unchanged and rejected later by the
            ' drive comparison or the directory check.
            If settingsFolder IsNot Nothing AndAlso settingsFolder.Length > 1 Then
                settingsFolder &= Module1.a("", key)
            End If
            Me.AddFolderContents(settingsFolder, Translator.Tr(Module1.a("", key), 2199, New Object() {}))
        End If

        If PathChecker.a(Module1.a("", key)) Then
            Me.ScanProfileFiles()
        End If
    End Sub

    ''' <summary>
    ''' Works only when the drive letter of co matches that of the environment variable. It adds one
    ''' specific file if it exists, then every file in one folder. Any exception, including a
    ''' missing variable, is logged and ends the method.
    ''' </summary>
    Private Sub ScanProfileFiles()
        Dim key As Integer = 13
        Try
            If Me.co(0) = Environment.GetEnvironmentVariable(Module1.a("14A12B8AADD980E2F23CA363660395F79C", key))(0) Then
                Dim linkFilePath As String = Environment.GetEnvironmentVariable(Module1.a("29F506DC15A4D147F74961DC9473C0ACAD", key)) & Module1.a("F5C5B2B5E7F868F6E18BE52CBEBC53A0A959", key)
                Dim linkFileInfo As New FileInfo(linkFilePath)

                If linkFileInfo.Exists Then
                    ' The file's byte length becomes the size text, and AddEntry can still drop
                    ' the file if it was written within seven days.
                    Me.AddEntry(True, linkFilePath, linkFileInfo.Length.ToString(), Translator.Tr(Module1.a("", key), 2200, New Object() {}))
                End If

                Dim linkPath As String = Environment.GetEnvironmentVariable(Module1.a("6B36DC2A6A5B948B60CCC5D99483F32E7430BAE2", key)) & Module1.a("E52513385EE8C3CAAD658E26D0BBB656B57A", key)
                Dim linkFolder As New DirectoryInfo(linkPath)

                If linkFolder.Exists Then
                    For Each linkFile As FileInfo In linkFolder.GetFiles()
                        Me.q(linkFile.FullName)
                        Me.k()
                        Me.AddEntry(True, linkFile.FullName, linkFile.Length.ToString(), Translator.Tr(Module1.a("", key), 2201, New Object() {}))
                    Next
                End If
            End If
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds every file directly in folderPath as a file entry, then every immediate subfolder as
    ''' one folder entry whose size is its recursive total. Only paths whose first character equals
    ''' that of co are scanned. A Nothing or empty folderPath throws at folderPath(0), and the outer
    ''' catch logs it.
    ''' </summary>
    Private Sub AddFolderContents(ByVal folderPath As String, ByVal category As String)
        Dim key As Integer = 2
        Try
            If folderPath(0) = Me.co(0) Then
                Dim folder As New DirectoryInfo(folderPath)
                If folder.Exists Then
                    ' Each file has its own Try, so one unreadable file is logged and skipped
                    ' while the others are still listed.
                    For Each file As FileInfo In folder.GetFiles()
                        Try
                            Me.q(file.FullName)
                            Me.k()
                            Me.AddEntry(True, file.FullName, file.Length.ToString(), category & Translator.Tr(Module1.a("9B2DE3E301DD83A9B886971DD659313A29E76751", key), 2202, New Object() {}))
                        Catch ex As RetryableException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.c(ex)
                        End Try
                    Next
                    For Each subFolder As DirectoryInfo In folder.GetDirectories()
                        ' MeasureFolderSize has no exception handling of its own, so an
                        ' inaccessible folder anywhere in a subtree throws to the outer catch and
                        ' ends the listing of the remaining subfolders.
                        Me.AddEntry(False, subFolder.FullName, MeasureFolderSize(subFolder).ToString(), category & Translator.Tr(Module1.a("", key), 2203, New Object() {}))
                    Next
                End If
            End If
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Recursive byte total of all files under folder. For example, files of 100 and 50 bytes plus
    ''' a subfolder holding a 25-byte file give 175. Access errors propagate to the caller.
    ''' </summary>
    Public Shared Function MeasureFolderSize(ByVal folder As DirectoryInfo) As Long
        Dim size As Long = 0L
        For Each file As FileInfo In folder.GetFiles()
            size += file.Length
        Next

        For Each subFolder As DirectoryInfo In folder.GetDirectories()
            size += MeasureFolderSize(subFolder)
        Next

        Return size
    End Function

    ''' <summary>
    ''' Entries whose LastWriteTime is within seven days of now are discarded. For example, a file
    ''' written 3 days ago gives lastWriteTime plus 7 days, 4 days in the future, which is later
    ''' than now, so it returns early. A file written 10 days ago gives a time 3 days in the past
    ''' and is kept.
    ''' </summary>
    Private Sub AddEntry(ByVal isFile As Boolean, ByVal itemPath As String, ByVal itemSize As String, ByVal category As String)
        Try
            If isFile Then
                Dim lastWriteTime As DateTime = (New FileInfo(itemPath)).LastWriteTime
                If lastWriteTime.AddDays(7) > DateTime.Now Then
                    Return
                End If
            Else
                Dim lastWriteTime2 As DateTime = (New DirectoryInfo(itemPath)).LastWriteTime
                If lastWriteTime2.AddDays(7) > DateTime.Now Then
                    Return
                End If
            End If

            ' ck is True while the fields are being written and is reset to False on every path
            ' out of the method except a rethrown RetryableException and the early returns, which
            ' never set it.
            Me.ck = True
            Me.cj(0) = itemPath
            Me.cj(1) = itemSize
            Me.cj(2) = category
            Me.cj(3) = AppContext.t.i(itemPath)

            Dim item As FileSystemItem
            ' Convert.ToInt64 needs itemSize to be numeric text. A value it cannot parse throws,
            ' the general catch logs it, and no item is stored or counted, although cj has already
            ' been overwritten.
            item = New FileSystemItem(isFile, itemPath, itemSize, Convert.ToInt64(itemSize), category, AppContext.t.i(itemPath))
            MyBase.a(item)
            ' cp counts only items that reached MyBase.a.
            Me.cp += 1
            Me.k()
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
        Me.ck = False
    End Sub

    ''' <summary>
    ''' Decides whether a file may be listed. First it checks a fixed name, allowed while ci is
    ''' True, then two fixed names that are always refused. After that the flags AppContext.o.r and
    ''' o.q choose which of AppContext.t.a and t.d must be False. With r alone the file is listed
    ''' unless t.a matched, with q alone unless t.d matched, with both only if neither matched, and
    ''' with neither always.
    ''' </summary>
    Private Function ShouldListFile(ByVal filePath As String) As Boolean
        Dim key As Integer = 14
        Dim result As Boolean = False
        Try
            ' Lower-casing the file name makes the fixed-name comparisons case-insensitive.
            Dim fileName As String = Path.GetFileName(filePath).ToLower()
            If fileName = Module1.a("", key) AndAlso Me.ci Then
                Return True
            End If
            If fileName = Module1.a("E5A28D885E9E922D8CF660C7924A63E4", key) OrElse fileName = Module1.a("3C6436ADCABCDD89D95CDFF230D28A31", key) Then
                Return False
            End If

            Dim firstMatch As Boolean = AppContext.t.a(filePath)
            Dim secondMatch As Boolean = AppContext.t.d(filePath)

            ' The four branches cover every combination of two Booleans, so the assignment after
            ' them is reached only if the comparisons throw.
            If AppContext.o.r And Not AppContext.o.q Then
                If Not firstMatch Then
                    result = True
                End If
                Return result
            ElseIf Not AppContext.o.r And AppContext.o.q Then
                If Not secondMatch Then
                    result = True
                End If
                Return result
            ElseIf AppContext.o.r And AppContext.o.q Then
                If Not firstMatch And Not secondMatch Then
                    result = True
                End If
                Return result
            ElseIf Not AppContext.o.r And Not AppContext.o.q Then
                Return True
            End If
            result = False
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Returns True only when AppContext.t.b and t.f are both False and the lower-cased path
    ''' contains none of four fixed substrings. InStr returns 0 for no match. Any non-retryable
    ''' exception leaves the result False.
    ''' </summary>
    Private Function IsCandidateFolder(ByVal folderPath As String) As Boolean
        Dim key As Integer = 2
        Dim result As Boolean = False

        Try
            If Not AppContext.t.b(folderPath) AndAlso
               Not AppContext.t.f(folderPath) AndAlso
               InStr(folderPath.ToLower(), Module1.a("B02CAD7A1B5E51867916B8D07D95A53DBA5B09CEBD840ED9DFADA2CC9AA6E6EAA096", key)) = 0 AndAlso
               InStr(folderPath.ToLower(), Module1.a("C3BC8438C8FC0DB8", key)) = 0 AndAlso
               InStr(folderPath.ToLower(), Module1.a("", key)) = 0 AndAlso
               InStr(folderPath.ToLower(), Module1.a("", key)) = 0 Then
                result = True
            End If
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Always True.
    ''' </summary>
    Private Function GetInitialCheckState() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Goes depth-first through subfolders and stops at the first one that HasOtherFiles reports as
    ''' holding files. The stop also travels up through cn, so an ancestor loop exits as well.
    ''' Errors on one subfolder are logged and its siblings are still visited.
    ''' </summary>
    Private Sub WalkSubfolders(ByVal folderPath As String)
        Try
            For Each subFolder As String In Directory.GetDirectories(folderPath)
                Try
                    If Me.HasOtherFiles(subFolder) Then
                        Exit For
                    End If
                    Me.WalkSubfolders(subFolder)
                    If Me.cn Then Exit For
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets cn as a side effect. It returns True when there are two or more files, or exactly one
    ''' file whose lower-cased full path, as returned by Directory.GetFiles, differs from a fixed
    ''' string. It sets cn to False on no files or on that single expected file, and leaves cn
    ''' unchanged if listing the files throws.
    ''' </summary>
    Private Function HasOtherFiles(ByVal folderPath As String) As Boolean
        Dim key As Integer = 9
        Dim result As Boolean = False

        Try
            If Directory.GetFiles(folderPath).Length = 1 AndAlso Directory.GetFiles(folderPath)(0).ToLower() <> Module1.a("B02CAD00995DDDCC", key) Then
                Me.cn = True
                Return True
            End If
            If Directory.GetFiles(folderPath).Length > 1 Then
                Me.cn = True
                Return True
            End If
            Me.cn = False
            result = False
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' For each folder, cn is cleared, then the folder and its subtree are searched. The folder is
    ''' added as an entry only if no level held files, as HasOtherFiles judges it. cn must be reset
    ''' here because WalkSubfolders only ever sets it to True through HasOtherFiles.
    ''' </summary>
    Private Sub ScanFolderList(ByVal folders As String())
        Dim key As Integer = 2
        Try
            For Each folderName As String In folders
                Try
                    Me.cn = False
                    If Not Me.HasOtherFiles(folderName) Then
                        Me.WalkSubfolders(folderName)
                    End If
                    If Not Me.cn Then
                        Me.AddEntry(False, folderName, Translator.Tr(Translator.Tr(Translator.Tr(Translator.Tr(Module1.a("1D41069DAA8A87A8F742D1C00624723D671962DB", key), 2204, New Object() {}), 2204, New Object() {}), 2204, New Object() {}), 2204, New Object() {}), Translator.Tr(Module1.a("", key), 2205, New Object() {}))
                    End If
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' For a file whose extension matches a fixed value, it loads it as a ShortcutFile and reads
    ''' the path from cq.k(). It reports True when that path's file name does not start with a fixed
    ''' character and neither the path nor the same path on the shortcut's own drive exists. For
    ''' example, with cq.k() giving C:\app\run.exe and filePath starting with D, both C:\app\run.exe
    ''' and D:\app\run.exe must be missing.
    ''' </summary>
    Private Function IsBrokenShortcut(ByVal filePath As String) As Boolean
        Dim key As Integer = 11
        Dim result As Boolean = False

        Try
            If Path.GetExtension(filePath).ToLower() = Module1.a("64A80B84978C88CB", key) Then
                Me.cq = New ShortcutFile(filePath)
                If Path.GetFileNameWithoutExtension(Me.cq.k())(0) <> Module1.a("F0A46B2F4AA6EE85", key) Then
                    If Not File.Exists(Me.cq.k()) Then
                        If Not File.Exists(filePath(0) & Me.cq.k().Remove(0, 1)) Then
                            result = True
                        End If
                    End If
                End If
            End If
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Each entry of AppContext.o.e is used as a VB Like pattern against the lower-cased file name,
    ''' so a pattern such as *.tmp matches A.TMP. A Nothing or empty collection returns False, and a
    ''' pattern that throws is logged and skipped.
    ''' </summary>
    Private Function MatchesUserPattern(ByVal filePath As String) As Boolean
        Dim result As Boolean = False
        If AppContext.o.e Is Nothing OrElse AppContext.o.e.Count = 0 Then
            Return False
        End If

        Try
            Dim enumerator As IEnumerator = AppContext.o.e.GetEnumerator()
            Dim pattern As String
            Do While enumerator.MoveNext()
                pattern = CStr(enumerator.Current)
                Try
                    If Path.GetFileName(filePath).ToLower() Like pattern.ToLower() Then
                        Return True
                    End If
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Loop
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
            Return result
        End Try

        Return result
    End Function

    ''' <summary>
    ''' A folder is excluded when any entry of AppContext.o.p occurs anywhere in its path, ignoring
    ''' case. Because this is a substring test, an entry c:\data also excludes c:\database. When
    ''' AppContext.o.l is set, the temp path and a folder beside the system directory are excluded
    ''' too, since ScanAllLocations scans those separately.
    ''' </summary>
    Private Function IsExcludedFolder(ByVal folderPath As String) As Boolean
        Dim key As Integer = 8
        Dim result As Boolean = False

        Try
            Dim enumerator As IEnumerator = AppContext.o.p.GetEnumerator()
            Dim excludedPath As String
            Do While enumerator.MoveNext()
                excludedPath = CStr(enumerator.Current)
                Try
                    If InStr(folderPath.ToLower(), excludedPath.ToLower()) > 0 Then
                        Return True
                    End If
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Loop
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        If AppContext.o.l Then
            Try
                If InStr(folderPath.ToLower(), Path.GetTempPath().ToLower()) > 0 OrElse
                   InStr(folderPath.ToLower(), String.Concat(Directory.GetParent(Environment.SystemDirectory), Module1.a("97CA4CD5C3DC692976268693FA998CA9", key)).ToLower()) > 0 Then
                    result = True
                End If
            Catch ex As RetryableException
                Throw
            Catch ex As Exception
                ErrorLogger.c(ex)
            End Try
        End If

        Return result
    End Function

    ''' <summary>
    ''' Matches only the last path segment against the patterns in cr with Like, ignoring case. It
    ''' returns False when none match.
    ''' </summary>
    Private Function MatchesTraceFolderName(ByVal folderPath As String) As Boolean
        Dim result As Boolean = False
        Try
            Dim enumerator As IEnumerator = Me.cr.GetEnumerator()
            Dim pattern As String
            Do While enumerator.MoveNext()
                pattern = CStr(enumerator.Current)
                Try
                    If Path.GetFileName(folderPath).ToLower() Like pattern.ToLower() Then
                        Return True
                    End If
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Loop
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Recurses through every subfolder, listing files at each level through ScanFolderFiles before
    ''' going deeper. Subfolders whose lower-cased path contains a fixed substring are skipped with
    ''' their whole subtree. k is still called for each one, skipped or not.
    ''' </summary>
    Private Sub ScanSubfolders(ByVal folderPath As String)
        Dim key As Integer = 1
        Try
            For Each subFolder As String In Directory.GetDirectories(folderPath)
                If InStr(subFolder.ToLower(), Module1.a("2F47F2301EA03B5F038302607D07953D", key)) = 0 Then
                    Try
                        Me.ScanFolderFiles(subFolder)
                        Me.ScanSubfolders(subFolder)
                    Catch ex As RetryableException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                End If
                Me.k()
            Next
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only files returned for the fixed search pattern are considered, and each must pass
    ''' ShouldListFile. The tests are an ElseIf chain: a user pattern match wins, otherwise a broken
    ''' shortcut when AppContext.o.g is set, otherwise a zero size when o.n is set. So while o.g is
    ''' set, the zero-size test never runs.
    ''' </summary>
    Private Sub ScanMatchingFiles(ByVal folderPath As String)
        Dim key As Integer = 8
        Try
            For Each filePath As String In Directory.GetFiles(folderPath, Module1.a("139F3387290B347A", key))
                Try
                    Me.q(filePath)
                    Me.k()
                    If Me.ShouldListFile(filePath) Then
                        If Me.MatchesUserPattern(filePath) Then
                            ' The category starts with the upper-cased extension minus its dot, so
                            ' a.tmp gives TMP. A file without an extension makes Remove(0, 1)
                            ' throw, and that file is logged and skipped.
                            Me.AddEntry(True, filePath, AppContext.t.g(filePath), Path.GetExtension(filePath).ToUpper().Remove(0, 1) & Translator.Tr(Module1.a("C473ACCF04AED6E5", key), 2202, New Object() {}))
                        ElseIf AppContext.o.g Then
                            If Me.IsBrokenShortcut(filePath) Then
                                Me.AddEntry(True, filePath, AppContext.t.g(filePath), Module1.a("2ECC522AB41B5FCA986078E7F3F7804F", key))
                            End If
                        ElseIf AppContext.o.n Then
                            ' CDbl needs the size text from AppContext.t.g to be numeric. Files
                            ' whose path contains a fixed substring are not reported even when
                            ' empty.
                            If CDbl(AppContext.t.g(filePath)) = 0 Then
                                If InStr(filePath.ToLower(), Module1.a("D7A75655B8BC8BA174C183B0A780CC3D", key)) = 0 Then
                                    Me.AddEntry(True, filePath, Translator.Tr(Translator.Tr(Translator.Tr(Translator.Tr(Module1.a("1D41069DAA8A87A8F742D1C00624723D671962DB", key), 2204, New Object() {}), 2204, New Object() {}), 2204, New Object() {}), 2204, New Object() {}), Translator.Tr(Module1.a("E1772D11BAECDB40609FC92C60781A9F9BD40457", key), 2206, New Object() {}))
                                End If
                            End If
                        End If
                        Me.k()
                    End If
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Lists every file directly in folderPath that ShouldListFile accepts, with no pattern or flag
    ''' tests, naming the category after the extension as ScanMatchingFiles does.
    ''' </summary>
    Private Sub ScanFolderFiles(ByVal folderPath As String)
        Dim key As Integer = 2
        Try
            For Each filePath As String In Directory.GetFiles(folderPath)
                Me.q(filePath)
                Me.k()
                Try
                    If Me.ShouldListFile(filePath) Then
                        Me.AddEntry(True, filePath, AppContext.t.g(filePath), Path.GetExtension(filePath).ToUpper().Remove(0, 1) & Translator.Tr(Module1.a("C473ACCF04AED6E5", key), 2202, New Object() {}))
                    End If
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
                Me.k()
            Next
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Leaves cm True only if folderPath and every subfolder reached hold no files. The loop stops
    ''' once cm turns False. For example, with A empty, child B empty and child C holding one file,
    ''' cm goes True, True, then False, and any later siblings are not visited. If GetFiles throws,
    ''' cm keeps its previous value.
    ''' </summary>
    Private Sub CheckEmptyFolders(ByVal folderPath As String)
        Try
            If Directory.GetFiles(folderPath).Length > 0 Then
                Me.cm = False
            Else
                Me.cm = True
            End If
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

        Try
            For Each subFolder As String In Directory.GetDirectories(folderPath)
                Try
                    If Not Me.cm Then
                        Exit For
                    End If
                    Me.CheckEmptyFolders(subFolder)
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Files in the root are matched first, then the subtree is walked by ScanFolderTree, which
    ''' applies its own folder filters.
    ''' </summary>
    Private Sub ScanProgramFolder(ByVal folderPath As String)
        Me.ScanMatchingFiles(folderPath)
        Me.ScanFolderTree(folderPath)
    End Sub

    ''' <summary>
    ''' Runs ScanFolderList over the subfolders of the current user's Programs folder and of its
    ''' parent. It then derives a second pair of paths by replacing the user name, either with a
    ''' direct Replace when the path contains the name between two fixed strings, or by rebuilding
    ''' the path segment by segment, and scans those as well.
    ''' </summary>
    Private Sub ScanStartMenus()
        Dim key As Integer = 0
        Try
            Dim folder As String = Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.Programs)).ToString()
            Dim dirs As String() = Directory.GetDirectories(folder)
            Me.ScanFolderList(dirs)
            Dim dir As String = Environment.GetFolderPath(Environment.SpecialFolder.Programs)
            Dim dirs2 As String() = Directory.GetDirectories(dir)
            Me.ScanFolderList(dirs2)

            Dim otherFolder As String
            Dim otherFolder2 As String
            If InStr(folder, Module1.a("", key) & Environment.UserName & Module1.a("", key)) > 0 Then
                otherFolder = folder.Replace(Environment.UserName, Module1.a("C4AA70102A631F2DEFAEC713D35B04C6", key))
                otherFolder2 = dir.Replace(Environment.UserName, Module1.a("02A373EBD494090A76234242F5997FEA", key))
            Else
                Dim folderBuilder As String = ""
                Dim folderBuilder2 As String = ""
                Dim folderParts As String() = folder.Split(New Char() {"\"c})
                Dim folderParts2 As String() = dir.Split(New Char() {"\"c})

                ' A segment containing the user name is replaced by the fixed string alone, and
                ' every other segment is followed by it. The rebuilt path therefore depends
                ' entirely on what that string holds.
                For index As Short = 0 To CShort(folderParts.Length - 1)
                    Try
                        If InStr(folderParts(index), Environment.UserName) > 0 Then
                            folderBuilder &= Module1.a("C4AA70102A631F2DEFAEC713D35B04C6", key)
                        Else
                            folderBuilder = folderBuilder & folderParts(index) & Module1.a("C4AA70102A631F2DEFAEC713D35B04C6", key)
                        End If
                    Catch ex As RetryableException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                Next
                otherFolder = folderBuilder

                For index2 As Short = 0 To CShort(folderParts2.Length - 1)
                    Try
                        If InStr(folderParts2(index2), Environment.UserName) > 0 Then
                            folderBuilder2 &= Module1.a("C4AA70102A631F2DEFAEC713D35B04C6", key)
                        Else
                            folderBuilder2 = folderBuilder2 & folderParts2(index2) & Module1.a("C4AA70102A631F2DEFAEC713D35B04C6", key)
                        End If
                    Catch ex As RetryableException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                Next
                otherFolder2 = folderBuilder2
            End If

            ' Directory.GetDirectories throws if the derived path does not exist, and the outer
            ' catch logs it. The first scan of otherFolder2 is then skipped as well.
            Dim strArray As String() = Directory.GetDirectories(otherFolder)
            Me.ScanFolderList(strArray)
            Dim strArray2 As String() = Directory.GetDirectories(otherFolder2)
            Me.ScanFolderList(strArray2)
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' For each subfolder not filtered out by AppContext.t.b or IsExcludedFolder, it lists the
    ''' folder as a trace when AppContext.o.m is set and the name matches. Otherwise, with
    ''' AppContext.o.i set, it lists the folder as empty if it is a candidate with no entries. A
    ''' listed folder is not searched further. Any other folder has its matching files scanned and
    ''' is then walked recursively.
    ''' </summary>
    Private Sub ScanFolderTree(ByVal rootPath As String)
        Dim key As Integer = 8
        Try
            For Each folder As String In Directory.GetDirectories(rootPath)
                Try
                    If Not AppContext.t.b(folder) AndAlso Not Me.IsExcludedFolder(folder) Then
                        Dim listed As Boolean = False
                        Try
                            If AppContext.o.m AndAlso Me.MatchesTraceFolderName(folder) Then
                                ' The folder size is the text from AppContext.t.j, so AddEntry's
                                ' Convert.ToInt64 accepts it only if that text is numeric.
                                Me.AddEntry(False, folder, AppContext.t.j(folder), Module1.a("69007974EC7-1", key))
                                listed = True
                            End If
                        Catch ex As RetryableException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.c(ex)
                        End Try

                        If Not listed AndAlso AppContext.o.i AndAlso Me.IsCandidateFolder(folder) Then
                            Try
                                If Directory.GetFileSystemEntries(folder).Length = 0 Then
                                    Me.AddEntry(False, folder, Translator.Tr(Translator.Tr(Translator.Tr(Translator.Tr(Module1.a("1D41069DAA8A87A8F742D1C00624723D671962DB", key), 2204, New Object() {}), 2204, New Object() {}), 2204, New Object() {}), 2204, New Object() {}), Translator.Tr(Module1.a("", key), 2207, New Object() {}))
                                    listed = True
                                End If
                            Catch ex As RetryableException
                                Throw
                            Catch ex As Exception
                                ErrorLogger.c(ex)
                            End Try
                        End If

                        If Not listed Then
                            Me.k()
                            Me.ScanMatchingFiles(folder)
                            Me.ScanFolderTree(folder)
                        End If
                    End If
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
                Me.k()
            Next
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    Private Sub ScanLocation(ByVal folderPath As String)
        Me.q(folderPath)
        Me.k()
        Me.ScanFolderFiles(folderPath)
        Me.ScanSubfolders(folderPath)
    End Sub

    ''' <summary>
    ''' Returns at once when no scan option is set, where a non-empty AppContext.o.e counts as an
    ''' option. Otherwise ScanProgramFolder runs on rootPath when the second condition holds.
    ''' </summary>
    Public Sub RunSelectedScans(ByVal rootPath As String)
        If Not ((AppContext.o.e IsNot Nothing AndAlso AppContext.o.e.Count <> 0) OrElse
                AppContext.o.h OrElse
                AppContext.o.g OrElse
                AppContext.o.i OrElse
                AppContext.o.j OrElse
                AppContext.o.l OrElse
                AppContext.o.m OrElse
                AppContext.o.n) Then
            Return
        End If

        If AppContext.o.e Is Nothing OrElse
           AppContext.o.e.Count > 0 OrElse
           AppContext.o.g OrElse
           AppContext.o.i OrElse
           AppContext.o.m OrElse
           AppContext.o.n Then
            Me.ScanProgramFolder(rootPath)
        End If
    End Sub

    ''' <summary>
    ''' Runs up to three independent scans in fixed order, each gated by its own flag: the temp and
    ''' system-adjacent folders under o.l, the Start menus under o.h and the Program Files folders
    ''' under o.j.
    ''' </summary>
    Public Sub ScanAllLocations()
        Dim key As Integer = 4
        If AppContext.o.l Then
            Me.ScanLocation(Path.GetTempPath())
            Me.ScanLocation(String.Concat(Directory.GetParent(Environment.SystemDirectory), Module1.a("", key)))
        End If
        If AppContext.o.h Then
            Me.ScanStartMenus()
        End If
        If AppContext.o.j Then
            Me.ScanProgramFiles()
        End If
    End Sub

    ''' <summary>
    ''' Checks each top-level folder under Program Files except three fixed names and adds it as an
    ''' entry when CheckEmptyFolders leaves cm True, meaning no files were found in it or in the
    ''' parts of its tree that were visited. The name comparison is on the lower-cased last segment
    ''' only.
    ''' </summary>
    Private Sub ScanProgramFiles()
        Dim key As Integer = 2
        Dim rootPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        Try
            For Each personalPath As String In Directory.GetDirectories(rootPath)
                Try
                    If Path.GetFileName(personalPath).ToLower() <> Module1.a("", key) AndAlso
                       Path.GetFileName(personalPath).ToLower() <> Module1.a("", key) AndAlso
                       Path.GetFileName(personalPath).ToLower() <> Module1.a("", key) Then
                        Me.q(personalPath)
                        Me.k()
                        ' cm must be read right after this call, because CheckEmptyFolders
                        ' overwrites it on every folder it visits.
                        Me.CheckEmptyFolders(personalPath)
                        If Me.cm Then
                            Me.AddEntry(False, personalPath, Translator.Tr(Translator.Tr(Translator.Tr(Translator.Tr(Module1.a("", key), 2204, New Object() {}), 2204, New Object() {}), 2204, New Object() {}), 2204, New Object() {}), Translator.Tr(Module1.a("", key), 2208, New Object() {}))
                        End If
                    End If
                Catch ex As RetryableException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As RetryableException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

End Class
