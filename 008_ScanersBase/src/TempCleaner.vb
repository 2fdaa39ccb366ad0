' Finds temporary and junk files and folders and hands each one that qualifies to the base class
' as a DeletableItem, with its size and a category label. RunCleanup runs two passes, each with
' its own switch. The first visits fixed locations, each gated by a named option: Windows and user
' temp folders, the browser cache, cookies, recent items, WBEM logs and crash dumps. The second
' walks the tree from cn, driven by CleanOptions flags and user patterns. Both passes end in the
' four-argument a, which drops anything written in the last three days. Every location must share
' its first character with cn, which is the constructor's argument plus a backslash.
Imports Microsoft.Win32
Imports System.IO
Imports System.Management

Public Class TempCleaner
    Inherits CleanerBase(Of DeletableItem)

    ''' <summary>
    ''' Stores the scan root with a trailing backslash in cn, so Clean(cn) starts there and cn's
    ''' first character is what every location is compared with. ck gets four slots, which the
    ''' four-argument a fills in order. cq holds the Like patterns that d tests folder names
    ''' against: "~*" matches any name starting with a tilde, and "FOUND.00?" matches FOUND.00
    ''' followed by any one character, such as FOUND.001. cj takes b's result, which is always True.
    ''' </summary>
    Public Sub New(ByVal A_0 As String)

        cn = A_0 & "\"
        ReDim ck(3)
        cq = New ArrayList()
        cm = True

        cq.Add("~*")
        cq.Add("FOUND.00?")

        cj = b()

    End Sub


    ''' <summary>
    ''' The fixed-location pass runs first and the walk from cn second. Each pass is turned off
    ''' independently: the first by the ScanForTempFiles option, the second by CleanOptions.k being
    ''' True.
    ''' </summary>
    Protected Overrides Sub RunCleanup()

        If OptionStore.a("ScanForTempFiles") Then
            d()
        End If
        If CleanOptions.k = False Then
            Clean(cn)
        End If

    End Sub

    '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<< Searching >>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
    '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<< Junk Section >>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
    Private Sub d()

        ' Each option name gates one location, and the label passed to a becomes the prefix of the
        ' item's category. Registry lookups fall back to a single space when the value is missing,
        ' which then fails the first-character check in a, so nothing is added.
        If OptionStore.a("WbemLogs") Then
            Dim wbemLogs As String = Environment.GetEnvironmentVariable("SystemRoot") & "\system32\wbem\logs"
            a(wbemLogs, "Wbem Log")
        End If

        If OptionStore.a("TempInternetFiles") Then
            Dim str1 As String = DirectCast(Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", "Cache", " "), String)
            a(str1, "User Temp")

            Dim IEcachePath As String = DirectCast(Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Internet Settings\Cache\Paths", "Directory", " "), String)
            a(IEcachePath, "Internet Explorer")
        End If

        If OptionStore.a("WindowsTemp") Then
            Dim str_4 As String = Environment.GetEnvironmentVariable("SystemRoot") & "\temp"
            a(str_4, "System Temp")

            ' When SystemRoot starts with a different character than cn, the usual Windows folder
            ' names are tried on cn's drive instead. A folder that does not exist there adds
            ' nothing in a.
            If str_4(0) <> cn(0) Then
                a(cn(0) & ":\windows\temp", "System Temp")
                a(cn(0) & ":\winnt\temp", "System Temp")
                a(cn(0) & ":\win32\temp", "System Temp")
            End If
        End If

        If OptionStore.a("RootTemp") Then
            Dim str2 As String = cn(0) & ":\temp"
            a(str2, "Root Temp")
        End If

        If OptionStore.a("LocalTemp") Then
            Dim str_1 As String = Environment.GetEnvironmentVariable("TEMP")
            a(str_1, "Temp")
        End If

        If OptionStore.a("InternetCookies") Then
            Dim str_0 As String = DirectCast(Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", "Cookies", " "), String)
            a(str_0, "Cookie")
        End If

        If OptionStore.a("RecentFiles") Then
            Dim str3 As String = DirectCast(Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", "Recent", " "), String)
            a(str3, "Recent")
        End If

        ' A second LocalTemp location is the Local AppData folder plus \Temp. It is skipped when
        ' it equals TEMP after trimming trailing backslashes and ignoring case, so
        ' C:\Users\x\AppData\Local\Temp and C:\Users\x\AppData\Local\Temp\ count as the same
        ' folder. The Length > 1 test leaves the single-space default unchanged.
        If OptionStore.a("LocalTemp") Then
            Dim localAppDataFolder As String = DirectCast(Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", "Local AppData", " "), String)
            If localAppDataFolder.Length > 1 Then
                localAppDataFolder &= "\Temp"
            End If
            ' Prefixing "" turns a Nothing TEMP value into an empty string, so TrimEnd can run.
            If Not String.Equals(localAppDataFolder.TrimEnd("\"c), ("" & Environment.GetEnvironmentVariable("TEMP")).TrimEnd("\"c), StringComparison.OrdinalIgnoreCase) Then
                a(localAppDataFolder, "Local Temp")
            End If
        End If

        If OptionStore.a("DumpFiles") Then c()

    End Sub

    Private Sub c()

        Try
            ' Dumps are sought only when cn and SystemRoot share their first character, because
            ' both dump locations sit under SystemRoot. MEMORY.DMP and each Minidump file go
            ' through the four-argument a, so dumps younger than three days are skipped too.
            If cn(0) = Environment.GetEnvironmentVariable("SystemRoot")(0) Then
                Dim fullName As String = Environment.GetEnvironmentVariable("SystemRoot") & "\MEMORY.DMP"
                Dim file As New FileInfo(fullName)

                If file.Exists Then
                    a(True, fullName, file.Length.ToString(), "Memory Dump")
                End If

                Dim dumpFolder As String = Environment.GetEnvironmentVariable("SystemRoot") & "\Minidump"
                Dim dumpFolderInfo As New DirectoryInfo(dumpFolder)

                If dumpFolderInfo.Exists Then
                    For Each f1 As FileInfo In dumpFolderInfo.GetFiles
                        k(f1.FullName)
                        g()
                        a(True, f1.FullName, f1.Length.ToString(), "Memory Mini Dump")
                    Next f1
                End If

            End If

        Catch Exception As Exception
            ErrorLogger.c(Exception)
        End Try

    End Sub
    '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<


    Private Sub a(ByVal A_0 As String, ByVal A_1 As String)

        ' Lists one fixed location without recursing. Each top-level file becomes a file item.
        ' Each immediate subfolder becomes a single directory item sized by MeasureFolderSize, so
        ' the files below it are not listed one by one. A Nothing path throws on the index and the
        ' error is logged.
        Try
            If A_0(0) = cn(0) Then
                Dim DIR_Folder As New DirectoryInfo(A_0) ' Attempting to collect the following folder info

                If DIR_Folder.Exists Then
                    For Each FILE_DirectoryFile As FileInfo In DIR_Folder.GetFiles
                        ' A failure on one file is logged and the loop moves on to the next;
                        ' AbortSignal is passed up.
                        Try
                            k(FILE_DirectoryFile.FullName)
                            g()
                            a(True, FILE_DirectoryFile.FullName, FILE_DirectoryFile.Length.ToString(), A_1 & " File")

                        Catch Exception As AbortSignal
                            Throw
                        Catch Exception As Exception
                            ErrorLogger.c(Exception)
                        End Try
                    Next

                    For Each SubFolder As DirectoryInfo In DIR_Folder.GetDirectories
                        a(False, SubFolder.FullName, MeasureFolderSize(SubFolder).ToString(), A_1 & " Directory")
                    Next
                End If
            End If
        Catch Exception As Exception
            ErrorLogger.c(Exception)
        End Try

    End Sub

    ''' <summary>
    ''' Sums the lengths of all files below A_0 by recursing into every subfolder. It has no handler
    ''' of its own, so an unreadable folder throws to the caller; in a, that is logged and ends the
    ''' listing of that location.
    ''' </summary>
    Public Shared Function MeasureFolderSize(ByVal A_0 As DirectoryInfo) As Long

        Dim l_Size As Long = 0

        For Each FILE_Item As FileInfo In A_0.GetFiles
            l_Size += FILE_Item.Length
        Next

        For Each SubFolder As DirectoryInfo In A_0.GetDirectories
            l_Size += MeasureFolderSize(SubFolder)
        Next

        Return l_Size

    End Function

    ''' <summary>
    ''' Every candidate arrives here. A_0 tells a file from a folder, A_2 is the size as text and
    ''' A_3 the category. Items last written less than three days ago are dropped: for a file
    ''' written two days ago, LastWriteTime plus three days lies one day in the future, so the
    ''' method returns. A_2 must parse as Int64 for the DeletableItem; otherwise the FormatException
    ''' is logged and nothing is added.
    ''' </summary>
    Private Sub a(ByVal A_0 As Boolean, ByVal A_1 As String, ByVal A_2 As String, ByVal A_3 As String)
        Try

            If A_0 Then
                Dim D1 = (New IO.FileInfo(A_1)).LastWriteTime
                If D1.AddDays(3) > DateTime.Now Then Return
            Else
                Dim D2 = (New IO.DirectoryInfo(A_1)).LastWriteTime
                If D2.AddDays(3) > DateTime.Now Then Return
            End If

            ' ck receives the path, the size, the category and FileUtil.f of the path in slots 0
            ' to 3, matching the constructor's ReDim ck(3).
            cl = True
            ck(0) = A_1
            ck(1) = A_2
            ck(2) = A_3

            ck(3) = FileUtil.f(A_1)
            Dim ip As New DeletableItem(A_0, A_1, A_2, Convert.ToInt64(A_2), A_3, FileUtil.f(A_1))
            MyBase.a(ip)
            ' co is incremented only after MyBase.a returns without throwing.
            co += 1
            g()

        Catch Exception As AbortSignal
            Throw
        Catch Exception As Exception
            ErrorLogger.c(Exception)
        End Try

        cl = False
    End Sub

    ''' <summary>
    ''' Decides whether a file may be reported at all. Names are compared in lowercase: thumbs.db
    ''' passes because cj is always True, and data.bak and wpa.bak never pass, whatever the flags.
    ''' Otherwise CleanOptions.r and q choose the exclusions: r alone rejects files where FileUtil.a
    ''' is True, q alone rejects those where FileUtil.c is True, both together reject either, and
    ''' neither accepts everything. Any error gives False.
    ''' </summary>
    Private Function i(ByVal A_0 As String) As Boolean

        Dim l_LastOperation As Boolean = False
        Try
            Dim CURRENT_FileName As String = Path.GetFileName(A_0).ToLower
            If CURRENT_FileName = "thumbs.db" Then
                If cj Then Return True
            End If
            If CURRENT_FileName = "data.bak" Then Return False
            If CURRENT_FileName = "wpa.bak" Then Return False

            Dim l_isSystemFile As Boolean = FileUtil.a(A_0)
            Dim l_isHiddenFile As Boolean = FileUtil.c(A_0)

            If CleanOptions.r And Not CleanOptions.q Then
                If l_isSystemFile Then Return l_LastOperation
                l_LastOperation = True
                Return l_LastOperation
            End If
            If Not CleanOptions.r And CleanOptions.q Then
                If l_isHiddenFile Then Return l_LastOperation
                l_LastOperation = True
                Return l_LastOperation
            End If
            If CleanOptions.r And CleanOptions.q Then
                If Not l_isSystemFile And Not l_isHiddenFile Then l_LastOperation = True
                Return l_LastOperation
            End If
            If Not CleanOptions.r And Not CleanOptions.q Then
                Return True
            End If

        Catch Exception As AbortSignal
            Throw
        Catch Exception As Exception
            ErrorLogger.c(Exception)
        End Try

        Return l_LastOperation

    End Function

    ''' <summary>
    ''' Guards the empty-folder report. A folder is refused if FileUtil.b or FileUtil.d holds for
    ''' it, or if its lowercased path contains any of the four phrases anywhere. For example,
    ''' C:\Temp\WindowsUpdate is refused because it contains "windows". Errors also give False.
    ''' </summary>
    Private Function h(ByVal A_0 As String) As Boolean

        Dim l_LastOperation As Boolean = False


        Try
            If FileUtil.b(A_0) Then Return False
            If FileUtil.d(A_0) Then Return False

            If InStr(A_0.ToLower, "documents and settings") <> 0 Then Return False
            If InStr(A_0.ToLower, "windows") <> 0 Then Return False
            If InStr(A_0.ToLower, "common files") <> 0 Then Return False
            If InStr(A_0.ToLower, "microsoft office") <> 0 Then Return False

            l_LastOperation = True

        Catch Exception As AbortSignal
            Throw
        Catch Exception As Exception
            ErrorLogger.c(Exception)
        End Try

        Return l_LastOperation

    End Function

    ''' <summary>
    ''' Always returns True; the constructor stores the result in cj.
    ''' </summary>
    Private Function b() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Reports a .lnk file when the path from cp.b has a file name not starting with an underscore
    ''' and exists neither as stored nor with its first character replaced by the link's own first
    ''' character. For a link on D:\ whose cp.b is C:\app\x.exe, it returns True only if both
    ''' C:\app\x.exe and D:\app\x.exe are missing. Any other extension gives False.
    ''' </summary>
    Private Overloads Function g(ByVal A_0 As String) As Boolean

        Dim l_LastOperation As Boolean = False

        Try
            If IO.Path.GetExtension(A_0).ToLower = ".lnk" Then
                cp = New LinkTarget(A_0)
                If Path.GetFileNameWithoutExtension(cp.b())(0) <> "_" Then
                    If IO.File.Exists(cp.b) = False Then
                        If IO.File.Exists(A_0(0) & cp.b.Remove(0, 1)) = False Then
                            l_LastOperation = True
                        End If
                    End If
                End If
            End If

        Catch Exception As AbortSignal
            Throw
        Catch Exception As Exception
            ErrorLogger.c(Exception)
        End Try

        Return l_LastOperation

    End Function

#Region ">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>> Files To Delete <<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<< "
    ''' <summary>
    ''' Matches the file name against each pattern in CleanOptions.e using VB Like, with both sides
    ''' lowercased, so Report.TMP matches *.tmp. The first match returns True; a pattern that throws
    ''' is logged and the next one is tried.
    ''' </summary>
    Private Function f(A_0 As String) As Boolean
        Dim P_Path As String
        Dim P_LastOperation As Boolean = False
        ' A missing or empty pattern list matches nothing.
        If CleanOptions.e Is Nothing OrElse CleanOptions.e.Count = 0 Then Return False

        Try

            For Each P_Path In CleanOptions.e
                Try
                    If Path.GetFileName(A_0).ToLower Like P_Path.ToLower Then
                        Return True
                    End If
                Catch Exception As AbortSignal
                    Throw
                Catch Exception As Exception
                    ErrorLogger.c(Exception)
                End Try

            Next

        Catch Exception As AbortSignal
            Throw
        Catch Exception As Exception
            ErrorLogger.c(Exception)
            ' Leaving here returns the default value, False.
            Exit Function
        End Try

        Return P_LastOperation
    End Function

    ''' <summary>
    ''' Tells the folder walk to skip a folder entirely. Any entry of CleanOptions.p found as a
    ''' substring of the lowercased path excludes it. When CleanOptions.l is set, the user temp path
    ''' and \temp under the system directory's parent are excluded as well. GetTempPath ends with a
    ''' backslash, so that test matches paths below the temp folder.
    ''' </summary>
    Private Function e(A_0 As String) As Boolean

        Dim Path As String
        Dim l_LastOperation As Boolean = False

        Try
            For Each Path In CleanOptions.p
                Try
                    If InStr(A_0.ToLower, Path.ToLower) > 0 Then
                        Return True
                    End If
                Catch Exception As AbortSignal
                    Throw
                Catch Exception As Exception
                    ErrorLogger.c(Exception)
                End Try

            Next
        Catch Exception As AbortSignal
            Throw
        Catch Exception As Exception
            ErrorLogger.c(Exception)
        End Try

        ' With CleanOptions.l off, only the p list can exclude a folder.
        If CleanOptions.l = False Then Return False

        Try
            If InStr(A_0.ToLower, System.IO.Path.GetTempPath().ToLower) > 0 Then
                Return True
            End If

            If InStr(A_0.ToLower, String.Concat(Directory.GetParent(Environment.SystemDirectory), "\temp").ToLower) > 0 Then
                Return True
            End If

        Catch Exception As AbortSignal
            Throw
        Catch Exception As Exception
            ErrorLogger.c(Exception)
        End Try

        Return l_LastOperation
    End Function

    ''' <summary>
    ''' Matches a folder's name against the cq patterns, ignoring case: FOUND.001 and ~tmpdir both
    ''' match, but FOUND.01 does not, because "?" needs exactly one more character.
    ''' </summary>
    Private Function d(A_0 As String) As Boolean

        Dim Regex_Item As String
        Dim l_LastOperation As Boolean = False

        Try
            For Each Regex_Item In cq
                Try
                    If Path.GetFileName(A_0).ToLower Like Regex_Item.ToLower Then
                        Return True
                    End If
                Catch Exception As AbortSignal
                    Throw
                Catch Exception As Exception
                    ErrorLogger.c(Exception)
                End Try
            Next

        Catch Exception As AbortSignal
            Throw
        Catch Exception As Exception
            ErrorLogger.c(Exception)
        End Try

        Return l_LastOperation


    End Function


#End Region

    ''' <summary>
    ''' Checks the top-level files of one folder. A file must first pass i. It is then reported
    ''' under the first rule that applies, in this order: a CleanOptions.e pattern match, then the
    ''' broken-link test if CleanOptions.g is set, otherwise the zero-byte test if CleanOptions.n is
    ''' set. Because of the ElseIf chain, a zero-byte file is never reported as such while g is set.
    ''' </summary>
    Private Sub c(A_0 As String)

        Try
            Dim File_Path() As String = IO.Directory.GetFiles(A_0, "*.*")
            For FN_Index As Integer = 0 To File_Path.Length - 1
                Dim F_Item As String = File_Path(FN_Index)

                Try
                    k(F_Item)
                    g()
                    If i(F_Item) Then
                        If f(F_Item) Then
                            ' The category comes from the extension, so report.tmp is reported as
                            ' "TMP File".
                            a(True, F_Item, FileUtil.e(F_Item), IO.Path.GetExtension(F_Item).ToUpper.Remove(0, 1) & " File")
                        ElseIf CleanOptions.g Then
                            If g(F_Item) Then a(True, F_Item, FileUtil.e(F_Item), "Invalid Link")
                        ElseIf CleanOptions.n Then
                            ' FileUtil.e returns the size as text and CDbl turns it into a number.
                            ' Paths containing "sendto" are exempt.
                            If CDbl(FileUtil.e(F_Item)) = 0 AndAlso InStr(F_Item.ToLower, "sendto") = 0 Then
                                a(True, F_Item, "0", "0 Byte file")
                            End If
                        End If

                        g()
                    End If

                Catch Exception As AbortSignal
                    Throw
                Catch Exception As Exception
                    ErrorLogger.c(Exception)
                End Try
            Next

        Catch Exception As AbortSignal
            Throw
        Catch Exception As Exception
            ErrorLogger.c(Exception)
        End Try

    End Sub

    ''' <summary>
    ''' Walks a root: its own files first, then its subfolders, recursively through a(String).
    ''' </summary>
    Private Sub b(ByVal A_0 As String)
        c(A_0)
        Me.a(A_0)
    End Sub

    ''' <summary>
    ''' Recursive folder walk. A subfolder for which FileUtil.b or e is True is skipped along with
    ''' its contents. With CleanOptions.m, a folder matching cq is reported as invalid; otherwise,
    ''' with CleanOptions.i, an empty folder that passes h is reported as empty. A reported folder
    ''' is not entered, so its contents are not listed separately. Any other folder has its files
    ''' checked by c and is then walked in turn.
    ''' </summary>
    Private Sub a(ByVal A_0 As String)
        Try
            Dim Path_Folders() As String = Directory.GetDirectories(A_0)

            For FN As Integer = 0 To Path_Folders.Length - 1
                Dim F_Folder As String = Path_Folders(FN)

                Try
                    If FileUtil.b(F_Folder) = False AndAlso e(F_Folder) = False Then
                        Dim l_FolderAdded As Boolean = False

                        Try
                            If CleanOptions.m AndAlso d(F_Folder) Then
                                a(False, F_Folder, FileUtil.g(F_Folder), "Invalid folder")
                                l_FolderAdded = True
                            End If
                        Catch Exception As AbortSignal
                            Throw
                        Catch Exception As Exception
                            ErrorLogger.c(Exception)
                        End Try

                        ' Check if the folder is empty
                        If l_FolderAdded = False AndAlso CleanOptions.i AndAlso h(F_Folder) Then
                            Try
                                ' GetFileSystemEntries counts both files and folders, so a folder
                                ' that holds only an empty subfolder does not count as empty here.
                                If (0 = IO.Directory.GetFileSystemEntries(F_Folder).Length) Then
                                    ' If detect empty folder, add object & show to the user.
                                    a(False, F_Folder, "0", "Empty folder")
                                    l_FolderAdded = True
                                End If
                            Catch Exception As AbortSignal
                                Throw
                            Catch Exception As Exception
                                ErrorLogger.c(Exception)
                            End Try
                        End If

                        If l_FolderAdded = False Then
                            g()

                            c(F_Folder)

                            Me.a(F_Folder)
                        End If
                    End If

                Catch Exception As AbortSignal
                    Throw
                Catch Exception As Exception
                    ErrorLogger.c(Exception)
                End Try

                g()
            Next

        Catch Exception As AbortSignal
            Throw
        Catch Exception As Exception
            ErrorLogger.c(Exception)
        End Try


    End Sub

    ''' <summary>
    ''' Returns without walking when no rule could report anything. With CleanOptions.e Nothing or
    ''' empty, at least one of h, g, i, j, l, m or n must be set. With e present but empty, one of
    ''' g, i, m or n must be set. For example, with e empty and only l set, the first test passes
    ''' but the second stops the walk; with e Nothing and only l set, the walk runs. A non-empty e
    ''' always walks.
    ''' </summary>
    Public Sub Clean(ByVal A_0 As String)
        If CleanOptions.e Is Nothing OrElse CleanOptions.e.Count = 0 Then
            If Not (CleanOptions.h OrElse CleanOptions.g OrElse CleanOptions.i OrElse CleanOptions.j OrElse CleanOptions.l OrElse CleanOptions.m OrElse CleanOptions.n) Then Exit Sub
        End If

        If CleanOptions.e Is Nothing = False AndAlso CleanOptions.e.Count = 0 Then
            If Not (CleanOptions.g OrElse CleanOptions.i OrElse CleanOptions.m OrElse CleanOptions.n) Then Exit Sub
        End If

        b(A_0)

    End Sub
End Class
