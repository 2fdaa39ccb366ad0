' Mirrors the native SHELLEXECUTEINFO structure so that OpenPath can pass it to shell32's
' ShellExecuteEx and open an existing file or folder. OpenPath fills the size, path, show state
' and mask, then makes the call. It ignores the result.
Imports System.Runtime.InteropServices

<StructLayout(LayoutKind.Sequential)> _
Public Class ShellExecuteInfo
    ''' <summary>
    ''' Because ShellExecuteInfo is a class, the marshaler passes a pointer to its fields, which is
    ''' the form ShellExecuteEx expects.
    ''' </summary>
    <DllImport("shell32.dll", CharSet:=CharSet.Auto, SetLastError:=True, EntryPoint:="ShellExecuteEx")> _
    Private Shared Function ShellExecuteEx(ByVal info As ShellExecuteInfo) As Integer
    End Function
    Const SwShow As Integer = 5
    Const SeeMaskInvokeIdList As Integer = 12
    Public Shared Sub OpenPath(ByVal path As String)
        ' A path that is neither a file nor a directory returns silently, with no shell call.
        If IO.File.Exists(path) = False And IO.Directory.Exists(path) = False Then
            Exit Sub
        End If
        Dim info As New ShellExecuteInfo()
        ' CbSize must hold the marshaled size of the structure because the shell uses it to
        ' validate the structure.
        info.CbSize = System.Runtime.InteropServices.Marshal.SizeOf(GetType(ShellExecuteInfo))
        info.File = path
        info.Show = ShellExecuteInfo.SwShow
        info.Mask = ShellExecuteInfo.SeeMaskInvokeIdList
        info.Verb = ""
        ShellExecuteInfo.ShellExecuteEx(info)
    End Sub
    ''' <summary>
    ''' With LayoutKind.Sequential, the field declaration order is the native layout, so reordering
    ''' or inserting fields breaks the call.
    ''' </summary>
    Public CbSize As Integer
    Public Mask As Integer
    Public Hwnd As IntPtr
    <Microsoft.VisualBasic.VBFixedString(255), MarshalAs(UnmanagedType.LPWStr)> Public Verb As String = ""
    <Microsoft.VisualBasic.VBFixedString(255), MarshalAs(UnmanagedType.LPWStr)> Public File As String = ""
    <Microsoft.VisualBasic.VBFixedString(255), MarshalAs(UnmanagedType.LPWStr)> Public Parameters As String = ""
    <Microsoft.VisualBasic.VBFixedString(255), MarshalAs(UnmanagedType.LPWStr)> Public Directory As String = ""
    Public Show As Integer
    Public InstApp As IntPtr
    Public IdList As IntPtr
    Public [Class] As String
    Public HkeyClass As IntPtr
    Public HotKey As Integer
    Public Monitor As IntPtr
    Public Process As IntPtr
End Class
