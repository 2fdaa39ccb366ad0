' Turns a command string into the path of the file it runs. ExtractExecutablePath expands
' environment variables and normalizes the text, then either hands it to ResolveSystemPath when a
' decoded marker appears or pulls a path out with ExecutablePattern. When nothing usable is
' matched, FindInPath tries each folder of a matching environment variable, checking candidates
' with PathExists. The module-level lastMatch holds the most recent pattern match.
Imports System.IO
Imports System.Text.RegularExpressions

Module CommandPathResolver
    ''' <summary>
    ''' Decoded once when the module initializes and used as the regex at both match sites in
    ''' ExtractExecutablePath.
    ''' </summary>
    Private ExecutablePattern As String = Module1.DecodeString("", 3)
    ''' <summary>
    ''' Shared by every caller and overwritten on each call that reaches the final match step.
    ''' </summary>
    Private lastMatch As String

    Private Function ResolveSystemPath(ByVal command As String) As String
        Dim resolved As String
        Try
            ' VB compares Nothing equal to "", so a Nothing command also returns "" here.
            If command = "" Then Return ""
            command = command.ToLower()
            ' Each branch requires a known prefix but rejects a command equal to the prefix alone.
            ' Regex.Split(...)(1) then throws if the separator is absent, and the Catch turns that
            ' into "".
            If InStr(command, Module1.DecodeString("", 3)) = 0 AndAlso command.StartsWith(Module1.DecodeString("", 3)) AndAlso command <> Module1.DecodeString("", 3) Then
                command = Trim(Regex.Split(command, Module1.DecodeString("", 3))(1))
            ElseIf command.StartsWith(Module1.DecodeString("", 3)) AndAlso command <> Module1.DecodeString("", 3) Then
                command = Trim(Regex.Split(command, Module1.DecodeString("", 3))(1))
            ElseIf command.StartsWith(Module1.DecodeString("", 3)) AndAlso command <> Module1.DecodeString("", 3) Then
                command = command.Replace(Module1.DecodeString("", 3), "")
                command = Trim(Regex.Split(command, Module1.DecodeString("", 3))(1))
            ElseIf command.StartsWith(Environment.SystemDirectory.ToLower() + Module1.DecodeString("", 3)) AndAlso command <> Environment.SystemDirectory.ToLower() + Module1.DecodeString("", 3) Then
                command = Trim(Regex.Split(command, Module1.DecodeString("", 3))(1))
            ElseIf command.StartsWith(Environment.SystemDirectory.Remove(0, 1).ToLower() + Module1.DecodeString("", 3)) AndAlso command <> Environment.SystemDirectory.Remove(0, 1).ToLower() + Module1.DecodeString("", 3) Then
                command = Trim(Regex.Split(command, Module1.DecodeString("", 3))(1))
            ElseIf command.StartsWith(Module1.DecodeString("", 3) + Environment.SystemDirectory.ToLower() + Module1.DecodeString("", 3)) AndAlso command <> Module1.DecodeString("", 3) + Environment.SystemDirectory.ToLower() + Module1.DecodeString("", 3) Then
                command = command.Replace(Module1.DecodeString("", 3), "")
                command = Trim(Regex.Split(command, Module1.DecodeString("", 3))(1))
            ElseIf command.StartsWith(Module1.DecodeString("", 3) + Environment.SystemDirectory.Remove(0, 1).ToLower() + Module1.DecodeString("", 3)) AndAlso command <> Module1.DecodeString("", 3) + Environment.SystemDirectory.Remove(0, 1).ToLower() + Module1.DecodeString("", 3) Then
                command = command.Replace(Module1.DecodeString("", 3), "")
                command = Trim(Regex.Split(command, Module1.DecodeString("", 3))(1))
            Else
                Return ""
            End If
            ' Keeps only the trimmed text before the first comma, so "a.dll, Entry" gives "a.dll".
            resolved = Trim(command.Split(","c)(0))
            If resolved.StartsWith(Module1.DecodeString("", 3)) AndAlso resolved.EndsWith(Module1.DecodeString("", 3)) Then
                ' Splitting on the quote character puts the text between the first pair of quotes
                ' at index 1.
                resolved = resolved.Split(""""c)(1)
            End If
            If resolved.StartsWith(Module1.DecodeString("", 3)) Then
                ' Index 0 of the root path is its first character, such as "C" from "C:\",
                ' prepended to the result.
                resolved = GetSystemRoot()(0) & resolved
            End If
            If InStr(resolved, Module1.DecodeString("", 3)) = 0 Then
                resolved &= Module1.DecodeString("", 3)
            End If
            Return resolved
        Catch ex As Exception
        End Try
        ' Reached only when an exception was caught above.
        Return ""
    End Function

    Public Function PathExists(ByVal target As String) As Boolean
        Try
            If File.Exists(target) Then Return True
            If Directory.Exists(target) Then Return True
            Return False
        Catch ex As Exception
            ' Any exception, such as an invalid path, counts as not existing.
            Return False
        End Try
    End Function

    Public Function FindInPath(ByVal fileName As String) As String
        Dim searchPath As String
        Dim candidate As String
        searchPath = ""
        ' The key is compared in lower case against every variable; if several match, the last one
        ' enumerated wins. If none match, searchPath stays "" and the loop below tries a single
        ' empty folder.
        For Each entry As DictionaryEntry In Environment.GetEnvironmentVariables()
            If entry.Key.ToString().ToLower() = Module1.DecodeString("", 8) Then
                searchPath = CStr(entry.Value)
            End If
        Next
        For Each folder As String In searchPath.Split(";"c)
            If folder.EndsWith(Module1.DecodeString("", 8)) Then
                candidate = folder + fileName
            Else
                candidate = folder + Module1.DecodeString("", 8) + fileName
            End If
            If PathExists(candidate) Then
                Return candidate
            End If
        Next
        Return ""
    End Function

    Private Function GetSystemRoot() As String
        ' Takes the parent of the parent of the system directory, so "C:\Windows\System32" gives
        ' "C:\".
        Return Directory.GetParent(Directory.GetParent(Environment.SystemDirectory.ToString).ToString).ToString
    End Function

    Public Function ExtractExecutablePath(ByVal command As String) As String
        If command = "" Then Return ""
        command = Trim(Environment.ExpandEnvironmentVariables(command))
        If InStr(command, Module1.DecodeString("", 2)) > 0 Then
            command = command.Replace(Module1.DecodeString("", 2), Module1.DecodeString("", 2))
        End If
        If command.EndsWith(Module1.DecodeString("", 2)) Then
            ' Removes exactly one trailing character.
            command = command.Remove(command.Length - 1, 1)
        End If
        Try
            If InStr(command.ToLower(), Module1.DecodeString("", 2)) > 0 Then
                command = ResolveSystemPath(command)
                If command = "" Then Return command
                ' A resolved name with no pattern match is looked up in the search folders
                ' instead.
                If Trim(Regex.Match(command, ExecutablePattern).ToString()) = "" Then
                    Return FindInPath(command)
                End If
                Return command
            End If
        Catch ex As Exception
        End Try
        If command.EndsWith(Module1.DecodeString("", 2)) Then
            If Not Regex.IsMatch(command, Module1.DecodeString("", 2)) Then Return ""
            If Not command.EndsWith(Module1.DecodeString("", 2)) AndAlso Path.HasExtension(command) Then Return ""
            ' Keeps only the text before the first semicolon.
            command = command.Split(";"c)(0)
            Return command
        End If
        lastMatch = Trim(Regex.Match(command, ExecutablePattern).ToString())
        If lastMatch = "" Then Return FindInPath(command)
        ' Matches of three characters or fewer are treated like no match and searched for instead.
        If lastMatch.Length <= 3 Then Return FindInPath(command)
        Return lastMatch
    End Function
End Module
