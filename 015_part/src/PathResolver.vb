' Turns a command-line string into the path of an existing file or directory, returning an empty
' string on every failure. ResolveExecutablePath is the entry point: it expands environment
' variables, trims one trailing character, lower-cases the text through NormalizeSystemPath and
' returns it at once if PathExists accepts it. Otherwise it strips a recognised prefix with
' AlternativeCommandLine, takes a match of mRegexTemplateDirectory, or searches each directory of
' a semicolon-separated environment variable through FindInPath. The module-level SShortPath field
' is shared by every caller.
Imports System.IO
Imports System.Text.RegularExpressions

Module PathResolver

#Region "Variables"
    ''' <summary>
    ''' Pattern produced by Module1.Decode when the module loads; ResolveExecutablePath uses it with
    ''' Regex.Match to pull a path out of a command line.
    ''' </summary>
    Private mRegexTemplateDirectory As String = Module1.Decode("ef1d86ba158d3240bc3120889e8c3b3d12", 16)
    ''' <summary>
    ''' Holds the last regex match made by ResolveExecutablePath; it is module-level, so concurrent
    ''' callers overwrite each other's value.
    ''' </summary>
    Private SShortPath As String
#End Region

#Region "Command Line Methods"

    ''' <summary>
    ''' Each branch needs the text to start with a marker but not equal it, some markers being built
    ''' from Environment.SystemDirectory with or without its first character. The part after the
    ''' first split on that marker is kept. Unmatched input returns empty, and any exception, such
    ''' as a split with no second element, is swallowed and also gives empty.
    ''' </summary>
    Private Function AlternativeCommandLine(ByVal ACommandLine As String) As String
        Dim _CommandLineTmpResult As String
        Try
            If ACommandLine = "" Then
                Return ""
            End If
            ' Lower-casing here lets the StartsWith tests match the lowered system directory
            ' strings regardless of the caller's casing.
            ACommandLine = ACommandLine.ToLower
            If InStr(ACommandLine, Module1.Decode("", 0), CompareMethod.Binary) = 0 AndAlso ACommandLine.StartsWith(Module1.Decode("", 0)) AndAlso ACommandLine <> Module1.Decode("", 0) Then
                ACommandLine = Trim(Regex.Split(ACommandLine, Module1.Decode("", 0))(1))
            ElseIf ACommandLine.StartsWith(Module1.Decode("", 0)) AndAlso ACommandLine <> Module1.Decode("", 0) Then
                ACommandLine = Trim(Regex.Split(ACommandLine, Module1.Decode("", 0))(1))
            ElseIf ACommandLine.StartsWith(Module1.Decode("", 0)) AndAlso ACommandLine <> Module1.Decode("", 0) Then
                ACommandLine = ACommandLine.Replace(Module1.Decode("", 0), "")
                ACommandLine = Trim(Regex.Split(ACommandLine, Module1.Decode("", 0))(1))
            ElseIf ACommandLine.StartsWith(Environment.SystemDirectory.ToLower + Module1.Decode("", 0)) AndAlso ACommandLine <> Environment.SystemDirectory.ToLower + Module1.Decode("", 0) Then
                ACommandLine = Trim(Regex.Split(ACommandLine, Module1.Decode("", 0))(1))
            ElseIf ACommandLine.StartsWith(Environment.SystemDirectory.Remove(0, 1).ToLower + Module1.Decode("", 0)) AndAlso ACommandLine <> Environment.SystemDirectory.Remove(0, 1).ToLower + Module1.Decode("", 0) Then
                ACommandLine = Trim(Regex.Split(ACommandLine, Module1.Decode("", 0))(1))
            ElseIf ACommandLine.StartsWith(Module1.Decode("", 0) + Environment.SystemDirectory.ToLower + Module1.Decode("", 0)) AndAlso ACommandLine <> Module1.Decode("", 0) + Environment.SystemDirectory.ToLower + Module1.Decode("", 0) Then
                ACommandLine = ACommandLine.Replace(Module1.Decode("", 0), "")
                ACommandLine = Trim(Regex.Split(ACommandLine, Module1.Decode("", 0))(1))
            ElseIf ACommandLine.StartsWith(Module1.Decode("", 0) + Environment.SystemDirectory.Remove(0, 1).ToLower + Module1.Decode("", 0)) AndAlso ACommandLine <> Module1.Decode("", 0) + Environment.SystemDirectory.Remove(0, 1).ToLower + Module1.Decode("", 0) Then
                ACommandLine = ACommandLine.Replace(Module1.Decode("", 0), "")
                ACommandLine = Trim(Regex.Split(ACommandLine, Module1.Decode("", 0))(1))
            Else
                Return ""
            End If
            ' Only the first comma-separated piece survives; if it carries the marker at both
            ' ends, the text between the first two double quotes is taken.
            _CommandLineTmpResult = Trim(ACommandLine.Split(","c)(0))
            If _CommandLineTmpResult.StartsWith(Module1.Decode("", 0)) AndAlso _CommandLineTmpResult.EndsWith(Module1.Decode("", 0)) Then
                _CommandLineTmpResult = _CommandLineTmpResult.Split(""""c)(1)
            End If
            If _CommandLineTmpResult.StartsWith(Module1.Decode("", 0)) Then
                ' Prepends only the first character of GetSystemDriveRoot, so a root of C:\
                ' contributes just C.
                _CommandLineTmpResult = CStr(GetSystemDriveRoot()(0)) + _CommandLineTmpResult
            End If
            If InStr(_CommandLineTmpResult, Module1.Decode("", 0), CompareMethod.Binary) = 0 Then
                _CommandLineTmpResult += Module1.Decode("", 0)
            End If
            Return _CommandLineTmpResult
        Catch
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Returns an existing path derived from the command line, or empty. Expansion and
    ''' normalisation run before the first PathExists check, so a plain existing path comes back
    ''' lower-cased.
    ''' </summary>
    Public Function ResolveExecutablePath(ByVal ACommandLine As String) As String
        Dim _Result As String
        If ACommandLine = "" Then
            Return ""
        End If
        If InStr(ACommandLine, Module1.Decode("ef1bb97d6abd83b834fc13a0e9afcb3665", 18), CompareMethod.Binary) > 0 Then
            ACommandLine = Environment.ExpandEnvironmentVariables(ACommandLine)
        End If
        If InStr(ACommandLine, Module1.Decode("ef8580eeffd8c88fb84c519ded02d47bfb", 18), CompareMethod.Binary) > 0 Then
            ACommandLine = ACommandLine.Replace(Module1.Decode("ef8c035d9afe2d1c", 18), Module1.Decode("ef8c035d9afe2d1c", 18))
        End If
        If ACommandLine.EndsWith(Module1.Decode("ef0b9f41db10611eb15701a905831a081a", 18)) Then
            ' Drops exactly one trailing character.
            ACommandLine = ACommandLine.Remove(ACommandLine.Length - 1, 1)
        End If
        ACommandLine = NormalizeSystemPath(ACommandLine)
        If PathExists(ACommandLine) Then
            Return ACommandLine
        End If

        ' The Try covers only this branch; an exception inside it falls through to the generic
        ' checks below instead of returning.
        Try
            If InStr(ACommandLine.ToLower, Module1.Decode("ef388bcf13", 18), CompareMethod.Binary) > 0 Then
                ACommandLine = AlternativeCommandLine(ACommandLine)
                If ACommandLine = "" Then
                    _Result = ACommandLine
                ElseIf Trim(Regex.Match(ACommandLine, mRegexTemplateDirectory).ToString) <> "" Then
                    _Result = ACommandLine
                Else
                    _Result = FindInPath(ACommandLine)
                End If
                Return _Result
            End If
        Catch
        End Try

        ' Texts of three characters or fewer, such as a drive root like c:\, are rejected before
        ' any pattern work.
        If ACommandLine.Length <= 3 Then
            Return ""
        End If
        If ACommandLine.EndsWith(Module1.Decode("", 18)) Then
            If Not Regex.IsMatch(ACommandLine, Module1.Decode("", 18)) Then
                Return ""
            End If
            If Not ACommandLine.EndsWith(Module1.Decode("", 18)) AndAlso Path.HasExtension(ACommandLine) Then
                Return ""
            End If
            ' Keeps everything before the first semicolon, so a list of entries yields only its
            ' first.
            ACommandLine = ACommandLine.Split(";"c)(0)
            Return ACommandLine
        End If
        SShortPath = Trim(Regex.Match(ACommandLine, mRegexTemplateDirectory).ToString)
        ' Matches shorter than four characters are ignored, which sends the text on to FindInPath.
        If SShortPath <> "" AndAlso SShortPath.Length > 3 Then
            Return SShortPath
        End If
        Return FindInPath(ACommandLine)
    End Function

    ''' <summary>
    ''' Joins the name onto each semicolon-separated entry of one environment variable and returns
    ''' the first candidate PathExists accepts, in list order. If the variable is absent, the split
    ''' yields a single empty entry.
    ''' </summary>
    Public Function FindInPath(ByVal ACommandLine As String) As String
        Dim _CommandLineTmpVal1 As String
        Dim _CommandLineTmpDirectory As String
        Dim _CommandLineTmpResult As String
        Dim _ResultLine() As String
        Dim _CommandLineTmpIndex As Integer
        _CommandLineTmpVal1 = ""
        Dim Shv As DictionaryEntry
        ' Determine environment variable value by name
        For Each Shv In Environment.GetEnvironmentVariables
            ' Keys are compared lower-cased; if several keys match, the last one enumerated
            ' supplies the value.
            If Shv.Key.ToString.ToLower = Module1.Decode("ef7b9b3429", 9) Then
                _CommandLineTmpVal1 = CStr(Shv.Value)
            End If
        Next
        _ResultLine = _CommandLineTmpVal1.Split(";"c)
        For _CommandLineTmpIndex = 0 To _ResultLine.Length - 1
            _CommandLineTmpDirectory = _ResultLine(_CommandLineTmpIndex)
            ' Entries that already end with the separator are joined directly, so it is not
            ' doubled.
            If _CommandLineTmpDirectory.EndsWith(Module1.Decode("", 9)) Then
                _CommandLineTmpResult = _CommandLineTmpDirectory + ACommandLine
            Else
                _CommandLineTmpResult = _CommandLineTmpDirectory + Module1.Decode("ef6639c10a", 9) + ACommandLine
            End If
            If PathExists(_CommandLineTmpResult) Then
                Return _CommandLineTmpResult
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Parent of the parent of the system directory: C:\Windows\System32 gives C:\Windows and then
    ''' C:\.
    ''' </summary>
    Private Function GetSystemDriveRoot() As String
        Return Directory.GetParent(Directory.GetParent(Environment.SystemDirectory.ToString).ToString).ToString
    End Function

    ''' <summary>
    ''' Lower-cases the text and may rewrite a fragment that starts with the system directory; empty
    ''' input stays empty.
    ''' </summary>
    Private Function NormalizeSystemPath(ByVal ACommandLine As String) As String
        If ACommandLine = "" Then
            Return ""
        End If
        ACommandLine = ACommandLine.ToLower
        If InStr(ACommandLine, Environment.SystemDirectory.ToLower + Module1.Decode("", 15), CompareMethod.Binary) > 0 Then
            If InStr(ACommandLine, Environment.SystemDirectory.ToLower + Module1.Decode("", 15), CompareMethod.Binary) = 0 Then
                ACommandLine = ACommandLine.ToLower.Replace(Environment.SystemDirectory.ToLower + Module1.Decode("", 15), Environment.SystemDirectory.ToLower + Module1.Decode("", 15))
            End If
        End If
        Return ACommandLine
    End Function

#End Region

#Region "File Checker"

    ''' <summary>
    ''' True when the text names an existing file or an existing directory; any exception from the
    ''' checks gives False.
    ''' </summary>
    Public Function PathExists(ByVal AFilePath As String) As Boolean
        Try
            If Not File.Exists(AFilePath) AndAlso Not Directory.Exists(AFilePath) Then
                Return False
            Else
                Return True
            End If
        Catch
            Return False
        End Try
    End Function

#End Region

End Module
