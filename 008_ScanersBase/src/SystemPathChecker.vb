' Judges whether a command or path text should be flagged. IsProtectedPath expands environment
' variables, may normalize the text through ResolvePath, then applies literal and pattern checks;
' most True results come from a negated IsPath test on the extracted name. ResolvePath lowercases
' the text, strips one of several prefixes (some built from the system directory), then cuts at
' commas and quotes. IsPath checks the disk only for drive-qualified text.
' MatchesEnvironmentVariable probes each semicolon-separated entry of one environment variable
' through IsPath.
Imports System.Text.RegularExpressions

Friend Module SystemPathChecker
    Private ReadOnly pattern As String = ""
    ''' <summary>
    ''' Branches are tried in order and the first matching prefix wins. Each keeps the second piece
    ''' of a split, so input with no separator throws and falls through to the final return.
    ''' </summary>
    Private Function ResolvePath(ByVal pathfriend As String) As String
        Dim path As String = ""
        Try
            If pathfriend = "" Then Return ""
            pathfriend = pathfriend.ToLower
            If InStr(pathfriend, "") = 0 AndAlso pathfriend.StartsWith("") AndAlso pathfriend <> "" Then
                pathfriend = Trim(Regex.Split(pathfriend, "")(1))
            ElseIf pathfriend.StartsWith("") AndAlso pathfriend <> "" Then
                pathfriend = Trim(Regex.Split(pathfriend, "")(1))
            ElseIf pathfriend.StartsWith("") AndAlso pathfriend <> "" Then
                pathfriend = pathfriend.Replace("", "")
                pathfriend = Trim(Regex.Split(pathfriend, "")(1))
            ElseIf pathfriend.StartsWith(Environment.SystemDirectory.ToLower & "") AndAlso pathfriend <> Environment.SystemDirectory.ToLower & "" Then
                pathfriend = Trim(Regex.Split(pathfriend, "")(1))
            ElseIf pathfriend.StartsWith(Environment.SystemDirectory.Remove(0, 1).ToLower & "") AndAlso pathfriend <> Environment.SystemDirectory.Remove(0, 1).ToLower & "" Then
                pathfriend = Trim(Regex.Split(pathfriend, "")(1))
            ElseIf pathfriend.StartsWith("" & Environment.SystemDirectory.ToLower & "") AndAlso pathfriend <> "" & Environment.SystemDirectory.ToLower & "" Then
                pathfriend = pathfriend.Replace("", "")
                pathfriend = Trim(Regex.Split(pathfriend, "")(1))
            ElseIf pathfriend.StartsWith("" & Environment.SystemDirectory.Remove(0, 1).ToLower & "") AndAlso pathfriend <> "" & Environment.SystemDirectory.Remove(0, 1).ToLower & "" Then
                pathfriend = pathfriend.Replace("", "")
                pathfriend = Trim(Regex.Split(pathfriend, "")(1))
            Else
                Return ""
            End If
            ' Only the text before the first comma is kept, which drops trailing arguments.
            path = Trim(pathfriend.Split(","c)(0))
            ' Split on the double quote takes index 1, the text between the first pair of quotes.
            If path.StartsWith("") AndAlso path.EndsWith("") Then path = path.Split(""""c)(1)
            ' Prefixes the first character of GetSystemDriveRoot, the drive letter, such as 'C'
            ' from "C:\".
            If path.StartsWith("") Then path = GetSystemDriveRoot()(0) & path
            If InStr(path, "") = 0 Then path &= ""
            Return path
        Catch ex As Exception
            ErrorLogger.LogError(ex)
        End Try
        Return ""
    End Function

    Public Function IsProtectedPath(ByVal text As String) As Boolean
        Dim fileName As String
        Dim partCount As Byte
        Try
            If text = "" Then Return False
            If InStr(text, "") > 0 Then text = Environment.ExpandEnvironmentVariables(text)
            If InStr(text, "") > 0 Then text = text.Replace("", "")
            ' A ResolvePath failure is logged here with the caught exception, and checking then
            ' goes on with the current text.
            If InStr(text.ToLower, "") > 0 Then
                Try
                    text = ResolvePath(text)
                    If text = "" Then Return Not MatchesEnvironmentVariable(text)
                    If Trim(Regex.Match(text, pattern).ToString) <> "" Then Return Not IsPath(text)
                Catch ex As Exception
                    ErrorLogger.LogException(ex, True)
                End Try
            End If
            ' Anything but exactly two pieces from the split is rejected.
            If Regex.Split(text, "").Length <> 2 Then Return False
            ' Very short text, such as the three-character "C:\", is never flagged.
            If text.Length <= 3 Then Return False
            If IsPath(text) Then Return False
            fileName = Trim(Regex.Match(text, pattern).ToString)
            If IsPath(fileName) Then Return False
            Try
                ' Counts dot-separated pieces, so "a.b.exe" gives 3. More than 255 pieces
                ' overflows CByte, and the catch below sends control on to the fallback block.
                partCount = CByte(text.Split("."c).Length)
                If partCount > 1 Then
                    If InStr(Trim(text.Split("."c)(partCount - 1)), "") <> 0 Then Return False
                    If InStr(fileName, "") > 0 Then
                        fileName = Regex.Split(fileName, "")(0)
                        fileName = Trim(Regex.Match(fileName, pattern).ToString)
                    End If
                    If InStr(fileName, "") > 0 Then
                        fileName = Regex.Split(fileName, "")(0)
                        fileName = Trim(Regex.Match(fileName, pattern).ToString)
                    End If
                    ' When the name without its extension fails to match the pattern, the
                    ' extension is removed and the pattern applied again.
                    If InStr(IO.Path.GetFileNameWithoutExtension(fileName), "") > 0 Then
                        If Trim(Regex.Match("" & IO.Path.GetFileNameWithoutExtension(fileName), pattern).ToString).ToLower <> "" & IO.Path.GetFileNameWithoutExtension(fileName).ToLower Then
                            fileName = Trim(Regex.Match(fileName.Replace(IO.Path.GetExtension(fileName), ""), pattern).ToString)
                        End If
                    End If
                    If fileName = "" Then Return False
                    Return Not IsPath(fileName)
                End If
            Catch ex As Exception
                ErrorLogger.LogException(ex, True)
            End Try
            ' Fallback for text without a dot: it cuts at the split and at the first semicolon
            ' before the existence test.
            Try
                If Not Regex.IsMatch(text, "") Then Return False
                If Not text.EndsWith("") AndAlso IO.Path.HasExtension(text) Then Return False
                If InStr(text, "") <> 0 Then Return False
                text = Regex.Split(text, "")(0)
                text = text.Split(";"c)(0)
                Return Not IsPath(text)
            Catch
                Return False
            End Try
        Catch
            Return False
        End Try
    End Function
#Region "Resolve-Exist path"
    ''' <summary>
    ''' Text shorter than two characters is rejected. Text whose second character is ':' must exist
    ''' as a file or directory. Any other text counts as a path without touching the disk, so
    ''' "notepad.exe" gives True but a missing "C:\x.exe" gives False. An exception is logged and
    ''' yields False.
    ''' </summary>
    Private Function IsPath(ByVal path As String) As Boolean
        Dim result As Boolean
        Try
            If String.IsNullOrEmpty(path) Then GoTo bad
            If path.Length < 2 Then GoTo bad
            If path(1) = ":" Then GoTo drv
            GoTo ipr
drv:
            If IO.File.Exists(path) Then GoTo ipr
            If IO.Directory.Exists(path) Then GoTo ipr
            GoTo bad
ipr:
            result = True
            GoTo dobreexit
        Catch ex As Exception
            ErrorLogger.LogError(ex)
        End Try
bad:
        Return False
dobreexit:
        Return result
    End Function
    ''' <summary>
    ''' If several variable names match the literal, the last one wins.
    ''' </summary>
    Public Function MatchesEnvironmentVariable(ByVal destpath As String) As Boolean
        Dim strEnvVar As String = ""
        For Each dictionaryEnvVar As System.Collections.DictionaryEntry In Environment.GetEnvironmentVariables
            If dictionaryEnvVar.Key.ToString.ToLower = "" Then
                strEnvVar = CType(dictionaryEnvVar.Value, String)
            End If
        Next dictionaryEnvVar
        ' Each semicolon entry gets destpath appended, with the literal inserted when the entry
        ' lacks that ending. Because of IsPath, an entry that is not drive-qualified counts as a
        ' match without any disk check.
        Dim a() As String = strEnvVar.Split(";".ToCharArray())
        For Each s As String In a
            Dim subpath As String
            If Not s.EndsWith("") Then
                subpath = s + "" + destpath
            Else
                subpath = s + destpath
            End If
            If IsPath(subpath) Then Return True
        Next
        Return False
    End Function
#End Region
    ''' <summary>
    ''' Takes the parent of the parent of the system directory, so "C:\Windows\System32" gives
    ''' "C:\Windows" and then "C:\".
    ''' </summary>
    Private Function GetSystemDriveRoot() As String
        Return IO.Directory.GetParent(IO.Directory.GetParent(Environment.SystemDirectory).ToString).ToString
    End Function
End Module
