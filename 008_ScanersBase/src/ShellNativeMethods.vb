' Declares COM interop for shell shortcut files. One IUnknown interface gets and sets the target
' path with ANSI strings. A persistence interface loads and saves the file. The module also holds
' the resolve flags and the find-data structure that GetPath fills.
Imports System.Runtime.InteropServices
Imports System.Text

Friend Module ShellNativeMethods

	<ComImport(), Guid("000214EE-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
	Public Interface IShortcutResolver
		''' <summary>
		''' IUnknown interfaces dispatch by slot in declaration order, so these members must not be
		''' reordered.
		''' </summary>
		Sub GetPath(<Out(), MarshalAs(UnmanagedType.LPStr)> ByVal file As StringBuilder, ByVal maxLength As Integer, <Out()> ByRef data As FindFileData, ByVal flags As ResolveFlags)
		Sub SetPath(<MarshalAs(UnmanagedType.LPStr)> ByVal file As String)
	End Interface

	<Flags()> _
	Public Enum ResolveFlags As Integer
		NoUserInterface = 4
		SearchIfMissing = 1
		UpdateLink = 2
	End Enum

	<ComImport(), Guid("0000010B-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
	Public Interface IShortcutPersist
		Sub GetClassID(<Out()> ByRef classId As Guid)
		''' <summary>
		''' PreserveSig returns the raw HRESULT as an Integer rather than raising an exception.
		''' </summary>
		<PreserveSig()> Function IsDirty() As Integer
		Sub Load(<MarshalAs(UnmanagedType.LPWStr)> ByVal fileName As String, ByVal mode As Integer)
		Sub SaveAs(<MarshalAs(UnmanagedType.LPWStr)> ByVal fileName As String, <MarshalAs(UnmanagedType.Bool)> ByVal remember As Boolean)
	End Interface

	Public Structure FindFileData
		Private Const MaxPath As Integer = 260
		Public Attributes As Integer
		Public CreationTime As System.Runtime.InteropServices.ComTypes.FILETIME
		Public LastAccessTime As System.Runtime.InteropServices.ComTypes.FILETIME
		Public LastWriteTime As System.Runtime.InteropServices.ComTypes.FILETIME
		Public SizeHigh As Integer
		Public SizeLow As Integer
		Public Reserved0 As Integer
		Public Reserved1 As Integer
		''' <summary>
		''' These are fixed inline character buffers of 260 and 14, sized to match the native
		''' structure's layout.
		''' </summary>
		<MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> _
		Public FileName As String
		<MarshalAs(UnmanagedType.ByValTStr, SizeConst:=14)> _
		Public AlternateFileName As String
	End Structure

End Module
