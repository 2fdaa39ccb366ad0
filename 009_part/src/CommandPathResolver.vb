' Decides whether a comma-separated command line, such as a program or library path followed by a
' comma and an argument, names a file or folder that cannot be found. IsLaunchableTarget is the
' entry point: it expands environment variables and, for lines containing ".exe,", uses
' ExtractTardgetPath to isolate a path, falling back to MatchesEnvironmentPath to search PATH
' folders. Otherwise it pulls a path out with TargetPathPattern and tests it with TargetExists. A
' True result means the target was not found; exceptions are logged through ErrorLogger and give
' False or an empty string.
Imports System.Text.RegularExpressions

Partial Module CommandPathResolver
    ''' <summary>
    ''' Matches a path preceded by whitespace or the line start. It has an optional %...% variable
    ''' prefix, an optional "name:\" root, a folder segment ending in a backslash, an optional
    ''' "Program Files\", and then any text up to a dot and a 1–5 character extension. For example,
    ''' "c:\windows\foo.dll" matches in full.
    ''' </summary>
    Private ReadOnly TargetPathPattern As String = "(?<=\s|^)(\%[(\w\d)|(\:\\)|\\]{0,512}\%)?([\w\d]{1,80}\:{0,1}\\)?((\w[\d\w\s]{0,512})(\\))((Program Files)(\\))?.{0,512}\.[\w]{1,5}"

    ''' <summary>
    ''' Lowercases the line and, only when it starts with one of the recognised prefixes, takes the
    ''' text after the first quote. It then keeps the part before the first comma and strips any
    ''' enclosing quotes. It returns "" when no prefix applies or when anything throws.
    ''' </summary>
    Private Function ExtractTargetPath(ByVal commandLine As String) As String
        Dim target As String
        Try
            If commandLine = "" Then Return ""
            commandLine = commandLine.ToLower
            If InStr(commandLine, "") = 0 AndAlso commandLine.StartsWith("""") = True AndAlso commandLine <> "" Then
                ' Splitting on quotes puts the text inside the first pair at index 1, so "c:\a
                ' b\x.exe" y gives c:\a b\x.exe.
                commandLine = Trim(Regex.Split(commandLine, """")(1))
            ElseIf commandLine.StartsWith("") = True AndAlso commandLine <> "" Then
                commandLine = Trim(Regex.Split(commandLine, "")(1))
            ElseIf commandLine.StartsWith("") = True AndAlso commandLine <> "" Then
                commandLine = commandLine.Replace("", "")
                commandLine = Trim(Regex.Split(commandLine, "")(1))
            ElseIf commandLine.StartsWith(Environment.SystemDirectory.ToLower & """") = True AndAlso commandLine <> Environment.SystemDirectory.ToLower & """" Then
                commandLine = Trim(Regex.Split(commandLine, """")(1))
            ElseIf commandLine.StartsWith(Environment.SystemDirectory.Remove(0, 1).ToLower & """") = True AndAlso commandLine <> Environment.SystemDirectory.Remove(0, 1).ToLower & """" Then
                commandLine = Trim(Regex.Split(commandLine, """")(1))
            ElseIf commandLine.StartsWith("""" & Environment.SystemDirectory.ToLower & """") = True AndAlso commandLine <> """" & Environment.SystemDirectory.ToLower & """" Then
                commandLine = commandLine.Replace("""", "")
                commandLine = Trim(Regex.Split(commandLine, """")(1))
            ElseIf commandLine.StartsWith("""" & Environment.SystemDirectory.Remove(0, 1).ToLower & """") = True AndAlso commandLine <> """" & Environment.SystemDirectory.Remove(0, 1).ToLower & """" Then
                commandLine = commandLine.Replace("""", "")
                commandLine = Trim(Regex.Split(commandLine, """")(1))
            Else
                Return ""
            End If
            ' Only the text before the first comma is the candidate, so a trailing argument such
            ' as ",main" is discarded.
            target = Trim(commandLine.Split(","c)(0))
            If target.StartsWith("""") = True AndAlso target.EndsWith("""") = True Then
                target = target.Split(""""c)(1)
            End If
            If target.StartsWith("") = True Then
                ' Prepends the system drive's first character. For example, with
                ' C:\Windows\System32 the root is C:\ and "C" is added.
                target = CStr(GetSystemDriveRoot()(0)) & target
            End If
            If InStr(target, "") = 0 Then
                target &= ""
            End If
            Return target
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Returns True only when a path was found and does not exist. It returns False for empty
    ''' input, for lines without exactly one comma, when TargetExists succeeds, or on any exception.
    ''' </summary>
    Public Function IsLaunchableTarget(ByVal commandLine As String) As Boolean
        Dim target As String
        Dim partCount As Byte
        Try
            If commandLine = "" Then Return False
            If InStr(commandLine, "") > 0 Then
                commandLine = Environment.ExpandEnvironmentVariables(commandLine)
            End If
            If InStr(commandLine, "") > 0 Then
                ' Drops a closing quote that sits just before a comma, so "c:\x.dll",main becomes
                ' "c:\x.dll,main.
                commandLine = commandLine.Replace(""",", ",")
            End If
            If InStr(commandLine.ToLower, ".exe,") > 0 Then
                Try
                    Dim extracted As String = ExtractTargetPath(commandLine)
                    If extracted = "" Then
                        ' With no extracted path, the part before the comma is looked up in every
                        ' PATH folder, and True means it is in none of them.
                        Return Not MatchesEnvironmentPath(Trim(commandLine.Split(","c)(0)))
                    End If
                    commandLine = extracted
                    If Trim(Regex.Match(commandLine, TargetPathPattern).ToString) <> "" Then
                        Return Not TargetExists(commandLine)
                    End If
                Catch ex As Exception
                    ErrorLogger.a(ex, True)
                End Try
            End If
            If Regex.Split(commandLine, ",").Length <> 2 Then Return False
            If commandLine.Length <= 3 Then Return False
            ' TargetExists returns True for anything whose second character is not ':', so a bare
            ' name like "foo.dll,main" ends here with False.
            If TargetExists(commandLine) = True Then Return False
            target = Trim(Regex.Match(commandLine, TargetPathPattern).ToString)
            If TargetExists(target) = True Then Return False
            Try
                ' CByte overflows beyond 255 dot-separated parts; the exception is logged at the
                ' catch below, and the remaining checks then run.
                partCount = CByte(commandLine.Split("."c).Length)
                If partCount > 1 Then
                    If InStr(Trim(commandLine.Split("."c)(partCount - 1)), "") <> 0 Then Return False
                    If InStr(target, "") > 0 Then
                        target = Regex.Split(target, "")(0)
                        target = Trim(Regex.Match(target, TargetPathPattern).ToString)
                    End If
                    If InStr(target, "") > 0 Then
                        target = Regex.Split(target, "")(0)
                        target = Trim(Regex.Match(target, TargetPathPattern).ToString)
                    End If
                    If InStr(System.IO.Path.GetFileNameWithoutExtension(target), "") > 0 Then
                        If Trim(Regex.Match("" & System.IO.Path.GetFileNameWithoutExtension(target), TargetPathPattern).ToString).ToLower <> "" & System.IO.Path.GetFileNameWithoutExtension(target).ToLower Then
                            ' Removes the extension and matches the pattern again, keeping only
                            ' the path part that precedes it.
                            target = Trim(Regex.Match(target.Replace(System.IO.Path.GetExtension(target), ""), TargetPathPattern).ToString)
                        End If
                    End If
                    If target = "" Then Return False
                    Return Not TargetExists(target)
                End If
            Catch ex As Exception
                ErrorLogger.a(ex, True)
            End Try
            Try
                If Not Regex.IsMatch(commandLine, "") Then Return False
                If Not commandLine.EndsWith("") AndAlso System.IO.Path.HasExtension(commandLine) Then Return False
                If InStr(commandLine, "") <> 0 Then Return False
                commandLine = Regex.Split(commandLine, "")(0)
                ' Keeps only the text before the first semicolon.
                commandLine = commandLine.Split(";"c)(0)
                Return Not TargetExists(commandLine)
            Catch
                Return False
            End Try
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only drive-letter paths are checked on disk. Other strings of two or more characters, such
    ''' as "\\srv\x", count as existing, while null, empty or one-character strings do not.
    ''' </summary>
    Private Function TargetExists(ByVal targetPath As String) As Boolean
        Try
            If String.IsNullOrEmpty(targetPath) = True Then Return False
            If targetPath.Length < 2 Then Return False
            If targetPath(1) <> ":"c Then Return True
            If System.IO.File.Exists(targetPath) = True Then Return True
            If System.IO.Directory.Exists(targetPath) = True Then Return True
            Return False
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Uses the last environment key equal to "path" ignoring case. An empty PATH, or an empty
    ''' entry from a trailing semicolon, builds "\name", which TargetExists treats as existing.
    ''' </summary>
    Public Function MatchesEnvironmentPath(ByVal fileName As String) As Boolean
        Dim candidate As String
        Dim variableValue As String
        variableValue = ""
        For Each entry As DictionaryEntry In Environment.GetEnvironmentVariables()
            If entry.Key.ToString.ToLower = "path" Then
                variableValue = CStr(entry.Value)
            End If
        Next
        For Each folder As String In variableValue.Split(";"c)
            If Not folder.EndsWith("\") Then
                candidate = folder & "\" & fileName
            Else
                candidate = folder & fileName
            End If
            If TargetExists(candidate) = True Then Return True
        Next
        Return False
    End Function

    Private Function GetSystemDriveRoot() As String
        ' Goes two levels up from the system directory, so C:\Windows\System32 gives C:\.
        Return System.IO.Directory.GetParent(System.IO.Directory.GetParent(Environment.SystemDirectory).ToString).ToString
    End Function
End Module
