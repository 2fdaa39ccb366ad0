' Audits keys under HKEY_CLASSES_ROOT by reading each key's default value and reporting values
' that are empty, that point to a class ID or key that cannot be opened, or that SystemPathChecker
' flags as a protected path. InternalProc starts _DoFileAssocs, which makes three passes over the
' subkeys of one root key: a file-association pass, a protocol pass and a software pass. Each pass
' opens a section with StartRoot for every subkey and hands it to a recursive walker, which calls
' its per-key checker on every descendant, depth first. Findings go out through AddPropertyX. An
' AbortException is always rethrown, while other exceptions are mostly logged through
' ErrorLogger.OutputError so the walk goes on.
Imports Microsoft.Win32
Imports System.IO

Public Class RegistryScanner
    Inherits ScanBase

    ''' <summary>
    ''' Returns True when the class ID can be opened under the "CLSID\" branch or by one of the
    ''' other paths built here. Returns False when none can be opened.
    ''' </summary>
    Private Shared Function _CLSIDExists(ByVal aCLSID As String) As Boolean

        Dim result As Boolean = False

        Try
            ' This guard returns True before any registry access, so callers treat a matching
            ' value as existing and report nothing for it.
            If String.Equals(aCLSID, "") Then
                Return True
            End If

            ' OpenSubKey returns Nothing for a missing key rather than throwing, so the If/ElseIf
            ' chain tests existence without a handler per lookup.
            If Registry.ClassesRoot.OpenSubKey("CLSID\" & aCLSID) IsNot Nothing Then
                result = True
            ElseIf Registry.ClassesRoot.OpenSubKey("" & aCLSID) IsNot Nothing Then
                result = True
            ElseIf Registry.ClassesRoot.OpenSubKey("" & aCLSID) IsNot Nothing Then
                result = True
            Else
                Return False
            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ' Any other failure is logged and result stays False, so a lookup error makes callers
            ' report the class ID as missing.
            ErrorLogger.OutputError(ex)
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Runs the three passes in a fixed order over the same root. A pass ends early only through an
    ''' exception escaping its loop, which is logged before the next pass starts.
    ''' </summary>
    Private Sub _DoFileAssocs()

        ' The section heading is opened before the root key is touched, so it appears even when
        ' the key cannot be opened.
        StartRoot("File Associations")
        PR()

        Try
            Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey("")
            ' Exit Sub leaves the whole routine, so a root that cannot be opened here also skips
            ' the protocol and software passes below.
            If key Is Nothing Then
                Exit Sub
            End If
            For Each CurrentKeyName In key.GetSubKeyNames()
                StartRoot("" & CurrentKeyName)
                PR()
                ' The per-subkey Try lets one failing subkey be logged while its siblings are
                ' still scanned.
                Try
                    ' The subkey name is passed twice: as the label that stays fixed through the
                    ' recursion, and as the start of the path that grows with each level.
                    _ScanFileAssocKeys(CurrentKeyName, "" & CurrentKeyName)
                    PR()
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.OutputError(ex)
                End Try
            Next
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.OutputError(ex)
        End Try

        ' The second pass reopens the root and walks the same subkey names with the protocol
        ' checks, each under a new StartRoot section.
        Try
            Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey("")
            If key Is Nothing Then
                Exit Sub
            End If
            For Each CurrentKeyName In key.GetSubKeyNames()
                StartRoot("" & CurrentKeyName)
                PR()
                Try
                    _ScanProtocolKeys("" & CurrentKeyName)
                    PR()
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.OutputError(ex)
                End Try
            Next
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.OutputError(ex)
        End Try

        ' The third pass repeats the walk with the software checks. It is the last pass, so an
        ' Exit Sub here skips nothing further.
        Try
            Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey("")
            If key Is Nothing Then
                Exit Sub
            End If
            For Each CurrentKeyName In key.GetSubKeyNames()
                StartRoot("" & CurrentKeyName)
                PR()
                Try
                    _CheckSoftwareKeys("" & CurrentKeyName)
                    PR()
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.OutputError(ex)
                End Try
            Next
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.OutputError(ex)
        End Try

    End Sub

#Region "File Associations"

    ''' <summary>
    ''' Checks one key against a series of suffix rules. Each If is independent, so a key name that
    ''' matches several suffixes is checked by each matching block, and every block reopens the key
    ''' read-only.
    ''' </summary>
    Private Sub _ScanFileAssoc(ByVal aName As String, ByVal aFullKeyName As String)

        Dim vValue As String

        Try

            ' ToLower makes the suffix match case-insensitive. The suffixes have to be written in
            ' lower case for this test to match.
            If aFullKeyName.ToLower.EndsWith("") Then
                ' An empty default value is reported before the key is opened here, and that
                ' report uses the full path rather than the label.
                If HasEmptyDefaultValue(Registry.ClassesRoot, aFullKeyName) Then
                    AddPropertyX("", aFullKeyName, "", "", "", "")
                End If
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(aFullKeyName, False)
                    ' Exit Sub inside any block ends the whole method, so a key that cannot be
                    ' opened skips every later block, not just this one.
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    vValue = CStr(key.GetValue("", ""))
                    If vValue <> "" Then
                        ' Values that pass the start and end test are treated as class IDs and are
                        ' reported only when _CLSIDExists finds none of its paths. In this first
                        ' block the report uses the top-level label passed down from
                        ' _DoFileAssocs.
                        If vValue.StartsWith("") AndAlso vValue.EndsWith("") Then
                            If Not _CLSIDExists(vValue) Then
                                AddPropertyX("", "" & aName, "", vValue, "", "")
                            End If
                        ElseIf SystemPathChecker.IsProtectedPath(vValue) Then
                            AddPropertyX("", "" & aName, "", vValue, "", "")
                        End If
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.OutputError(ex)
                End Try
            End If

            ' This block reports an empty value directly. In all other cases it reports under the
            ' full key path, not the label.
            If aFullKeyName.ToLower.EndsWith("") Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(aFullKeyName, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    vValue = CStr(key.GetValue("", ""))
                    If vValue = "" Then
                        AddPropertyX("", aFullKeyName, "", "", "", "")
                    ElseIf vValue.StartsWith("") AndAlso vValue.EndsWith("") Then
                        If Not _CLSIDExists(vValue) Then
                            AddPropertyX("", aFullKeyName, "", vValue, "", "")
                        End If
                    Else
                        Try
                            ' Any other value is taken as the name of another key under
                            ' HKEY_CLASSES_ROOT and reported when that key cannot be opened. It
                            ' has its own handler, so a malformed name is logged without
                            ' abandoning the block.
                            If Registry.ClassesRoot.OpenSubKey(vValue, False) Is Nothing Then
                                AddPropertyX("", aFullKeyName, "", vValue, "", "")
                            End If
                        Catch ex As AbortException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.OutputError(ex)
                        End Try
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.OutputError(ex)
                End Try
            End If

            If aFullKeyName.ToLower.EndsWith("") Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(aFullKeyName, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    vValue = CStr(key.GetValue("", ""))
                    If vValue = "" Then
                        AddPropertyX("", aFullKeyName, "", "", "", "")
                    ElseIf vValue.StartsWith("") AndAlso vValue.EndsWith("") Then
                        If Not _CLSIDExists(vValue) Then
                            AddPropertyX("", aFullKeyName, "", vValue, "", "")
                        End If
                    Else
                        Try
                            If Registry.ClassesRoot.OpenSubKey(vValue, False) Is Nothing Then
                                AddPropertyX("", aFullKeyName, "", vValue, "", "")
                            End If
                        Catch ex As AbortException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.OutputError(ex)
                        End Try
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.OutputError(ex)
                End Try
            End If

            ' Here an empty value is reported with localized text. A class-ID-shaped value is
            ' checked, but other values are not tested at all.
            If aFullKeyName.ToLower.EndsWith("") Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(aFullKeyName, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    vValue = CStr(key.GetValue("", ""))
                    If vValue = "" Then
                        AddPropertyX("", aFullKeyName, "", "", Localizator.SG.Get(2209, Localizator.SG.Get(2209, "", New Object() {}), New Object() {}), "")
                    ElseIf vValue.StartsWith("") AndAlso vValue.EndsWith("") Then
                        If Not _CLSIDExists(vValue) Then
                            AddPropertyX("", aFullKeyName, "", vValue, "", "")
                        End If
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.OutputError(ex)
                End Try
            End If

            ' This block and the next two do no class-ID test. They report an empty value, or a
            ' value that SystemPathChecker flags as protected, each with its own localized
            ' message.
            If aFullKeyName.ToLower.EndsWith("") Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(aFullKeyName, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    vValue = CStr(key.GetValue("", ""))
                    If vValue = "" Then
                        AddPropertyX("", aFullKeyName, "", "", Localizator.SG.Get(2210, "", New Object() {}), "")
                    ElseIf SystemPathChecker.IsProtectedPath(vValue) Then
                        AddPropertyX("", aFullKeyName, "", vValue, Localizator.SG.Get(2211, "", New Object() {}), "")
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.OutputError(ex)
                End Try
            End If

            If aFullKeyName.ToLower.EndsWith("") Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(aFullKeyName, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    vValue = CStr(key.GetValue("", ""))
                    If vValue = "" Then
                        AddPropertyX("", aFullKeyName, "", "", Localizator.SG.Get(2212, "", New Object() {}), "")
                    ElseIf SystemPathChecker.IsProtectedPath(vValue) Then
                        AddPropertyX("", aFullKeyName, "", vValue, "", "")
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.OutputError(ex)
                End Try
            End If

            If aFullKeyName.ToLower.EndsWith("") Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(aFullKeyName, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    vValue = CStr(key.GetValue("", ""))
                    If vValue = "" Then
                        AddPropertyX("", aFullKeyName, "", "", Localizator.SG.Get(2213, "", New Object() {}), "")
                    ElseIf SystemPathChecker.IsProtectedPath(vValue) Then
                        AddPropertyX("", aFullKeyName, "", vValue, Localizator.SG.Get(2214, "", New Object() {}), "")
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.OutputError(ex)
                End Try
            End If

            ' An empty value or a missing class ID is reported here. Path-like values are not
            ' checked in this block.
            If aFullKeyName.ToLower.EndsWith("") Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(aFullKeyName, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    vValue = CStr(key.GetValue("", ""))
                    If vValue = "" Then
                        AddPropertyX("", aFullKeyName, "", "", Localizator.SG.Get(2215, "", New Object() {}), "")
                    ElseIf vValue.StartsWith("") AndAlso vValue.EndsWith("") Then
                        If Not _CLSIDExists(vValue) Then
                            AddPropertyX("", aFullKeyName, "", vValue, Localizator.SG.Get(2216, "", New Object() {}), "")
                        End If
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.OutputError(ex)
                End Try
            End If

            ' This last rule combines both tests: a class-ID-shaped value goes through
            ' _CLSIDExists, and any other value goes through SystemPathChecker. Both findings use
            ' the same message.
            If aFullKeyName.ToLower.EndsWith("") Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(aFullKeyName, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    vValue = CStr(key.GetValue("", ""))
                    If vValue = "" Then
                        AddPropertyX("", aFullKeyName, "", "", Localizator.SG.Get(2217, "", New Object() {}), "")
                    ElseIf vValue.StartsWith("") AndAlso vValue.EndsWith("") Then
                        If Not _CLSIDExists(vValue) Then
                            AddPropertyX("", aFullKeyName, "", vValue, Localizator.SG.Get(2218, Localizator.SG.Get(2218, "", New Object() {}), New Object() {}), "")
                        End If
                    ElseIf SystemPathChecker.IsProtectedPath(vValue) Then
                        AddPropertyX("", aFullKeyName, "", vValue, Localizator.SG.Get(2218, Localizator.SG.Get(2218, "", New Object() {}), New Object() {}), "")
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.OutputError(ex)
                End Try
            End If

        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.OutputError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Walks the tree depth first. For a root R with child A, which has child B, the order is:
    ''' check R+A, descend into R+A, check R+A+B, descend into R+A+B (nothing there), then move on
    ''' to R's next child.
    ''' </summary>
    Private Sub _ScanFileAssocKeys(ByVal aName As String, ByVal aFullKeyName As String)

        Try
            Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(aFullKeyName)
            If key Is Nothing Then
                Exit Sub
            End If
            ' GetSubKeyNames returns only the direct children. Deeper levels are reached through
            ' the recursive call below.
            For Each subKeyName As String In key.GetSubKeyNames()
                Try
                    ' Each child path is the parent path, a separator literal and the child name.
                    ' The label aName is passed on unchanged, so first-block findings at any depth
                    ' carry the top-level name.
                    _ScanFileAssoc(aName, aFullKeyName & "" & subKeyName)
                    ' The child's own check runs before its descendants are visited, and a failure
                    ' in either is logged inside this loop, so the next sibling is still visited.
                    _ScanFileAssocKeys(aName, aFullKeyName & "" & subKeyName)
                    PR()
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.OutputError(ex)
                End Try
            Next
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.OutputError(ex)
        End Try

    End Sub

#End Region

#Region "Protocols"

    ''' <summary>
    ''' Checks one protocol key under two suffix rules. Unlike the file-association handlers, the
    ''' inner handlers here catch every exception, AbortException included, and log it.
    ''' </summary>
    Private Sub _ScanProtocol(ByVal aFullKeyName As String)

        Dim vValue As String

        Try

            ' An empty default value is reported with localized text. Otherwise the value goes
            ' through the path trimming below before the protected-path test.
            If aFullKeyName.ToLower.EndsWith("") Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(aFullKeyName, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    vValue = CStr(key.GetValue("", ""))
                    If vValue = "" Then
                        AddPropertyX("", aFullKeyName, "", "", Localizator.SG.Get(2222, "", New Object() {}), "")
                    Else
                        ' When the last path segment is a single character, it is dropped before
                        ' the test. For example, "C:\Apps\viewer.exe\1" has file name "1" (length
                        ' 1), so the value becomes "C:\Apps\viewer.exe".
                        If Path.GetFileName(vValue).Length = 1 Then
                            vValue = Path.GetDirectoryName(vValue)
                        End If
                        If SystemPathChecker.IsProtectedPath(vValue) Then
                            AddPropertyX("", aFullKeyName, "", vValue, Localizator.SG.Get(2223, "", New Object() {}), "")
                        End If
                    End If
                Catch ex As Exception
                    ErrorLogger.OutputError(ex)
                End Try
            End If

            ' The second rule tests the value exactly as stored, with no trimming, and reports it
            ' when it is empty or a protected path.
            If aFullKeyName.ToLower.EndsWith("") Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(aFullKeyName, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    vValue = CStr(key.GetValue("", ""))
                    If vValue = "" Then
                        AddPropertyX("", aFullKeyName, "", "", Localizator.SG.Get(2224, "", New Object() {}), "")
                    ElseIf SystemPathChecker.IsProtectedPath(vValue) Then
                        AddPropertyX("", aFullKeyName, "", vValue, Localizator.SG.Get(2225, "", New Object() {}), "")
                    End If
                Catch ex As Exception
                    ErrorLogger.OutputError(ex)
                End Try
            End If

        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.OutputError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Recursive walker for the protocol pass, with the same visiting order as _ScanFileAssocKeys.
    ''' </summary>
    Private Sub _ScanProtocolKeys(ByVal aFullKeyName As String)

        Try
            Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(aFullKeyName, False)
            If key Is Nothing Then
                Exit Sub
            End If
            For Each subKeyName As String In key.GetSubKeyNames()
                ' This loop has no per-child handler, so an exception from one child ends the loop
                ' for its remaining siblings. The outer handler then logs the exception, or
                ' rethrows it when it is an AbortException.
                _ScanProtocol(aFullKeyName & "" & subKeyName)
                _ScanProtocolKeys(aFullKeyName & "" & subKeyName)
                PR()
            Next
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.OutputError(ex)
        End Try

    End Sub

#End Region

#Region "Software"

    ''' <summary>
    ''' Checks one key for the software pass under two suffix rules. As in _ScanProtocol, the inner
    ''' handlers log every exception, including AbortException.
    ''' </summary>
    Private Sub _CheckSoftware(ByVal aFullKeyName As String)

        Dim vValue As String

        Try

            ' An empty value is reported with localized text.
            If aFullKeyName.ToLower.EndsWith("") Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(aFullKeyName, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    vValue = CStr(key.GetValue("", ""))
                    If vValue = "" Then
                        AddPropertyX("", aFullKeyName, "", "", Localizator.SG.Get(2209, Localizator.SG.Get(2209, "", New Object() {}), New Object() {}), "")
                    ElseIf vValue.StartsWith("") AndAlso vValue.EndsWith("") Then
                        Try
                            ' A class-ID-shaped value is looked up here by joining a prefix to the
                            ' value, not through _CLSIDExists. It is reported when that single key
                            ' cannot be opened.
                            If Registry.ClassesRoot.OpenSubKey("" & vValue, False) Is Nothing Then
                                AddPropertyX("", aFullKeyName, "", vValue, Localizator.SG.Get(2219, "", New Object() {}), "")
                            End If
                        Catch ex As Exception
                            ErrorLogger.OutputError(ex)
                        End Try
                    End If
                Catch ex As Exception
                    ErrorLogger.OutputError(ex)
                End Try
            End If

            ' This second rule checks a class-ID-shaped value through _CLSIDExists, which also
            ' tries its other paths before reporting a value as missing.
            If aFullKeyName.ToLower.EndsWith("") Then
                Try
                    Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(aFullKeyName, False)
                    If key Is Nothing Then
                        Exit Sub
                    End If
                    vValue = CStr(key.GetValue("", ""))
                    If vValue = "" Then
                        AddPropertyX("", aFullKeyName, "", "", Localizator.SG.Get(2220, "", New Object() {}), "")
                    ElseIf vValue.StartsWith("") AndAlso vValue.EndsWith("") Then
                        If Not _CLSIDExists(vValue) Then
                            AddPropertyX("", aFullKeyName, "", vValue, Localizator.SG.Get(2221, "", New Object() {}), "")
                        End If
                    End If
                Catch ex As Exception
                    ErrorLogger.OutputError(ex)
                End Try
            End If

        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.OutputError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Recursive walker for the software pass, with the same visiting order as _ScanFileAssocKeys.
    ''' </summary>
    Private Sub _CheckSoftwareKeys(ByVal aFullKeyName As String)

        Try
            ' With no per-child handler, the inner Try catches the first failure and stops the
            ' sibling loop. The outer Try only sees exceptions that escape the inner one.
            Try
                Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(aFullKeyName, False)
                If key Is Nothing Then
                    Exit Sub
                End If
                For Each subKeyName As String In key.GetSubKeyNames()
                    _CheckSoftware(aFullKeyName & "" & subKeyName)
                    _CheckSoftwareKeys(aFullKeyName & "" & subKeyName)
                    PR()
                Next
            Catch ex As AbortException
                Throw
            Catch ex As Exception
                ErrorLogger.OutputError(ex)
            End Try
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.OutputError(ex)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Scan entry point called through the ScanBase override. All three passes run through
    ''' _DoFileAssocs, so the order of work is set there.
    ''' </summary>
    Protected Overrides Sub InternalProc()

        Me._DoFileAssocs()

    End Sub

End Class
