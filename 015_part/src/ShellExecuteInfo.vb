' Opens an existing file or folder through shell32's ShellExecuteEx, using a verb obtained from
' Module1.Decode. The instance fields form the native SHELLEXECUTEINFO layout in declaration
' order, so their order and types must not change. OpenPath runs a two-step loop. Step 0 returns
' early when the path is neither a file nor a directory, and step 1 fills the structure and makes
' the call.
Imports System.Runtime.InteropServices

<StructLayout(LayoutKind.Sequential)> _
Public Class ShellExecuteInfo
    Private Const SwShow As Integer = 5
    Private Const SeeMaskInvokeIdList As Integer = 12
    <DllImport("shell32.dll", EntryPoint:="ShellExecuteEx", SetLastError:=True, CharSet:=CharSet.Auto)> _
    Private Shared Function ShellExecuteEx(ByVal info As ShellExecuteInfo) As Integer
    End Function

    Public Shared Sub OpenPath(ByVal path As String)
        Dim verbId As Integer = 2

        Dim i As Integer = 0
        For i = 0 To 1
            Select Case i
                Case 0
                    ' Or evaluates both existence checks; the call proceeds if either one
                    ' succeeds.
                    If Not (IO.File.Exists(path) Or IO.Directory.Exists(path)) Then Return
                Case 1
                    Dim info As New ShellExecuteInfo
                    ' The native call reads the structure's size from this field, so it must be
                    ' the marshalled size and not a managed estimate.
                    info.Size = Marshal.SizeOf(GetType(ShellExecuteInfo))
                    info.File = path
                    info.Show = SwShow
                    info.Mask = SeeMaskInvokeIdList
                    info.Verb = Module1.Decode("", verbId)
                    ' The return value is ignored, so a failed launch passes silently to the
                    ' caller.
                    ShellExecuteEx(info)
            End Select
        Next
    End Sub

    Public Size As Integer, Mask As Integer, WindowHandle As IntPtr
    <MarshalAs(UnmanagedType.LPWStr), VBFixedString(255)>
    Public Verb As String = ""
    <MarshalAs(UnmanagedType.LPWStr), VBFixedString(255)>
    Public File As String = ""
    <MarshalAs(UnmanagedType.LPWStr), VBFixedString(255)>
    Public Parameters As String = ""
    <MarshalAs(UnmanagedType.LPWStr), VBFixedString(255)>
    Public Directory As String = ""
    ''' <summary>
    ''' Fields not set in OpenPath keep their defaults, so the window handle, directory and
    ''' parameters are passed as zero or empty.
    ''' </summary>
    Public Show As Integer,
            InstanceApp As IntPtr, IdList As IntPtr, ClassName As String, ClassKey As IntPtr, HotKey As Integer,
            Icon As IntPtr, Process As IntPtr
End Class
