' Gets icons from the shell in two ways and parses icon location strings. GetIconFromFile pulls
' one icon by index from a file through the ANSI ExtractIcon and returns a clone, so the native
' handle can be destroyed at once. GetShellIcon asks SHGetFileInfo for the icon of a file's type,
' can save it to disk, and keeps each icon it returns in the module's DisposedIcons list.
' ParseIconLocation splits a "path,index" string into a full path and an index text. Both icon
' getters catch errors instead of throwing.
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Text

Public Module ShellIcons

    Private Declare Ansi Function ExtractIcon Lib "shell32.dll" Alias "ExtractIconA" _
        (ByVal hInst As IntPtr, _
         ByVal lpszExeFileName As String, _
         ByVal nIconIndex As Integer) As IntPtr

    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean

    ''' <summary>
    ''' Bound to a shell32 export by ordinal rather than by name; the attribute supplies the
    ''' implementation, so the empty body never runs.
    ''' </summary>
    <DllImport("shell32.dll", EntryPoint:="#62", ExactSpelling:=True, CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Public Function ResolveIconLocation(ByVal Owner As IntPtr, _
                                        ByVal IconPath As StringBuilder, _
                                        ByVal BufferSize As Integer, _
                                        ByRef IconIndex As Integer) As Integer
    End Function

    Private Declare Auto Function SHGetFileInfo Lib "shell32" _
        (ByVal path As String, _
        ByVal attributes As Integer, _
        ByRef fileInfo As ShellFileInfo, _
        ByVal fileInfoSize As Integer, _
        ByVal flags As ShellFileInfoFlags) As Integer

    Public Function GetIconFromFile(ByVal file As String, _
                                    ByVal number As Integer) As Icon
        Try
            ' The HINSTANCE of this assembly's first module is passed as the instance handle that
            ' ExtractIcon takes.
            Dim mods As [Module]() = Assembly.GetExecutingAssembly().GetModules
            Dim m As [Module] = mods(0)
            Dim hInstance As IntPtr = Marshal.GetHINSTANCE(m)
            Dim hIcon As IntPtr = ExtractIcon(hInstance, file, number)
            ' A zero handle and a handle value of 1 are both treated as no icon and give Nothing.
            If hIcon.ToInt32() = 0 Then
                Return Nothing
            ElseIf hIcon.ToInt32 = 1 Then
                Return Nothing
            Else
                ' The native handle is destroyed after cloning, so only the clone reaches the
                ' caller.
                Dim tmpIcon As Icon = Icon.FromHandle(hIcon)
                Dim ownIcon As Icon = CType(tmpIcon.Clone(), Icon)
                tmpIcon.Dispose()
                DestroyIcon(hIcon)
                Return ownIcon
            End If
        Catch ex As TypeLoadException
            ' Where shell32 is not here, a blank placeholder stands for the icon.
            Return Icon.FromHandle(New Bitmap(32, 32).GetHicon())
        Catch
        End Try
        ' Reached after any exception other than TypeLoadException.
        Return Nothing
    End Function

    '''---------------------------------------------------------------------------
    ''' <summary>
    ''' Returns the File-Type-Icon for a given filename.
    ''' </summary>
    ''' <param name="filename">The Filename.</param>
    ''' <param name="size">IconSize.Large or IconSize.Small</param>
    ''' <param name="OutFile">If given, the icon is also saved to this file.</param>
    ''' <returns>The File-Type-Icon.</returns>
    '''---------------------------------------------------------------------------
    Public Function GetShellIcon(ByVal filename As String, _
            ByVal size As IconSize, _
            Optional ByVal OutFile As String = "") As Icon
        Try
            Dim shfi As New ShellFileInfo(True)
            Dim shfiSize As Integer = Marshal.SizeOf(shfi)
            Dim flags As ShellFileInfoFlags = ShellFileInfoFlags.IconFlag Or _
                ShellFileInfoFlags.UseFileAttributesFlag
            ' Adding size works because the IconSize values equal LargeIconFlag and SmallIconFlag.
            ' IconFlag 256 plus UseFileAttributesFlag 16 gives 272, and Small adds 1 to give 273.
            flags = CType(flags + size, ShellFileInfoFlags)
            ' With UseFileAttributesFlag, the shell goes by the name and the given attributes, so
            ' the file does not need to exist.
            SHGetFileInfo(filename, 256, shfi, shfiSize, _
                flags)
            Dim dspIcon As Icon = Icon.FromHandle(shfi.IconHandle)
            ' FileMode.Create overwrites an existing OutFile.
            If OutFile IsNot Nothing AndAlso OutFile <> "" Then
                Dim Strm As New IO.FileStream(OutFile, IO.FileMode.Create)
                dspIcon.Save(Strm)
                Strm.Close()
            End If
            ' The list keeps a reference to each icon this function returns.
            DisposedIcons.Add(dspIcon)
            Return dspIcon
        Catch
        End Try
        Return Nothing
    End Function

    Public Function ParseIconLocation(ByVal Param As String) As String()
        Dim sParam(1) As String
        ' Example: "shell32.dll,3" gives {"shell32.dll","3"}, and "empty.ico" gives
        ' {"empty.ico","0"} before the path is completed. With more than one comma, the array
        ' grows and element 1 still holds the index text.
        If InStr(Param, ",") > 0 Then
            sParam = Param.Split(CChar(","))
        Else
            sParam(0) = Param
            sParam(1) = "0"
        End If
        Dim isQuoted As Boolean = sParam(0).StartsWith("""") AndAlso sParam(0).EndsWith("""")
        If isQuoted Then
            ' A quoted path such as "\"C:\a b\x.dll\"" splits into "", the path and "", and the
            ' middle piece is kept. Whitespace is not trimmed.
            sParam(0) = sParam(0).Split(CChar(""""))(1)
        End If
        ' Environment variables are expanded first. Any path without ":\" that is not a network
        ' path, including a relative name, gets the system directory put in front.
        sParam(0) = Environment.ExpandEnvironmentVariables(sParam(0))
        If InStr(sParam(0), ":\") = 0 AndAlso Not sParam(0).StartsWith("\\") Then
            sParam(0) = Environment.SystemDirectory & "\" & sParam(0)
        End If
        Return sParam
    End Function

    Private DisposedIcons As New List(Of Icon)

    ''' <summary>
    ''' Sequential layout and Auto strings match the Auto SHGetFileInfo declaration, so the 260- and
    ''' 80-character buffers marshal at the same character width.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
    Private Structure ShellFileInfo
        Public IconHandle As IntPtr
        Public IconIndex As Integer
        Public Attributes As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> _
        Public DisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> _
        Public TypeName As String

        ''' <summary>
        ''' The Boolean is ignored; it exists because a Visual Basic structure cannot declare a
        ''' parameterless Sub New.
        ''' </summary>
        Public Sub New(ByVal init As Boolean)
            IconHandle = IntPtr.Zero
            IconIndex = 0
            Attributes = 0
            DisplayName = Nothing
            TypeName = Nothing
        End Sub
    End Structure

    <Flags()> _
    Private Enum ShellFileInfoFlags As Integer
        DisplayNameFlag = 512
        IconFlag = 256
        LargeIconFlag = 0
        SmallIconFlag = 1
        SysIconIndexFlag = 16384
        TypeNameFlag = 1024
        UseFileAttributesFlag = 16
    End Enum

    ''' <summary>
    ''' These values equal LargeIconFlag and SmallIconFlag, which GetShellIcon relies on when it
    ''' adds the size to the flags.
    ''' </summary>
    Public Enum IconSize As Integer
        Large = 0
        Small = 1
    End Enum

End Module
