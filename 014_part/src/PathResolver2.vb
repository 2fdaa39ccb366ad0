' Turns a command line into the path of the file it runs, returning an empty string when no path
' can be found. ResolveExecutablePath expands environment variables, trims the text and
' lower-cases it through NormalizeSystemPath. It returns the command at once if PathExists finds
' it on disk. Otherwise it tries three routes: launcher-style commands go to ExtractCommandTarget,
' other text is matched against RegexPattern, and bare names are looked up with
' SearchPathEnvironment. The module fields RegexPattern and MatchedValue are shared by every call.
Option Strict On
Option Explicit On

Imports System.Collections
Imports System.IO
Imports System.Text.RegularExpressions

Module PathResolver2

#Region " Software_Uninstall "

    ''' <summary>
    ''' Read once when the module initializes. ResolveExecutablePath uses it both to accept an
    ''' extracted target and to pull a path out of a raw command.
    ''' </summary>
    Private RegexPattern As String = Module1.DecodeString("", 17)
    ''' <summary>
    ''' Set by ResolveExecutablePath and overwritten on every call that reaches the regex step, so
    ''' concurrent callers share it.
    ''' </summary>
    Private MatchedValue As String

    ''' <summary>
    ''' Extracts the target file from a command line that is started through a system launcher.
    ''' </summary>
    ''' <param name="command">The command line.</param>
    ''' <returns>The target file, or an empty string.</returns>
    Private Function ExtractCommandTarget(ByVal command As String) As String

        Dim target As String

        Try

            ' An empty command skips every branch and reaches the final Return "".
            If command <> "" Then

                ' Lower-casing lets the prefix tests below compare against the lower-cased system
                ' directory.
                command = command.ToLower()

                ' The branches are tried in order and the first match wins. Each one refuses a
                ' command equal to its prefix alone, so some text should follow the prefix. If
                ' splitting leaves no second piece, the index error is caught and the function
                ' returns "".
                If Strings.InStr(command, Module1.DecodeString("", 8), CompareMethod.Binary) = 0 AndAlso command.StartsWith(Module1.DecodeString("", 8)) AndAlso command <> Module1.DecodeString("", 8) Then

                    ' Regex.Split breaks the text on the pattern, and index 1 keeps only the piece
                    ' between the first and second occurrence.
                    command = Strings.Trim(Regex.Split(command, Module1.DecodeString("", 8))(1))

                ElseIf command.StartsWith(Module1.DecodeString("", 8)) AndAlso command <> Module1.DecodeString("", 8) Then

                    command = Strings.Trim(Regex.Split(command, Module1.DecodeString("", 8))(1))

                ElseIf command.StartsWith(Module1.DecodeString("", 8)) AndAlso command <> Module1.DecodeString("", 8) Then

                    command = command.Replace(Module1.DecodeString("", 8), "")
                    command = Strings.Trim(Regex.Split(command, Module1.DecodeString("", 8))(1))

                ElseIf command.StartsWith(Environment.SystemDirectory.ToLower() & Module1.DecodeString("", 8)) AndAlso command <> Environment.SystemDirectory.ToLower() & Module1.DecodeString("", 8) Then

                    command = Strings.Trim(Regex.Split(command, Module1.DecodeString("", 8))(1))

                ElseIf command.StartsWith(Environment.SystemDirectory.Remove(0, 1).ToLower() & Module1.DecodeString("", 8)) AndAlso command <> Environment.SystemDirectory.Remove(0, 1).ToLower() & Module1.DecodeString("", 8) Then

                    command = Strings.Trim(Regex.Split(command, Module1.DecodeString("", 8))(1))

                ElseIf command.StartsWith(Module1.DecodeString("", 8) & Environment.SystemDirectory.ToLower() & Module1.DecodeString("", 8)) AndAlso command <> Module1.DecodeString("", 8) & Environment.SystemDirectory.ToLower() & Module1.DecodeString("", 8) Then

                    ' The marker is removed from the whole command before the split, so the later
                    ' Split works on text without it.
                    command = command.Replace(Module1.DecodeString("", 8), "")
                    command = Strings.Trim(Regex.Split(command, Module1.DecodeString("", 8))(1))

                ElseIf command.StartsWith(Module1.DecodeString("", 8) & Environment.SystemDirectory.Remove(0, 1).ToLower() & Module1.DecodeString("", 8)) AndAlso command <> Module1.DecodeString("", 8) & Environment.SystemDirectory.Remove(0, 1).ToLower() & Module1.DecodeString("", 8) Then

                    command = command.Replace(Module1.DecodeString("", 8), "")
                    command = Strings.Trim(Regex.Split(command, Module1.DecodeString("", 8))(1))

                Else
                    ' A command matching none of the prefixes is not treated as a launcher
                    ' command.
                    Return ""
                End If

                ' Anything after the first comma, such as arguments, is dropped.
                target = Strings.Trim(command.Split(","c)(0))

                If target.StartsWith(Module1.DecodeString("", 8)) AndAlso target.EndsWith(Module1.DecodeString("", 8)) Then

                    ' Keeps the text between the first and second double quote.
                    target = target.Split(""""c)(1)

                End If

                If target.StartsWith(Module1.DecodeString("", 8)) Then

                    ' Prefixes the target with the system drive root from System_GetWindowsFolder.
                    target = CStr(System_GetWindowsFolder()(0)) & target

                End If

                If Strings.InStr(target, Module1.DecodeString("", 8), CompareMethod.Binary) = 0 Then

                    target &= Module1.DecodeString("", 8)

                End If

                Return target

            End If

        Catch ex As Exception
        End Try

        ' Reached for empty input and after any exception.
        Return ""

    End Function

    ''' <summary>
    ''' Determines if a directory or a file exists.
    ''' </summary>
    ''' <param name="path">The path of the file or directory.</param>
    Public Function PathExists(ByVal path As String) As Boolean

        Try

            ' Either a file or a directory at the path counts as existing.
            If IO.File.Exists(path) Then
            ElseIf IO.Directory.Exists(path) Then
            Else : Return False
            End If

            Return True

        Catch
            ' Any exception is reported as the path not existing.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Searches the folders of the search path environment variable for the given file.
    ''' </summary>
    ''' <param name="fileName">The file name.</param>
    ''' <returns>The full path of the file, or an empty string.</returns>
    Public Function SearchPathEnvironment(ByVal fileName As String) As String

        Dim pathValue As String = ""

        For Each entry As DictionaryEntry In Environment.GetEnvironmentVariables()

            ' Names are compared after ToLower, so case does not matter. If several entries match,
            ' the last one enumerated wins.
            If entry.Key.ToString().ToLower() = Module1.DecodeString("", 5) Then

                pathValue = CStr(entry.Value)

            End If

        Next

        Dim candidate As String

        ' If no variable matched, pathValue is empty and Split yields one empty entry, so only a
        ' single candidate built from the file name alone is tested.
        For Each folder As String In pathValue.Split(";"c)

            ' Avoids doubling the separator when the folder already ends with it.
            If folder.EndsWith(Module1.DecodeString("", 5)) Then
                candidate = folder & fileName
            Else
                candidate = folder & Module1.DecodeString("", 5) & fileName
            End If

            If PathExists(candidate) Then
                ' Folders are tried in list order and the first existing candidate is returned.
                Return candidate
            End If

        Next

        Return ""

    End Function

    ''' <summary>
    ''' Returns the root of the system drive. (eg: C:\).
    ''' </summary>
    Private Function System_GetWindowsFolder() As String
        ' Takes the parent of the parent of the system directory. For example, C:\Windows\System32
        ' gives C:\Windows and then C:\.
        Return IO.Directory.GetParent(IO.Directory.GetParent(System.Environment.SystemDirectory.ToString).ToString).ToString
    End Function

    ''' <summary>
    ''' Returns the path of the file that the given command line runs.
    ''' </summary>
    ''' <param name="command">The command line.</param>
    ''' <returns>The path of the file, or an empty string.</returns>
    Public Function ResolveExecutablePath(ByVal command As String) As String

        Dim result As String

        If command = "" Then
            Return ""
        End If

        If Strings.InStr(command, Module1.DecodeString("", 16), CompareMethod.Binary) > 0 Then

            ' Expansion runs only when the marker appears in the command.
            command = Environment.ExpandEnvironmentVariables(command)

        End If

        If Strings.InStr(command, Module1.DecodeString("", 16), CompareMethod.Binary) > 0 Then

            command = command.Replace(Module1.DecodeString("", 16), Module1.DecodeString("", 16))

        End If

        If command.EndsWith(Module1.DecodeString("", 16)) Then

            ' Drops exactly one trailing character.
            command = command.Remove(command.Length - 1, 1)

        End If

        ' Every later step, and so every non-empty result, works on lower-cased text.
        command = NormalizeSystemPath(command)

        ' An existing file or directory is returned unchanged.
        If PathExists(command) Then
            Return command
        End If

        Try

            If Strings.InStr(command.ToLower(), Module1.DecodeString("", 16), CompareMethod.Binary) > 0 Then

                ' Launcher-style commands end here: the outcome is returned even when empty, and
                ' the steps below are skipped.
                command = ExtractCommandTarget(command)

                If command = "" Then
                    result = command
                ElseIf Strings.Trim(Regex.Match(command, RegexPattern).ToString()) <> "" Then
                    result = command
                Else
                    ' Anything else is treated as a bare name and looked up in the folders of the
                    ' search path.
                    result = SearchPathEnvironment(command)
                End If

                Return result

            End If

        Catch ex As Exception
        End Try

        ' Text of three characters or fewer, such as "c:\", is rejected.
        If command.Length <= 3 Then
            Return ""
        End If

        If command.EndsWith(Module1.DecodeString("", 16)) Then

            If Not Regex.IsMatch(command, Module1.DecodeString("", 16)) Then
                Return ""
            End If

            If Not command.EndsWith(Module1.DecodeString("", 16)) AndAlso Path.HasExtension(command) Then
                Return ""
            End If

            ' Keeps only the text before the first semicolon.
            command = command.Split(";"c)(0)
            Return command

        End If

        MatchedValue = Strings.Trim(Regex.Match(command, RegexPattern).ToString())

        ' Matches of three characters or fewer are rejected, like the length check above.
        If MatchedValue <> "" AndAlso MatchedValue.Length > 3 Then
            Return MatchedValue
        End If

        ' Last resort: treat the whole command as a file name to look up.
        Return SearchPathEnvironment(command)

    End Function

    ''' <summary>
    ''' Lower-cases the given path and unifies the way it names the system directory.
    ''' </summary>
    ''' <param name="path">The path.</param>
    Private Function NormalizeSystemPath(ByVal path As String) As String

        If path = "" Then
            Return ""
        End If

        ' Every non-empty path is lower-cased, whether or not the system directory check below
        ' changes it.
        path = path.ToLower()

        If Strings.InStr(path, Environment.SystemDirectory.ToLower() & Module1.DecodeString("", 11), CompareMethod.Binary) > 0 Then

            If Strings.InStr(path, Environment.SystemDirectory.ToLower() & Module1.DecodeString("", 11), CompareMethod.Binary) = 0 Then

                path = path.ToLower().Replace(Environment.SystemDirectory.ToLower() & Module1.DecodeString("", 11), Environment.SystemDirectory.ToLower() & Module1.DecodeString("", 11))

            End If

        End If

        Return path

    End Function

#End Region

End Module
