' Scans HKEY_CLASSES_ROOT for COM registration keys whose default values are empty or fail the
' checks below, and passes each finding to ApplyTweak. Execute runs SearchRoot, which walks three
' trees in turn: each CLSID entry goes to the two-argument Search, which visits every descendant
' key and hands it to CheckBounding; each TypeLib entry goes to the one-argument Search, which
' feeds CheckTypeLib; each Interface entry goes to SearchInterface, which feeds CheckInterface.
' The check methods choose a rule from the last segment of the key path, compared
' case-insensitively, and validate braced identifiers through isTypeLib or a direct TypeLib
' lookup. AbortException is rethrown at every level so it unwinds the whole scan, while any other
' exception is logged and the walk continues.
Imports Localizator


Public Class ClassRegistryChecker
    Inherits RegistryTweakBase

    ''' <summary>
    ''' All work happens in SearchRoot; this class declares no fields, so nothing is carried from
    ''' one run to the next inside it.
    ''' </summary>
    Protected Overrides Sub Execute()
        SearchRoot()
    End Sub


    '---------------------------------------------------------------------------
    Private Shared Function isTypeLib(ByVal TypeLib As String) As Boolean
        ' A braced identifier passes if it equals the one hard-coded value, or if a key with that
        ' name exists under HKCR\CLSID, HKCR\Interface or HKCR\TypeLib, tried in that order so the
        ' first hit returns. For example, an identifier present only under Interface passes at the
        ' second lookup. Any exception other than AbortException is logged and the function falls
        ' through to False, so a failed lookup makes the identifier count as invalid to every
        ' caller.
        Try
            If TypeLib = "{A96E3DAD-4BF3-47D5-AA31-33A2B66F9CC0}" Then Return True
            If SubKeyExists(Microsoft.Win32.Registry.ClassesRoot, "CLSID\" & TypeLib) Then Return True
            If SubKeyExists(Microsoft.Win32.Registry.ClassesRoot, "Interface\" & TypeLib) Then Return True
            If Not SubKeyExists(Microsoft.Win32.Registry.ClassesRoot, "TypeLib\" & TypeLib) Then Return False
            Return True
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.PrintExc(ex)
        End Try

        Return False
    End Function


    '---------------------------------------------------------------------------
    Private Sub SearchRoot()
        Dim Interf As String

        ' Key is paired at once with EndKey here, and the same pairing is repeated for each entry
        ' before its subtree is searched.
        Key("CLSID:ClassesRoot")
        EndKey()

        'Ищем  ROOT\CLSID'''''''''''''''''''''''''''''''''''''''''''''''
        Dim CLSID_ As String()

        Try
            Dim ROOT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("CLSID")

            ' A missing HKCR\CLSID leaves the whole method, so the TypeLib and Interface passes
            ' below do not run either.
            If ROOT Is Nothing Then Exit Sub

            ' GetSubKeyNames returns a snapshot array, so keys added or removed while the walk is
            ' running are not reflected in this loop.
            CLSID_ = ROOT.GetSubKeyNames()

            Dim i As Integer
            While i < CLSID_.Length

                Interf = CLSID_(i)

                Key("CLSID:" & Interf)
                EndKey()

                ' The per-entry handler logs a failure for one CLSID and lets the loop go on to
                ' the next; AbortException passes through here and through the outer handler as
                ' well.
                Try
                    ' The class identifier travels separately from the path so that CheckBounding
                    ' can name the class key CLSID\{GUID} even when the key being checked lies
                    ' several levels below it.
                    Search(Interf, "CLSID\" & Interf)
                    EndKey()
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.PrintExc(ex)
                End Try

                i += 1

            End While

        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.PrintExc(ex)
        End Try

        'Ищем ROOT\TypeLib''''''''''''''''''''''''''''''''''''''''''''''
        Dim Fnames() As String

        Try
            Dim ROOT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("TypeLib")

            ' As above, a missing HKCR\TypeLib ends the method and the Interface pass is skipped.
            If ROOT Is Nothing Then Exit Sub

            Fnames = ROOT.GetSubKeyNames()

            Dim i As Integer
            While i < Fnames.Length

                Interf = Fnames(i)

                Key("TypeLib:" & Interf)
                EndKey()

                Try
                    ' The one-argument overload walks this library's version and locale subkeys
                    ' and runs CheckTypeLib on each of them.
                    Search("TypeLib\" & Interf)
                    EndKey()
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.PrintExc(ex)
                End Try

                i += 1

            End While

        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.PrintExc(ex)
        End Try

        'Ищем Interface''''''''''''''''''''''''''''''''''''''''''''''''
        Try
            Dim ROOT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("Interface")

            ' This is the last pass, so a missing Interface key only means there is nothing more
            ' to do.
            If Not ROOT Is Nothing Then

                Dim CLSID() As String = ROOT.GetSubKeyNames()
                Dim i As Integer
                While i < CLSID.Length
                    Interf = CLSID(i)
                    Key("Interface:" & Interf)
                    EndKey()

                    Try
                        ' Each interface subtree is walked by SearchInterface, which applies
                        ' CheckInterface to every descendant.
                        SearchInterface("Interface\" & Interf)
                        EndKey()
                    Catch ex As AbortException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.PrintExc(ex)
                    End Try

                    i += 1
                End While

            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.PrintExc(ex)
        End Try
    End Sub

#Region "Bounding"
    '---------------------------------------------------------------------------
    Private Sub CheckBounding(ByVal GUID As String, ByVal Route As String)
        Dim Tmp As String

        ' Each If block tests a different path suffix, so at most one applies per call. Because
        ' EndsWith runs on the lowercased path, "\inprocserver" does not match a key ending in
        ' "\InprocServer32", which keeps those two checks apart. A GoTo SkipChecked on a key that
        ' cannot be opened jumps straight to the end of the method.
        Try
            'InprocServer32
            '(Default) - REG_SZ - Path (filename extension .dll)
            If Route.ToLower.EndsWith("\inprocserver32") Then
                ' An empty InprocServer32 key is reported against its own path, while the
                ' invalid-value findings below are reported against the parent class key
                ' CLSID\{GUID}.
                If IsRegistryKeyEmpty(Microsoft.Win32.Registry.ClassesRoot, Route) Then
                    ApplyTweak("HKEY_CLASSES_ROOT", Route, "", "", "Null InprocServer32", "key")
                End If

                Try
                    Dim ROOT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Route, False)
                    If ROOT Is Nothing Then GoTo SkipChecked

                    ' GetValue with a "" default reads the key's default value and yields "" when
                    ' it is absent, so a missing default and an empty one are handled the same
                    ' way.
                    Dim RouteDll As String = ROOT.GetValue("", "")
                    ROOT.Close()

                    If RouteDll <> "" Then
                        ' A value in braces is treated as an identifier and checked with
                        ' isTypeLib; any other non-empty value is treated as a path and reported
                        ' when CommandPathResolver.IsLaunchableTarget returns True.
                        If RouteDll.StartsWith("{") AndAlso RouteDll.EndsWith("}") Then
                            If Not isTypeLib(RouteDll) Then
                                ApplyTweak("HKEY_CLASSES_ROOT", "CLSID\" & GUID, "", RouteDll, "Invalid InprocServer32", "key")
                            End If
                        ElseIf CommandPathResolver.IsLaunchableTarget(RouteDll) Then
                            ApplyTweak("HKEY_CLASSES_ROOT", "CLSID\" & GUID, "", RouteDll, "Invalid InprocServer32", "key")
                        End If
                    End If

                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.PrintExc(ex)
                End Try
            End If


            'ProgID
            '(Default) - REG_SZ - programm text identificator
            If Route.ToLower.EndsWith("\progid") Then
                Try
                    Dim ROOT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Route, False)
                    If ROOT Is Nothing Then GoTo SkipChecked

                    Dim ProgID As String = ROOT.GetValue("", "")
                    ROOT.Close()

                    ' There are three cases: an empty value is reported as Null; a braced value
                    ' goes to isTypeLib; any other value must exist as a top-level HKCR key. For
                    ' example, "Foo.Bar.1" is reported if HKCR\Foo.Bar.1 cannot be opened.
                    If ProgID = "" Then
                        ApplyTweak("HKEY_CLASSES_ROOT", Route, "", "", "Null ProgID", "key")
                    ElseIf ProgID.StartsWith("{") AndAlso ProgID.EndsWith("}") Then
                        If Not isTypeLib(ProgID) Then
                            ApplyTweak("HKEY_CLASSES_ROOT", Route, "", ProgID, "Invalid ProgID", "key")
                        End If
                    Else

                        'Check ProgID bounding
                        Try
                            ' The key is opened only to test whether it exists, since OpenSubKey
                            ' returns Nothing for a missing key.
                            Dim CRootC As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(ProgID, False)
                            If CRootC Is Nothing Then
                                ApplyTweak("HKEY_CLASSES_ROOT", Route, "", ProgID, "Invalid ProgID", "key")
                            End If
                        Catch ex As AbortException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.PrintExc(ex)
                        End Try
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.PrintExc(ex)
                End Try
            End If


            'VersionIndependentProgID
            '(Default) - REG_SZ - programm text identificator (version independent)
            If Route.ToLower.EndsWith("\versionindependentprogid") Then
                ' The rules are the same as for ProgID, reported under VersionIndependentProgID
                ' labels.
                Try
                    Dim ROOT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Route, False)
                    If ROOT Is Nothing Then GoTo SkipChecked

                    Dim ProgID As String = ROOT.GetValue("", "")
                    ROOT.Close()

                    If ProgID = "" Then
                        ApplyTweak("HKEY_CLASSES_ROOT", Route, "", "", "Null VersionIndependentProgID", "key")
                    ElseIf ProgID.StartsWith("{") AndAlso ProgID.EndsWith("}") Then
                        If Not isTypeLib(ProgID) Then
                            ApplyTweak("HKEY_CLASSES_ROOT", Route, "", ProgID, "Invalid VersionIndependentProgID", "key")
                        End If
                    Else

                        'Check ProgID bounding
                        Try
                            Dim CRootC As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(ProgID, False)
                            If CRootC Is Nothing Then
                                ApplyTweak("HKEY_CLASSES_ROOT", Route, "", ProgID, "Invalid VersionIndependentProgID", "key")
                            End If
                        Catch ex As AbortException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.PrintExc(ex)
                        End Try
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.PrintExc(ex)
                End Try
            End If


            'TypeLib
            '(Default) - REG_SZ - class ID
            If Route.ToLower.EndsWith("\typelib") Then
                Try
                    Dim ROOT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Route, False)
                    If ROOT Is Nothing Then GoTo SkipChecked

                    Dim ClsID As String = ROOT.GetValue("", "")
                    ROOT.Close()

                    ' Only empty and braced values are judged; a non-empty value without braces,
                    ' such as "abc", is not reported.
                    If ClsID = "" Then
                        ApplyTweak("HKEY_CLASSES_ROOT", Route, "", "", SG.Get(2209, SG.Get(2209, "Null TypeLib")), "key")
                    ElseIf ClsID.StartsWith("{") AndAlso ClsID.EndsWith("}") Then
                        If Not isTypeLib(ClsID) Then
                            ApplyTweak("HKEY_CLASSES_ROOT", Route, "", ClsID, SG.Get(2219, "Invalid TypeLib"), "key")
                        End If
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.PrintExc(ex)
                End Try
            End If


            'DefaultIcon
            '(Default) - REG_SZ - filename (file contains programm icon)
            If Route.ToLower.EndsWith("\defaulticon") Then
                Try
                    Dim ROOT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Route, False)
                    If ROOT Is Nothing Then GoTo SkipChecked

                    Dim Icon As String = ROOT.GetValue("", "")
                    ROOT.Close()

                    ' The whole value, including any ",index" part after the file name, is passed
                    ' unchanged to IsLaunchableTarget.
                    If Icon = "" Then
                        ApplyTweak("HKEY_CLASSES_ROOT", Route, "", "", SG.Get(2210, "Null DefaultIcon"), "key")
                    ElseIf CommandPathResolver.IsLaunchableTarget(Icon) Then
                        ApplyTweak("HKEY_CLASSES_ROOT", Route, "", Icon, SG.Get(2211, "Invalid DefaultIcon"), "key")
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.PrintExc(ex)
                End Try
            End If


            'LocalServer32
            '(Default) - REG_SZ - Path (filename, case .exe, optionaly with path)
            If Route.ToLower.EndsWith("\localserver32") Then
                Try
                    Dim ROOT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Route, False)
                    If ROOT Is Nothing Then GoTo SkipChecked

                    Dim RouteEXE As String = ROOT.GetValue("", "")
                    ROOT.Close()

                    ' Unlike the InprocServer32 case, both findings here are reported against the
                    ' LocalServer32 key itself.
                    If RouteEXE = "" Then
                        ApplyTweak("HKEY_CLASSES_ROOT", Route, "", "", SG.Get(2212, "Null LocalServer32"), "key")
                    ElseIf CommandPathResolver.IsLaunchableTarget(RouteEXE) Then
                        ApplyTweak("HKEY_CLASSES_ROOT", Route, "", RouteEXE, "Invalid LocalServer32", "key")
                    End If

                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.PrintExc(ex)
                End Try
            End If


            'ToolboxBitmap32
            '(Default) - REG_SZ - filename
            If Route.ToLower.EndsWith("\toolboxbitmap32") Then
                Try
                    Dim ROOT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Route, False)
                    If ROOT Is Nothing Then GoTo SkipChecked

                    Dim Bitmap As String = ROOT.GetValue("", "")
                    ROOT.Close()

                    ' The bitmap value follows the same empty-then-path rule as DefaultIcon, and
                    ' findings are reported against this key.
                    If Bitmap = "" Then
                        ApplyTweak("HKEY_CLASSES_ROOT", Route, "", "", SG.Get(2213, "Null ToolboxBitmap32"), "key")
                    ElseIf CommandPathResolver.IsLaunchableTarget(Bitmap) Then
                        ApplyTweak("HKEY_CLASSES_ROOT", Route, "", Bitmap, SG.Get(2214, "Invalid ToolboxBitmap32"), "key")
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.PrintExc(ex)
                End Try
            End If


            'DropHandler
            '(Default) - REG_SZ - class ID
            If Route.ToLower.EndsWith("\drophandler") Then
                Try
                    Dim ROOT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Route, False)
                    If ROOT Is Nothing Then GoTo SkipChecked

                    Dim ClsID As String = ROOT.GetValue("", "")
                    ROOT.Close()

                    ' The rule is the same as for TypeLib: empty values are reported, braced
                    ' values go to isTypeLib, and other values are not judged.
                    If ClsID = "" Then
                        ApplyTweak("HKEY_CLASSES_ROOT", Route, "", "", SG.Get(2215, "Null DropHandler"), "key")
                    ElseIf ClsID.StartsWith("{") AndAlso ClsID.EndsWith("}") Then
                        If Not isTypeLib(ClsID) Then
                            ApplyTweak("HKEY_CLASSES_ROOT", Route, "", ClsID, SG.Get(2216, "Invalid DropHandler"), "key")
                        End If
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.PrintExc(ex)
                End Try
            End If


            'InprocServer
            If Route.ToLower.EndsWith("\inprocserver") Then
                ' The rule combines the identifier and path checks: a braced value goes to
                ' isTypeLib and any other non-empty value goes to IsLaunchableTarget, with both
                ' findings reported against this key.
                Try
                    Dim ROOT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Route, False)
                    If ROOT Is Nothing Then GoTo SkipChecked

                    Tmp = ROOT.GetValue("", "")
                    ROOT.Close()

                    If Tmp = "" Then
                        ApplyTweak("HKEY_CLASSES_ROOT", Route, "", "", SG.Get(2217, "Null InprocServer"), "key")
                    ElseIf Tmp.StartsWith("{") AndAlso Tmp.EndsWith("}") Then
                        If Not isTypeLib(Tmp) Then
                            ApplyTweak("HKEY_CLASSES_ROOT", Route, "", Tmp, SG.Get(2218, SG.Get(2218, "Invalid InprocServer")), "key")
                        End If
                    ElseIf CommandPathResolver.IsLaunchableTarget(Tmp) Then
                        ApplyTweak("HKEY_CLASSES_ROOT", Route, "", Tmp, SG.Get(2218, SG.Get(2218, "Invalid InprocServer")), "key")
                    End If

                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.PrintExc(ex)
                End Try
            End If

        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.PrintExc(ex)
        End Try

' This label is reached either by falling through or from a GoTo when a matched key cannot be
' opened; no code follows it.
SkipChecked:

    End Sub


    '---------------------------------------------------------------------------
    Private Sub Search(ByVal GUID As String, ByVal Route As String)
        ' The walk is depth-first: each child is checked by CheckBounding before its own children
        ' are visited. Because only the suffix is tested, a nested key such as
        ' CLSID\{G}\Foo\ProgID is checked just like CLSID\{G}\ProgID.
        Try
            Dim ROOT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Route)
            If Not ROOT Is Nothing Then

                Dim SubKeys() As String = ROOT.GetSubKeyNames()
                ' The key is closed before the loop because only the name snapshot is needed;
                ' every recursive call opens its child key again.
                ROOT.Close()
                Dim i As Integer
                While i < SubKeys.Length
                    Dim SubKey As String = SubKeys(i)

                    ' Each child has its own handler, so one failing subtree is logged and its
                    ' siblings are still visited.
                    Try
                        CheckBounding(GUID, Route & "\" & SubKey)
                        Search(GUID, Route & "\" & SubKey)
                        EndKey()
                    Catch ex As AbortException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.PrintExc(ex)
                    End Try

                    i += 1
                End While

            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.PrintExc(ex)
        End Try
    End Sub


    '---------------------------------------------------------------------------
    Private Sub CheckInterface(ByVal Route As String)
        ' An Interface TypeLib value must name an existing HKCR\TypeLib\{id} key, which is
        ' narrower than the isTypeLib test used for CLSID entries, while ProxyStubClsid32 does use
        ' isTypeLib.
        Try
            'TypeLib
            '(Default) - REG_SZ - class ID
            If Route.ToLower.EndsWith("\typelib") Then
                Try
                    Dim ROOT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Route, False)
                    If ROOT Is Nothing Then GoTo SkipChecked

                    Dim ClsID As String = ROOT.GetValue("", "")

                    If ClsID = "" Then
                        ApplyTweak("HKEY_CLASSES_ROOT", Route, "", "", SG.Get(2209, SG.Get(2209, "Null TypeLib")), "key")
                    ElseIf ClsID.StartsWith("{") AndAlso ClsID.EndsWith("}") Then
                        Try
                            ' For example, an identifier registered only under HKCR\CLSID would
                            ' pass isTypeLib but is reported here.
                            If Not SubKeyExists(Microsoft.Win32.Registry.ClassesRoot, "TypeLib\" & ClsID) Then
                                ApplyTweak("HKEY_CLASSES_ROOT", Route, "", ClsID, SG.Get(2219, "Invalid TypeLib"), "key")
                            End If
                        Catch ex As AbortException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.PrintExc(ex)
                        End Try
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.PrintExc(ex)
                End Try
            End If

            'ProxyStubClsid32
            '(Default) - REG_SZ - class ID
            If Route.ToLower.EndsWith("\proxystubclsid32") Then
                Try
                    Dim ROOT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Route, False)
                    ' As in CheckBounding, a key that cannot be opened jumps to the end and skips
                    ' any remaining check.
                    If ROOT Is Nothing Then GoTo SkipChecked

                    Dim ClsID As String = ROOT.GetValue("", "")

                    If ClsID = "" Then
                        ApplyTweak("HKEY_CLASSES_ROOT", Route, "", "", SG.Get(2220, "Null ProxyStubClsid32"), "key")
                    ElseIf ClsID.StartsWith("{") AndAlso ClsID.EndsWith("}") Then
                        If Not isTypeLib(ClsID) Then
                            ApplyTweak("HKEY_CLASSES_ROOT", Route, "", ClsID, SG.Get(2221, "Invalid ProxyStubClsid32"), "key")
                        End If
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.PrintExc(ex)
                End Try
            End If

        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.PrintExc(ex)
        End Try

SkipChecked:

    End Sub


    '---------------------------------------------------------------------------
    Private Sub SearchInterface(ByVal Route As String)
        ' The walk is the same depth-first one as in Search, but without a per-child handler. An
        ' exception raised in the loop is caught by the inner handler, which logs it and ends the
        ' walk of the remaining children at this level.
        Try
            Try
                Dim ROOT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Route, False)
                If ROOT Is Nothing Then Return

                Dim SubKeys() As String = ROOT.GetSubKeyNames()
                Dim i As Integer
                While i < SubKeys.Length
                    Dim SubKey As String = SubKeys(i)
                    ' CheckInterface runs on the child path before recursion, so each key is
                    ' judged before anything beneath it.
                    CheckInterface(Route & "\" & SubKey)
                    SearchInterface(Route & "\" & SubKey)
                    EndKey()
                    i += 1
                End While

            Catch ex As AbortException
                Throw
            Catch ex As Exception
                ErrorLogger.PrintExc(ex)
            End Try
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.PrintExc(ex)
        End Try
    End Sub


    '---------------------------------------------------------------------------
    Private Sub CheckTypeLib(ByVal Route As String)
        ' Only keys ending in win32 or HELPDIR are judged here; other levels of a type library
        ' entry, such as version or locale keys, are only descended into by the one-argument
        ' Search.
        Try
            'Win32
            '(Default) - REG_SZ - filename (optionaly with resource index)
            If Route.ToLower.EndsWith("\win32") Then
                Try
                    Dim ROOT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Route, False)
                    If ROOT Is Nothing Then GoTo SkipChecked

                    Dim FileName As String = ROOT.GetValue("", "")

                    If FileName = "" Then
                        ApplyTweak("HKEY_CLASSES_ROOT", Route, "", "", SG.Get(2222, "Null Win32"), "key")
                    Else
                        ' A last path segment of one character is taken as a resource index and
                        ' removed. For example, "C:\x\lib.dll\3" gives the file name "3", of
                        ' length 1, and becomes "C:\x\lib.dll"; an index such as "\12" has length
                        ' 2 and is left in place.
                        If System.IO.Path.GetFileName(FileName).Length = 1 Then
                            FileName = System.IO.Path.GetDirectoryName(FileName)
                        End If

                        ' An empty name after the index is stripped still reaches the path check,
                        ' because the Null check ran before the strip.
                        If CommandPathResolver.IsLaunchableTarget(FileName) Then
                            ApplyTweak("HKEY_CLASSES_ROOT", Route, "", FileName, SG.Get(2223, "Invalid Win32"), "key")
                        End If
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.PrintExc(ex)
                End Try
            End If

            'HELPDIR
            '(Default) - REG_SZ - directory
            If Route.ToLower.EndsWith("\helpdir") Then
                Try
                    Dim ROOT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Route, False)
                    If ROOT Is Nothing Then GoTo SkipChecked

                    Dim HelpDir As String = ROOT.GetValue("", "")

                    ' The HELPDIR directory is checked with the same IsLaunchableTarget call as
                    ' the file paths, and is reported when that call returns True.
                    If HelpDir = "" Then
                        ApplyTweak("HKEY_CLASSES_ROOT", Route, "", "", SG.Get(2224, "Null HELPDIR"), "key")
                    ElseIf CommandPathResolver.IsLaunchableTarget(HelpDir) Then
                        ApplyTweak("HKEY_CLASSES_ROOT", Route, "", HelpDir, SG.Get(2225, "Invalid HELPDIR"), "key")
                    End If
                Catch ex As AbortException
                    Throw
                Catch ex As Exception
                    ErrorLogger.PrintExc(ex)
                End Try
            End If

        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.PrintExc(ex)
        End Try

SkipChecked:

    End Sub


    '---------------------------------------------------------------------------
    Private Sub Search(ByVal Route As String)
        ' This overload walks HKCR\TypeLib\{L} depth-first, so in a layout such as
        ' TypeLib\{L}\1.0\0\win32 the win32 key is reached after passing through the "1.0" and "0"
        ' levels, which match no suffix. There is no per-child handler; CheckTypeLib handles its
        ' own exceptions.
        Try
            Dim ROOT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Route, False)
            If Not ROOT Is Nothing Then

                Dim SubKeys() As String = ROOT.GetSubKeyNames()
                Dim i As Integer
                While i < SubKeys.Length
                    Dim SubKey As String = SubKeys(i)
                    CheckTypeLib(Route & "\" & SubKey)
                    Search(Route & "\" & SubKey)
                    ' EndKey follows each child's subtree, matching the pairing used in the other
                    ' walks.
                    EndKey()
                    i += 1
                End While

            End If
        Catch ex As AbortException
            Throw
        Catch ex As Exception
            ErrorLogger.PrintExc(ex)
        End Try
    End Sub
#End Region

End Class
