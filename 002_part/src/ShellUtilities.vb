Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>Tells the shell that file associations changed, so it redraws their icons.</summary>
Public Module ShellUtilities

    Private Const AssociationsChanged As UInteger = &H8000000UI

    <DllImport("shell32.dll")>
    Private Sub SHChangeNotify(ByVal eventId As UInteger, ByVal flags As UInteger, ByVal item1 As IntPtr, ByVal item2 As IntPtr)
    End Sub

    Public Sub NotifyShellChange()
        Try
            SHChangeNotify(AssociationsChanged, 0UI, IntPtr.Zero, IntPtr.Zero)
        Catch ex As TypeLoadException
            ' No shell here to tell (not Windows).
        End Try
    End Sub

End Module

''' <summary>Reads a string resource out of a program file, as a file type's "@file,-index" names it.</summary>
Public Module ResourceResolver

    Private Const LoadAsDataFile As Integer = 2

    <DllImport("kernel32.dll", CharSet:=CharSet.Unicode)>
    Private Function LoadLibraryEx(ByVal fileName As String, ByVal reserved As IntPtr, ByVal flags As Integer) As IntPtr
    End Function

    <DllImport("kernel32.dll")>
    Private Function FreeLibrary(ByVal library As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Unicode)>
    Private Function LoadString(ByVal library As IntPtr, ByVal id As Integer, ByVal buffer As StringBuilder, ByVal size As Integer) As Integer
    End Function

    ''' <summary>The string with that id in the file; "" when there is none or it cannot be read here.</summary>
    Public Function a(ByVal file As String, ByVal id As Integer) As String
        Try
            Dim library As IntPtr = LoadLibraryEx(Environment.ExpandEnvironmentVariables(file), IntPtr.Zero, LoadAsDataFile)
            If library = IntPtr.Zero Then
                Return ""
            End If
            Dim buffer As New StringBuilder(1024)
            Dim length As Integer = LoadString(library, id, buffer, buffer.Capacity)
            FreeLibrary(library)
            Return buffer.ToString(0, length)
        Catch ex As TypeLoadException
            ' The library or its entry point is not here (not Windows).
            Return ""
        End Try
    End Function

End Module
