' Walks one drive looking for files and folders to list as cleanup candidates, and wraps each find
' in a FileTweak handed to the base scanner. Scan is the entry point: it may first run RegApps,
' which resolves known folders from environment variables and registry values and lists their
' contents, and then runs Process, which recurses from the drive root. Every candidate passes
' through AddRecordToList, which drops anything written in the last seven days. Most comparisons
' use only the first character of m_pref_txt, so paths on other drives are ignored.
Imports INT
Imports System.IO
Imports Utils

Public Class EntryCollector
    Inherits EntryScannerBase(Of FileTweak)

    ''' <summary>
    ''' Set once from IsRegistered, which always returns True, so ValidateFileName's first name test
    ''' always succeeds.
    ''' </summary>
    Dim m_reg As Boolean
    ''' <summary>
    ''' Four-slot buffer that AddRecordToList overwrites on every record: path, size text,
    ''' description, last-access text.
    ''' </summary>
    Dim selectedFoundApp As String()
    ''' <summary>
    ''' Set True just before a record is handed to the base class; the line after the Try block
    ''' resets it to False whenever that line is reached.
    ''' </summary>
    Public LastAddSucceeded As Boolean
    Dim m_santa_ As Boolean
    ''' <summary>
    ''' Root of the scan with a trailing backslash; for a constructor argument of "C:" this is
    ''' "C:\", and its character 0 ('C') is the drive letter compared against other paths.
    ''' </summary>
    Dim m_pref_txt As String
    ''' <summary>
    ''' Incremented once for each FileTweak passed to MyBase.a.
    ''' </summary>
    Dim count_malicious_files As Integer
    ''' <summary>
    ''' Holds the most recent ShellLink opened by IsBrokenShortcut; it is replaced on each shortcut
    ''' checked.
    ''' </summary>
    Dim klss As ShellLink
    ''' <summary>
    ''' Patterns used by MatchesImportMask; they have no wildcards, so with Like a folder matches
    ''' only when its whole name is exe or dll, ignoring case.
    ''' </summary>
    Dim m_exedll_import As ArrayList

    Public Sub New(ByVal A_0 As String)
        m_pref_txt = A_0 & "\"
        selectedFoundApp = New String(3) {}
        Me.m_exedll_import = New ArrayList()
        m_santa_ = True
        m_exedll_import.Add("exe")
        m_exedll_import.Add("dll")
        m_reg = IsRegistered()
    End Sub

    Protected Overrides Sub Scan()
        ' RegApps runs before the full drive walk, so entries from known folders are added first.
        If ConfigReader.a(Decrypt("", 9)) Then
            Me.RegApps()
        End If
        ' When Options.k is set, only the RegApps results are produced and the recursive walk of
        ' m_pref_txt is skipped.
        If Not ScanSetup.Options.k Then
            Me.Process(Me.m_pref_txt)
        End If
    End Sub

    ''' <summary>
    ''' Each block is gated by its own ConfigReader.a flag and feeds a folder path plus a
    ''' description label into InsertFoundFolders. Registry values that are missing come back as
    ''' Nothing from GetValue's default argument, and InsertFoundFolders logs the resulting
    ''' exception instead of failing.
    ''' </summary>
    Private Sub RegApps()
        Dim val As String = Nothing
        Dim strType As String = Nothing
        Dim folderPath As String
        Dim value2 As String
        Dim value3 As String
        Dim value4 As String
        Dim value5 As String
        Dim value6 As String
        Dim value7 As String

        If ConfigReader.a(Decrypt("", 8)) Then
            folderPath = Environment.GetEnvironmentVariable(Decrypt("", 8)) & Decrypt("", 8)
            Me.InsertFoundFolders(folderPath, Decrypt("", 8))
        End If

        If ConfigReader.a(Decrypt("", 8)) Then
            value2 = DirectCast(Microsoft.Win32.Registry.GetValue(Decrypt("", 8), Decrypt("", 8), Decrypt("", 8)), String)
            Me.InsertFoundFolders(value2, Decrypt("", 8))
            value3 = DirectCast(Microsoft.Win32.Registry.GetValue(Decrypt("", 8), Decrypt("", 8), Decrypt("", 8)), String)
            Me.InsertFoundFolders(value3, Localizator.SG.Get(1115, Decrypt("", 8), New Object() {}))
        End If

        If ConfigReader.a(Decrypt("", 8)) Then
            val = Environment.GetEnvironmentVariable(Decrypt("", 8)) & Decrypt("", 8)
            Me.InsertFoundFolders(val, Localizator.SG.Get(2194, Decrypt("", 8), New Object() {}))
            ' If the environment folder lies on another drive than the scan root, three substitute
            ' folders are built on the scan root's drive letter instead.
            If val(0) <> m_pref_txt(0) Then
                Me.InsertFoundFolders(m_pref_txt(0) & Decrypt("", 8), Localizator.SG.Get(2194, Decrypt("", 8), New Object() {}))
                Me.InsertFoundFolders(m_pref_txt(0) & Decrypt("", 8), Localizator.SG.Get(2194, Decrypt("", 8), New Object() {}))
                Me.InsertFoundFolders(m_pref_txt(0) & Decrypt("", 8), Localizator.SG.Get(2194, Decrypt("", 8), New Object() {}))
            End If
        End If

        If ConfigReader.a(Decrypt("", 8)) Then
            value4 = m_pref_txt(0) & Decrypt("", 8)
            Me.InsertFoundFolders(value4, Localizator.SG.Get(2195, Decrypt("", 8), New Object() {}))
        End If

        If ConfigReader.a(Decrypt("", 8)) Then
            value5 = Environment.GetEnvironmentVariable(Decrypt("", 8))
            Me.InsertFoundFolders(value5, Localizator.SG.Get(2196, Decrypt("", 8), New Object() {}))
        End If

        If ConfigReader.a(Decrypt("", 8)) Then
            value6 = DirectCast(Microsoft.Win32.Registry.GetValue(Decrypt("", 8), Decrypt("", 8), Decrypt("", 8)), String)
            Me.InsertFoundFolders(value6, Localizator.SG.Get(2197, Decrypt("", 8), New Object() {}))
        End If

        If ConfigReader.a(Decrypt("", 8)) Then
            value7 = DirectCast(Microsoft.Win32.Registry.GetValue(Decrypt("", 8), Localizator.SG.Get(2198, Decrypt("", 8), New Object() {}), Decrypt("", 8)), String)
            Me.InsertFoundFolders(value7, Localizator.SG.Get(2198, Decrypt("", 8), New Object() {}))
        End If

        If ConfigReader.a(Decrypt("", 8)) Then
            strType = DirectCast(Microsoft.Win32.Registry.GetValue(Decrypt("", 8), Decrypt("", 8), Decrypt("", 8)), String)
            ' The suffix is appended only when the registry returned more than one character, so a
            ' missing or one-character value is passed on unchanged.
            If strType IsNot Nothing AndAlso strType.Length > 1 Then
                strType &= Decrypt("", 8)
            End If
            Me.InsertFoundFolders(strType, Localizator.SG.Get(2199, Decrypt("", 8), New Object() {}))
        End If

        ' The last gated step lists a few specific files rather than a folder.
        If ConfigReader.a(Decrypt("", 8)) Then
            Me.SearchSomeFiles()
        End If
    End Sub

    ''' <summary>
    ''' Runs only when the scan root is on the same drive as the folder read from the environment.
    ''' It records one named file if it exists, then every file directly inside a second folder,
    ''' without recursing. Any exception stops the rest of the method and is logged.
    ''' </summary>
    Private Sub SearchSomeFiles()
        Dim fullName As String
        Dim fl As FileInfo
        Dim fldr As DirectoryInfo
        Dim fil As System.IO.FileInfo()

        Try
            ' Compares only the first character, so "C:\" matches an environment value of "c:\..."
            ' only if the case agrees; the comparison is case-sensitive.
            If m_pref_txt(0) = Environment.GetEnvironmentVariable(Decrypt("", 2))(0) Then
                fullName = Environment.GetEnvironmentVariable(Decrypt("", 2)) & Decrypt("", 2)
                fl = New FileInfo(fullName)
                If fl.Exists Then
                    AddRecordToList(True, fullName, fl.Length.ToString(), Localizator.SG.Get(2200, Decrypt("", 2), New Object() {}))
                End If

                Dim fls As String = Environment.GetEnvironmentVariable(Decrypt("", 2)) & Decrypt("", 2)
                fldr = New DirectoryInfo(fls)
                If fldr.Exists Then
                    fil = fldr.GetFiles()

                    For Each name As FileInfo In fil
                        k(name.FullName)
                        g()
                        AddRecordToList(True, name.FullName, name.Length.ToString(), Localizator.SG.Get(2201, Decrypt("", 2), New Object() {}))
                    Next
                End If
            End If
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Lists one folder's direct contents: each file becomes a file record and each subfolder a
    ''' folder record sized recursively, and subfolders are not opened further. A_1 is the label
    ''' prefix for both. A Nothing or empty A_0 throws at A_0(0) and is logged by the outer Catch.
    ''' </summary>
    Private Sub InsertFoundFolders(ByVal A_0 As String, ByVal A_1 As String)
        Dim fldr As DirectoryInfo
        Dim fl As FileInfo
        Dim array As FileInfo()
        Dim array3 As DirectoryInfo()
        Dim num As Integer
        Dim num2 As Integer

        Try
            If A_0(0) = m_pref_txt(0) Then
                fldr = New DirectoryInfo(A_0)
                If fldr.Exists Then
                    array = fldr.GetFiles()
                    num = 0
                    Do While num < array.Length
                        fl = array(num)
                        ' Per-file Try, so one unreadable file is logged and the loop moves on;
                        ' AbortException is rethrown so it leaves the whole scan.
                        Try
                            Me.k(fl.FullName)
                            Me.g()
                            AddRecordToList(True, fl.FullName, fl.Length.ToString(), A_1 & Localizator.SG.Get(2202, Decrypt("", 13), New Object() {}))
                        Catch ex As AbortException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.c(ex)
                        End Try
                        num += 1
                    Loop

                    array3 = fldr.GetDirectories()
                    num2 = 0
                    Do While num2 < array3.Length
                        Dim dir As DirectoryInfo = array3(num2)
                        ' GetFolderSize is called here outside any per-folder Try, so an access
                        ' error in one subtree ends the whole subfolder loop through the outer
                        ' Catch.
                        AddRecordToList(False, dir.FullName, GetFolderSize(dir).ToString(), A_1 & Localizator.SG.Get(2203, Decrypt("", 13), New Object() {}))
                        num2 += 1
                    Loop
                End If
            End If
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the total byte length of all files under A_0, recursing into every subfolder. For
    ''' example, files of 10 and 20 bytes plus a subfolder holding a 5-byte file give 35. It has no
    ''' error handling, so an unreadable subfolder throws to the caller.
    ''' </summary>
    Public Shared Function GetFolderSize(ByVal A_0 As DirectoryInfo) As Long
        Dim num As Long
        Dim array As FileInfo()
        Dim fil As FileInfo
        Dim array3 As DirectoryInfo()
        Dim dir As DirectoryInfo
        Dim num2 As Integer
        Dim num3 As Integer

        num = 0&
        array = A_0.GetFiles()
        num2 = 0
        Do While num2 < array.Length
            fil = array(num2)
            num += fil.Length
            num2 += 1
        Loop

        array3 = A_0.GetDirectories()
        num3 = 0
        Do While num3 < array3.Length
            dir = array3(num3)
            num += GetFolderSize(dir)
            num3 += 1
        Loop

        Return num
    End Function

    ''' <summary>
    ''' A_0 selects file (True) or folder (False) for the age check and the FileTweak. Items whose
    ''' last write time is under seven days old are skipped: a file written three days ago has
    ''' AddDays(7) four days ahead of now, so it is not added. A_2 must parse with Convert.ToInt64,
    ''' otherwise the exception is logged and no record is added.
    ''' </summary>
    Private Sub AddRecordToList(ByVal A_0 As Boolean, ByVal A_1 As String, ByVal A_2 As String, ByVal A_3 As String)
        Dim fileTime As DateTime
        Dim folderTime As DateTime

        Try
            If A_0 Then
                Dim fi As New FileInfo(A_1)
                fileTime = fi.LastWriteTime
                If fileTime.AddDays(7) > DateTime.Now Then
                    Return
                End If
            Else
                Dim dr As New DirectoryInfo(A_1)
                folderTime = dr.LastWriteTime
                If folderTime.AddDays(7) > DateTime.Now Then
                    Return
                End If
            End If

            LastAddSucceeded = True
            selectedFoundApp(0) = A_1
            selectedFoundApp(1) = A_2
            selectedFoundApp(2) = A_3
            selectedFoundApp(3) = ScanSetup.FileSystemHelper.GetLastAccessText(A_1)
            ' The FileTweak receives the size twice, once as the text given and once converted to
            ' Int64.
            Dim new_fldr As New FileTweak(A_0, A_1, A_2, Convert.ToInt64(A_2), A_3, ScanSetup.FileSystemHelper.GetLastAccessText(A_1))
            MyBase.a(new_fldr)

            count_malicious_files += 1

            g()
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
        LastAddSucceeded = False
    End Sub

    ''' <summary>
    ''' Returns True when the file may be reported. The lowercased file name is first tested against
    ''' fixed names. Then Options.r and Options.q pick the attribute rule: r alone rejects read-only
    ''' files, q alone rejects hidden files, both reject either, and neither accepts all. On an
    ''' exception the method logs it and returns False.
    ''' </summary>
    Private Function ValidateFileName(ByVal A_0 As String) As Boolean
        Dim flag As Boolean = False
        Dim readOnlyFile As Boolean
        Dim hiddenFile As Boolean

        Try
            Dim str As String = System.IO.Path.GetFileName(A_0).ToLower()

            If str = Decrypt("", 10) Then
                If m_reg Then
                    Return True
                End If
            End If
            If str = Decrypt("", 10) Then
                Return False
            End If
            If str = Decrypt("", 10) Then
                Return False
            End If

            readOnlyFile = ScanSetup.FileSystemHelper.IsFileReadOnly(A_0)
            hiddenFile = ScanSetup.FileSystemHelper.IsFileHidden(A_0)

            ' And is used, not AndAlso, so both operands are always evaluated; with plain Booleans
            ' the result is the same.
            If ScanSetup.Options.r And Not ScanSetup.Options.q Then
                If Not readOnlyFile Then
                    flag = True
                End If
                Return flag
            End If
            If Not ScanSetup.Options.r And ScanSetup.Options.q Then
                If Not hiddenFile Then
                    flag = True
                End If
                Return flag
            End If
            If ScanSetup.Options.r And ScanSetup.Options.q Then
                If Not readOnlyFile And Not hiddenFile Then
                    flag = True
                End If
                Return flag
            End If
            If Not ScanSetup.Options.r And Not ScanSetup.Options.q Then
                Return True
            End If

            flag = False
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' Rejects excluded or hidden directories and any path whose lowercased text contains one of
    ''' the listed substrings anywhere, so "d:\mywindowsstuff" is rejected as well as "c:\windows".
    ''' Returns True only if every test passes without an exception.
    ''' </summary>
    Private Function IsVerificationValid(ByVal A_0 As String) As Boolean
        Dim flag As Boolean = False

        Try
            If ScanSetup.FileSystemHelper.IsExcludedPath(A_0) Then
                Return flag
            End If
            If ScanSetup.FileSystemHelper.IsDirectoryHidden(A_0) Then
                Return flag
            End If
            If InStr(A_0.ToLower(), "windows", CompareMethod.Binary) <> 0 Then
                Return flag
            End If
            If InStr(A_0.ToLower(), "explorer.exe", CompareMethod.Binary) <> 0 Then
                Return flag
            End If
            If InStr(A_0.ToLower(), "notepad.exe", CompareMethod.Binary) <> 0 Then
                Return flag
            End If
            If InStr(A_0.ToLower(), "rundll32.exe", CompareMethod.Binary) <> 0 Then
                Return flag
            End If

            flag = True
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
        Return flag
    End Function

    Private Function IsRegistered() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns True for a file with the expected extension whose target file is missing under both
    ''' its stored path and the same path moved to the shortcut's drive. For a shortcut on D:
    ''' pointing to C:\app\x.exe, both C:\app\x.exe and D:\app\x.exe must be absent. Targets whose
    ''' file name begins with the character tested on the next check are never reported.
    ''' </summary>
    Private Function IsBrokenShortcut(ByVal A_0 As String) As Boolean
        Dim flag As Boolean = False

        Try
            If System.IO.Path.GetExtension(A_0).ToLower() = Decrypt("", 18) Then
                klss = New ShellLink(A_0)
                If CStr(System.IO.Path.GetFileNameWithoutExtension(klss.GetPath())(0)) <> Decrypt("", 18) Then
                    If Not File.Exists(klss.GetPath()) Then
                        If Not File.Exists(CStr(A_0(0)) & klss.GetPath().Remove(0, 1)) Then
                            flag = True
                        End If
                    End If
                End If
            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' Options.e entries are used as Like patterns against the lowercased file name, so * and ? act
    ''' as wildcards. A Nothing or empty list returns False at once, and a pattern that throws is
    ''' logged and the next is tried.
    ''' </summary>
    Private Function MatchesFileMask(ByVal A_0 As String) As Boolean
        Dim flag As Boolean = False
        If ScanSetup.Options.e Is Nothing OrElse ScanSetup.Options.e.Count = 0 Then
            Return False
        End If

        Try
            For Each v_name_path As Object In ScanSetup.Options.e
                Dim mask As String = CStr(v_name_path)
                Try
                    If System.IO.Path.GetFileName(A_0).ToLower() Like mask.ToLower() Then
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
        Return flag
    End Function

    ''' <summary>
    ''' True when the path contains any Options.p entry as a substring, ignoring case. If Options.p
    ''' is Nothing the For Each throws and is logged, and the Options.l check still runs.
    ''' </summary>
    Private Function IsSkippedFolder(ByVal A_0 As String) As Boolean
        Dim flag As Boolean = False

        Try
            For Each v_name_path As Object In ScanSetup.Options.p
                Dim str As String = CStr(v_name_path)
                Try
                    If InStr(A_0.ToLower(), str.ToLower(), CompareMethod.Binary) > 0 Then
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

        ' With a system directory of C:\Windows\System32 the second test looks for
        ' "c:\windows\windows" inside the path, while the first looks for the temp path.
        If ScanSetup.Options.l Then
            Try
                If InStr(A_0.ToLower(), System.IO.Path.GetTempPath().ToLower(), CompareMethod.Binary) > 0 OrElse
                   InStr(A_0.ToLower(), String.Concat(System.IO.Directory.GetParent(Environment.SystemDirectory), "\windows").ToLower(), CompareMethod.Binary) > 0 Then
                    flag = True
                End If
            Catch ex As AbortException
                Throw
            Catch ex As Exception
                ErrorLogger.c(ex)
            End Try
        End If
        Return flag
    End Function

    Private Function MatchesImportMask(ByVal A_0 As String) As Boolean
        Dim flag As Boolean = False

        Try
            For Each v_name_path As Object In m_exedll_import
                Dim mask As String = CStr(v_name_path)
                Try
                    If System.IO.Path.GetFileName(A_0).ToLower() Like mask.ToLower() Then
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
        Return flag
    End Function

    ''' <summary>
    ''' Tests only files directly inside A_0 that match the search pattern. Each accepted file is
    ''' reported by at most one rule, in this order: file mask, broken shortcut when Options.g is
    ''' set, then zero size when Options.n is set. Errors are caught per file, so one bad file does
    ''' not stop the rest.
    ''' </summary>
    Private Sub SearchFilesByExtension(ByVal A_0 As String)
        Dim pt As String
        Dim file_strings As String()

        Try
            file_strings = System.IO.Directory.GetFiles(A_0, Decrypt("", 2))

            For Each pt In file_strings
                Try
                    k(pt)
                    g()
                    If Me.ValidateFileName(pt) Then
                        If Me.MatchesFileMask(pt) Then
                            AddRecordToList(True, pt, ScanSetup.FileSystemHelper.GetFileSizeText(pt), System.IO.Path.GetExtension(pt).ToUpper().Remove(0, 1) & Localizator.SG.Get(2202, Decrypt("", 2), New Object() {}))
                        ElseIf ScanSetup.Options.g Then
                            If Me.IsBrokenShortcut(pt) Then
                                AddRecordToList(True, pt, ScanSetup.FileSystemHelper.GetFileSizeText(pt), Decrypt("", 2))
                            End If
                        ElseIf ScanSetup.Options.n Then
                            ' CDbl parses the size text; text that is not a number throws, and
                            ' that file is logged and skipped.
                            If CDbl(ScanSetup.FileSystemHelper.GetFileSizeText(pt)) = 0 Then
                                If InStr(pt.ToLower(), Decrypt("", 2), CompareMethod.Binary) = 0 Then
                                    AddRecordToList(True, pt, Localizator.SG.Get(2204, Localizator.SG.Get(2204, Localizator.SG.Get(2204, Localizator.SG.Get(2204, Decrypt("", 2), New Object() {}), New Object() {}), New Object() {}), New Object() {}), Localizator.SG.Get(2206, Decrypt("", 2), New Object() {}))
                                End If
                            End If
                        End If
                        g()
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
    ''' Scans the root folder's own files first, then the tree below it.
    ''' </summary>
    Private Sub sf0(ByVal A_0 As String)
        Me.SearchFilesByExtension(A_0)
        Me.sf1(A_0)
    End Sub

    ''' <summary>
    ''' Depth-first walk of A_0's subfolders. Each folder that is not excluded or skipped is
    ''' reported when it matches the import mask (Options.m) or is empty and passes
    ''' IsVerificationValid (Options.i); a reported folder is not entered. Otherwise its files are
    ''' scanned and the walk recurses into it.
    ''' </summary>
    Private Sub sf1(ByVal A_0 As String)
        Dim sd1 As String()

        Try
            sd1 = Directory.GetDirectories(A_0)
            For Each name As String In sd1
                Try
                    If Not ScanSetup.FileSystemHelper.IsExcludedPath(name) AndAlso Not Me.IsSkippedFolder(name) Then
                        Dim handled As Boolean = False

                        Try
                            If ScanSetup.Options.m AndAlso Me.MatchesImportMask(name) Then
                                AddRecordToList(False, name, ScanSetup.FileSystemHelper.GetFolderSizeText(name), Decrypt("", 2))
                                handled = True
                            End If
                        Catch ex As AbortException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.c(ex)
                        End Try

                        If Not handled AndAlso ScanSetup.Options.i AndAlso Me.IsVerificationValid(name) Then
                            Try
                                ' GetFileSystemEntries counts both files and subfolders, so only a
                                ' completely empty folder is reported.
                                If Directory.GetFileSystemEntries(name).Length = 0 Then
                                    AddRecordToList(False, name, Localizator.SG.Get(2204, Localizator.SG.Get(2204, Localizator.SG.Get(2204, Localizator.SG.Get(2204, Decrypt("", 2), New Object() {}), New Object() {}), New Object() {}), New Object() {}), Localizator.SG.Get(2207, Decrypt("", 2), New Object() {}))
                                    handled = True
                                End If
                            Catch ex As AbortException
                                Throw
                            Catch ex As Exception
                                ErrorLogger.c(ex)
                            End Try
                        End If

                        ' handled keeps a reported folder from also being descended, so its
                        ' contents are not listed a second time.
                        If Not handled Then
                            g()
                            Me.SearchFilesByExtension(name)
                            Me.sf1(name)
                        End If
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
                g()
            Next
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Starts the walk only if at least one option asks for work. The inner test passes when
    ''' Options.e is Nothing or non-empty, or when g, i, m or n is set. So with an empty but
    ''' non-Nothing Options.e and only h, j or l set, nothing is scanned, while with Options.e
    ''' Nothing and only h set, the walk runs.
    ''' </summary>
    Public Sub Process(ByVal A_0 As String)
        If (ScanSetup.Options.e IsNot Nothing AndAlso ScanSetup.Options.e.Count <> 0) OrElse
           ScanSetup.Options.h OrElse ScanSetup.Options.g OrElse ScanSetup.Options.i OrElse
           ScanSetup.Options.j OrElse ScanSetup.Options.l OrElse ScanSetup.Options.m OrElse
           ScanSetup.Options.n Then
            If ScanSetup.Options.e Is Nothing OrElse ScanSetup.Options.e.Count > 0 OrElse
               ScanSetup.Options.g OrElse ScanSetup.Options.i OrElse ScanSetup.Options.m OrElse
               ScanSetup.Options.n Then
                Me.sf0(A_0)
            End If
        End If
    End Sub
End Class
