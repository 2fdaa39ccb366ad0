' Declares COM interop types for reading and writing Windows shell shortcut files: ANSI and
' Unicode shell link interfaces, the persist-file interface that loads or saves the link on disk,
' the find-data structures that GetPath fills, and flag enums. The link interface and
' IPersistentFile are two views of the same COM object. Load on the file fills the link, and Set
' calls followed by Save write it back.
Imports System.Runtime.InteropServices
Imports System.Text

Friend Module ShortcutInterop
    ''' <summary>
    ''' Unicode CharSet makes the two ByValTStr fields inline UTF-16 arrays, matching the wide
    ''' find-data layout that IShortcutWide.GetPath fills.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> _
    Public Structure FindDataWide
        Private Const MaxPath = 260
        Public Attributes As Integer
        Public CreatedTime As ComTypes.FILETIME
        Public AccessedTime As ComTypes.FILETIME
        Public WrittenTime As ComTypes.FILETIME
        ''' <summary>
        ''' The file size is split into two 32-bit halves: size = SizeHigh * 2^32 + SizeLow read as
        ''' unsigned, e.g. SizeHigh 1 and SizeLow 0 give 4294967296 bytes.
        ''' </summary>
        Public SizeHigh As Integer
        Public SizeLow As Integer
        Public Reserved0 As Integer
        Public Reserved1 As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public FileName As String
        ''' <summary>
        ''' Fourteen characters hold a short 8.3 name plus its terminating null.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=14)> Public AlternateFileName As String
    End Structure
    ''' <summary>
    ''' IUnknown-based interop maps members to vtable slots by declaration order, so methods must
    ''' not be reordered, inserted or removed, and GetPath must stay first.
    ''' </summary>
    <ComImportAttribute(), _
    Guid("000214EE-0000-0000-C000-000000000046"), _
    InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIUnknown)> _
    Public Interface IShortcutAnsi
        ''' <summary>
        ''' The StringBuilder needs a capacity of at least maxPath, e.g. New StringBuilder(260) with
        ''' maxPath 260, since native code writes into that buffer.
        ''' </summary>
        Sub GetPath(<Out(), MarshalAs(UnmanagedType.LPStr)> ByVal file As StringBuilder, ByVal maxPath As Integer, <Out()> ByRef findData As FindDataAnsi, ByVal flags As PathFormatFlags)
        Sub GetIdList(ByRef idList As IntPtr)
        Sub SetIdList(ByVal idList As IntPtr)
        Sub GetDescription(<Out(), MarshalAs(UnmanagedType.LPStr)> ByVal description As StringBuilder, ByVal maxLength As Integer)
        Sub SetDescription(<MarshalAs(UnmanagedType.LPStr)> ByVal description As String)
        Sub GetWorkingDirectory(<Out(), MarshalAs(UnmanagedType.LPStr)> ByVal directory As StringBuilder, ByVal maxPath As Integer)
        Sub SetWorkingDirectory(<MarshalAs(UnmanagedType.LPStr)> ByVal directory As String)
        Sub GetArguments(<Out(), MarshalAs(UnmanagedType.LPStr)> ByVal arguments As StringBuilder, ByVal maxLength As Integer)
        Sub SetArguments(<MarshalAs(UnmanagedType.LPStr)> ByVal arguments As String)
        Sub GetHotkey(ByRef hotkey As Short)
        Sub SetHotkey(ByVal hotkey As Short)
        Sub GetShowCommand(ByRef showCommand As Integer)
        Sub SetShowCommand(ByVal showCommand As Integer)
        Sub GetIconLocation(<Out(), MarshalAs(UnmanagedType.LPStr)> ByVal iconPath As StringBuilder, ByVal maxPath As Integer, ByRef iconIndex As Integer)
        Sub SetIconLocation(<MarshalAs(UnmanagedType.LPStr)> ByVal iconPath As String, ByVal iconIndex As Integer)
        Sub SetRelativePath(<MarshalAs(UnmanagedType.LPStr)> ByVal relativePath As String, ByVal reserved As Integer)
        Sub Resolve(ByVal window As IntPtr, ByVal flags As FileAttributeFlags)
        Sub SetPath(<MarshalAs(UnmanagedType.LPStr)> ByVal file As String)
    End Interface
    ''' <summary>
    ''' Same slot order as IShortcutAnsi but with UTF-16 strings, so paths keep characters outside
    ''' the current ANSI code page.
    ''' </summary>
    <ComImportAttribute(), _
    InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIUnknown), _
    Guid("000214F9-0000-0000-C000-000000000046")> _
    Public Interface IShortcutWide
        Sub GetPath(<Out(), MarshalAs(UnmanagedType.LPWStr)> ByVal file As StringBuilder, ByVal maxPath As Integer, <Out()> ByRef findData As FindDataWide, ByVal flags As PathFormatFlags)
        Sub GetIdList(ByRef idList As IntPtr)
        Sub SetIdList(ByVal idList As IntPtr)
        Sub GetDescription(<Out(), MarshalAs(UnmanagedType.LPWStr)> ByVal description As StringBuilder, ByVal maxLength As Integer)
        Sub SetDescription(<MarshalAs(UnmanagedType.LPWStr)> ByVal description As String)
        Sub GetWorkingDirectory(<Out(), MarshalAs(UnmanagedType.LPWStr)> ByVal directory As StringBuilder, ByVal maxPath As Integer)
        Sub SetWorkingDirectory(<MarshalAs(UnmanagedType.LPWStr)> ByVal directory As String)
        Sub GetArguments(<Out(), MarshalAs(UnmanagedType.LPWStr)> ByVal arguments As StringBuilder, ByVal maxLength As Integer)
        Sub SetArguments(<MarshalAs(UnmanagedType.LPWStr)> ByVal arguments As String)
        Sub GetHotkey(ByRef hotkey As Short)
        Sub SetHotkey(ByVal hotkey As Short)
        Sub GetShowCommand(ByRef showCommand As Integer)
        Sub SetShowCommand(ByVal showCommand As Integer)
        Sub GetIconLocation(<Out(), MarshalAs(UnmanagedType.LPWStr)> ByVal iconPath As StringBuilder, ByVal maxPath As Integer, ByRef iconIndex As Integer)
        Sub SetIconLocation(<MarshalAs(UnmanagedType.LPWStr)> ByVal iconPath As String, ByVal iconIndex As Integer)
        Sub SetRelativePath(<MarshalAs(UnmanagedType.LPWStr)> ByVal relativePath As String, ByVal reserved As Integer)
        Sub Resolve(ByVal window As IntPtr, ByVal flags As FileAttributeFlags)
        Sub SetPath(<MarshalAs(UnmanagedType.LPWStr)> ByVal file As String)
    End Interface
    <ComImportAttribute(), GuidAttribute("0000010B-0000-0000-C000-000000000046"), _
    InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIUnknown)> _
    Public Interface IPersistentFile
        Sub GetClassId(<Out()> ByRef classId As System.Guid)
        ''' <summary>
        ''' PreserveSig returns the raw HRESULT, where 0 means unsaved changes and 1 means none; the
        ''' other members turn a failing HRESULT into an exception.
        ''' </summary>
        <PreserveSig()> Function IsDirty() As Integer
        ''' <summary>
        ''' mode takes storage access flags; 0 opens for reading only.
        ''' </summary>
        Sub Load(<MarshalAs(UnmanagedType.LPWStr)> ByVal fileName As String, _
        ByVal mode As Integer)
        Sub Save(<MarshalAs(UnmanagedType.LPWStr)> ByVal fileName As String, _
        <MarshalAs(UnmanagedType.Bool)> ByVal remember As Boolean)
        Sub SaveAs(<MarshalAs(UnmanagedType.LPWStr)> ByVal fileName As String)
        ''' <summary>
        ''' Receives a COM-allocated string pointer, read with Marshal.PtrToStringUni and freed with
        ''' Marshal.FreeCoTaskMem.
        ''' </summary>
        Sub GetCurrentFile(ByRef fileName As IntPtr)
    End Interface
    ''' <summary>
    ''' Values are Windows file attribute bits and combine with Or, e.g. Hidden Or ReadOnly gives 3.
    ''' </summary>
    <Flags()> _
    Public Enum FileAttributeFlags
        Hidden = 2
        Normal = 128
        [ReadOnly] = 1
        Device = 64
        Directory2 = 16
        Archive = 32
        VolumeLabel = 8
        SystemFile = 4
    End Enum
    ''' <summary>
    ''' Bits combine with Or, e.g. ShortPath Or RawPath gives 5: a short path without expanded
    ''' environment strings.
    ''' </summary>
    <Flags()> _
    Public Enum PathFormatFlags
        RawPath = 4
        ShortPath = 1
        UncPriority = 2
    End Enum
    ''' <summary>
    ''' Without a StructLayout attribute, a VB structure is still sequential and uses ANSI
    ''' characters, so it matches the single-byte find-data layout that IShortcutAnsi.GetPath fills.
    ''' </summary>
    Public Structure FindDataAnsi
        Private Const MaxPath = 260
        Public Attributes As Integer
        Public CreatedTime As ComTypes.FILETIME
        Public AccessedTime As ComTypes.FILETIME
        Public WrittenTime As ComTypes.FILETIME
        Public SizeHigh As Integer
        Public SizeLow As Integer
        Public Reserved0 As Integer
        Public Reserved1 As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public FileName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=14)> Public AlternateFileName As String
    End Structure
End Module
