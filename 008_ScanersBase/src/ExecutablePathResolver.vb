''' <summary>
''' Decides whether a path string, possibly carrying arguments, quotes or environment variables,
''' names a file that cannot be found. IsTargetPath is the entry point: it normalizes the text,
''' hands prefixed forms to GeneratePath, and falls back to IsInEnvironmentPaths when reduction
''' yields nothing. Every existence test goes through FileOrDirectoryExists, GetBase supplies the
''' system drive letter, and failures are logged through ErrorLogger.
''' </summary>
Module ExecutablePathResolver
    ''' <summary>
    ''' Regex pattern that IsTargetPath uses to pull the file part out of a longer string; it is
    ''' decoded once when the module is first used.
    ''' </summary>
    Private ReadOnly mExp As String = [Module].DecodeString("", 6)


#Region "DOSYA YOLU GELİYOR VE BİZ KULLANABİLİR HALE GETİRİYORUZ :)" 'Generate Path to Usable Function
    ''' <summary>
    ''' Returns the bare, lowercase path left after a recognized prefix is stripped, or an empty
    ''' string for empty input, an unrecognized form or any exception.
    ''' </summary>
    Private Function GeneratePath(ByVal _Path As String) As String
        Try
            If _Path <> "" Then
                _Path = _Path.ToLower
                ' Each branch tests a different leading form, including the system directory with
                ' and without its first character, and keeps the trimmed second piece of a split
                ' on the marker.
                If InStr(_Path, [Module].DecodeString("", 7)) = 0 AndAlso _Path.StartsWith([Module].DecodeString("", 7)) AndAlso _Path <> [Module].DecodeString("", 7) Then
                    _Path = Trim(System.Text.RegularExpressions.Regex.Split(_Path, [Module].DecodeString("", 7))(1))
                ElseIf _Path.StartsWith([Module].DecodeString("", 7)) AndAlso _Path <> [Module].DecodeString("", 7) Then
                    _Path = Trim(System.Text.RegularExpressions.Regex.Split(_Path, [Module].DecodeString("", 7))(1))
                ElseIf _Path.StartsWith([Module].DecodeString("", 7)) AndAlso _Path <> [Module].DecodeString("", 7) Then
                    _Path = _Path.Replace([Module].DecodeString("", 7), "")
                    _Path = Trim(System.Text.RegularExpressions.Regex.Split(_Path, [Module].DecodeString("", 7))(1))
                ElseIf _Path.StartsWith(System.Environment.SystemDirectory.ToLower & [Module].DecodeString("", 7)) AndAlso _Path <> System.Environment.SystemDirectory.ToLower & [Module].DecodeString("", 7) Then
                    _Path = Trim(System.Text.RegularExpressions.Regex.Split(_Path, [Module].DecodeString("", 7))(1))
                ElseIf _Path.StartsWith(System.Environment.SystemDirectory.Remove(0, 1).ToLower & [Module].DecodeString("", 7)) AndAlso _Path <> System.Environment.SystemDirectory.Remove(0, 1).ToLower & [Module].DecodeString("", 7) Then
                    _Path = Trim(System.Text.RegularExpressions.Regex.Split(_Path, [Module].DecodeString("", 7))(1))
                ElseIf _Path.StartsWith([Module].DecodeString("", 7) & System.Environment.SystemDirectory.ToLower & [Module].DecodeString("", 7)) AndAlso _Path <> [Module].DecodeString("", 7) & System.Environment.SystemDirectory.ToLower & [Module].DecodeString("", 7) Then
                    _Path = _Path.Replace([Module].DecodeString("", 7), "")
                    _Path = Trim(System.Text.RegularExpressions.Regex.Split(_Path, [Module].DecodeString("", 7))(1))
                ElseIf _Path.StartsWith([Module].DecodeString("", 7) & System.Environment.SystemDirectory.Remove(0, 1).ToLower & [Module].DecodeString("", 7)) AndAlso _Path <> [Module].DecodeString("", 7) & System.Environment.SystemDirectory.Remove(0, 1).ToLower & [Module].DecodeString("", 7) Then
                    _Path = _Path.Replace([Module].DecodeString("", 7), "")
                    _Path = Trim(System.Text.RegularExpressions.Regex.Split(_Path, [Module].DecodeString("", 7))(1))
                Else
                    Return ""
                End If
                ' Anything after the first comma, such as an argument list, is discarded.
                Dim mPath1 As String = Trim(_Path.Split(","c)(0))
                If mPath1.StartsWith([Module].DecodeString("", 7)) AndAlso mPath1.EndsWith([Module].DecodeString("", 7)) Then
                    ' The value is cut to the text between its first two double quotes; with no
                    ' quote, index 1 throws and the method returns an empty string.
                    mPath1 = mPath1.Split(""""c)(1)
                End If
                If mPath1.StartsWith([Module].DecodeString("", 7)) Then
                    ' GetBase()(0) is the first character of the system root, so with a system
                    ' directory of C:\Windows\System32 the path gains a leading C.
                    mPath1 = GetBase()(0) & mPath1
                End If
                If InStr(mPath1, [Module].DecodeString("Hł;S']R<=!", 7)) = 0 Then
                    mPath1 &= [Module].DecodeString("", 7)
                End If
                Return mPath1
            End If
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
        Return ""
    End Function


#End Region

#Region "DOSYA YOLU VAR MI KONTROL EDİYOR :)" 'Windows işlemleri Dosya Kontrolleri Vs...
    ''' <summary>
    ''' Returns True when the text appears to name a missing file or directory, and False for empty
    ''' input, existing items, unhandled shapes and uncaught exceptions.
    ''' </summary>
    Public Function IsTargetPath(ByVal CheckPath As String) As Boolean
        Try
            If CheckPath = "" Then
                Return False
            End If
            If InStr(CheckPath, [Module].DecodeString("", 1)) > 0 Then
                CheckPath = System.Environment.ExpandEnvironmentVariables(CheckPath)
            End If
            If InStr(CheckPath, [Module].DecodeString("", 1)) > 0 Then
                CheckPath = CheckPath.Replace([Module].DecodeString("", 1), [Module].DecodeString("", 1))
            End If
            If InStr(CheckPath.ToLower, [Module].DecodeString("", 1)) > 0 Then
                Try
                    Dim generated As String = GeneratePath(CheckPath)
                    If generated = "" Then
                        ' When reduction fails, the text before the first comma is looked up along
                        ' PATH; not finding it there counts as missing.
                        Return Not IsInEnvironmentPaths(Trim(CheckPath.Split(","c)(0)))
                    End If
                    CheckPath = generated
                    If Trim(System.Text.RegularExpressions.Regex.Match(CheckPath, mExp).ToString) <> "" Then
                        Return Not FileOrDirectoryExists(CheckPath)
                    End If
                Catch ex As Exception
                    ErrorLogger.a(ex, True)
                End Try
            End If
            ' Only text that splits into exactly two pieces on the marker and is longer than three
            ' characters gets the file checks; anything else returns False.
            If System.Text.RegularExpressions.Regex.Split(CheckPath, [Module].DecodeString("", 1)).Length = 2 AndAlso CheckPath.Length > 3 Then
                If FileOrDirectoryExists(CheckPath) Then
                    Return False
                End If
                Dim mFile As String = Trim(System.Text.RegularExpressions.Regex.Match(CheckPath, mExp).ToString)
                If FileOrDirectoryExists(mFile) Then
                    Return False
                End If
                Try
                    ' CByte throws OverflowException when the text has more than 255 dot-separated
                    ' pieces; the catch below logs it and the final Try block then decides.
                    Dim partCount As Byte = CByte(CheckPath.Split("."c).Length)
                    If partCount > 1 Then
                        If InStr(Trim(CheckPath.Split("."c)(partCount - 1)), [Module].DecodeString("", 1)) = 0 Then
                            If InStr(mFile, [Module].DecodeString("", 1)) > 0 Then
                                mFile = System.Text.RegularExpressions.Regex.Split(mFile, [Module].DecodeString("", 1))(0)
                                mFile = Trim(System.Text.RegularExpressions.Regex.Match(mFile, mExp).ToString)
                            End If
                            If InStr(mFile, [Module].DecodeString("", 1)) > 0 Then
                                mFile = System.Text.RegularExpressions.Regex.Split(mFile, [Module].DecodeString("", 1))(0)
                                mFile = Trim(System.Text.RegularExpressions.Regex.Match(mFile, mExp).ToString)
                            End If
                            ' If the name without extension still holds the marker, the extension
                            ' is removed and the pattern re-applied to narrow mFile further.
                            If InStr(System.IO.Path.GetFileNameWithoutExtension(mFile), [Module].DecodeString("", 1)) > 0 AndAlso Trim(System.Text.RegularExpressions.Regex.Match([Module].DecodeString("", 1) & System.IO.Path.GetFileNameWithoutExtension(mFile), mExp).ToString).ToLower <> [Module].DecodeString("", 1) & System.IO.Path.GetFileNameWithoutExtension(mFile).ToLower Then
                                mFile = Trim(System.Text.RegularExpressions.Regex.Match(mFile.Replace(System.IO.Path.GetExtension(mFile), ""), mExp).ToString)
                            End If
                            If mFile <> "" Then
                                If FileOrDirectoryExists(mFile) Then
                                    Return False
                                End If
                                Return True
                            End If
                        End If
                        Return False
                    End If
                Catch ex As Exception
                    ErrorLogger.a(ex, True)
                End Try
                Try
                    ' Reached when the text has no dot or the dot branch threw; text is cut at the
                    ' marker and first semicolon before the existence test.
                    If System.Text.RegularExpressions.Regex.IsMatch(CheckPath, [Module].DecodeString("", 1)) Then
                        If Not CheckPath.EndsWith([Module].DecodeString("", 1)) AndAlso System.IO.Path.HasExtension(CheckPath) Then
                            Return False
                        End If
                        If InStr(CheckPath, [Module].DecodeString("", 1)) = 0 Then
                            CheckPath = System.Text.RegularExpressions.Regex.Split(CheckPath, [Module].DecodeString("", 1))(0)
                            CheckPath = CheckPath.Split(";"c)(0)
                            If FileOrDirectoryExists(CheckPath) Then
                                Return False
                            End If
                            Return True
                        End If
                    End If
                    Return False
                Catch
                    Return False
                End Try
            Else
                Return False
            End If
        Catch
            Return False
        End Try
    End Function
#End Region

#Region "FİLE EXISTS" 'Dosya Var mı Kontrol Ediyoruz
    ''' <summary>
    ''' Reports whether a path exists, checking the disk only for drive-letter paths; null, empty or
    ''' one-character input gives False.
    ''' </summary>
    Private Function FileOrDirectoryExists(ByVal _FilePath As String) As Boolean
        Try
            If String.IsNullOrEmpty(_FilePath) Then
                Return False
            End If
            If _FilePath.Length >= 2 Then
                If _FilePath(1) = ":"c Then
                    If IO.File.Exists(_FilePath) OrElse IO.Directory.Exists(_FilePath) Then
                        Return True
                    End If
                Else
                    ' Any string of two or more characters whose second character is not a colon,
                    ' such as a UNC or relative path, counts as existing without touching the
                    ' disk.
                    Return True
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
        Return False
    End Function
#End Region


#Region "FİLE EXISTS" 'Dosya Var mı Kontrol Ediyoruz

    ''' <summary>
    ''' Looks for the name in each PATH directory and returns True on the first hit by
    ''' FileOrDirectoryExists, False when none match or PATH is absent.
    ''' </summary>
    Public Function IsInEnvironmentPaths(ByVal _FileName As String) As Boolean
        Dim _SearchValue As String = ""
        Dim _EnvDic As System.Collections.IDictionary = System.Environment.GetEnvironmentVariables()
        For Each _EnvEntry As DictionaryEntry In _EnvDic
            If _EnvEntry.Key.ToString.ToLower = "path" Then
                _SearchValue = CStr(_EnvEntry.Value)
            End If
        Next
        For Each _EnvArg As String In _SearchValue.Split(";"c)
            Dim _TargetFile As String
            ' A separator is inserted only when the entry lacks a trailing backslash, so C:\Tools\
            ' and C:\Tools both yield C:\Tools\name.
            If _EnvArg.EndsWith("\") = True Then
                _TargetFile = _EnvArg & _FileName
            Else
                _TargetFile = _EnvArg & "\" & _FileName
            End If
            If FileOrDirectoryExists(_TargetFile) Then
                Return True
            End If
        Next
        Return False
    End Function

#End Region

    ''' <summary>
    ''' Goes up two levels from the system directory: C:\Windows\System32 gives C:\Windows and then
    ''' C:\, whose first character callers use as the drive letter.
    ''' </summary>
    Private Function GetBase() As String
        GetBase = IO.Directory.GetParent(IO.Directory.GetParent(System.Environment.SystemDirectory).ToString).ToString
    End Function
End Module
