''' <summary>
''' Wraps a COM shell-link object. The constructor creates it from a class id and loads the shortcut
''' file if it exists. GetPath and SetPath read and change its target, Save writes it back to the
''' path given at construction, and Dispose releases the COM object. Calls after Dispose fail
''' because the object field is cleared.
''' </summary>
Public Class ShellLink : Implements IDisposable

    Private m_FileOperation As ShellNativeMethods.IShortcutResolver
    Private m_FilePath As String

    Public Sub New(ByVal filePath As String)
        Dim clsid As New Guid("")
        Dim linkType As Type = Type.GetTypeFromCLSID(clsid)
        m_FileOperation = CType(Activator.CreateInstance(linkType), ShellNativeMethods.IShortcutResolver)

        m_FilePath = filePath

        If IO.File.Exists(filePath) Then
            CType(m_FileOperation, ShellNativeMethods.IShortcutPersist).Load(filePath, 0)
        End If

    End Sub

    Public ReadOnly Property GetPath() As String
        Get
            ' The buffer holds up to 260 characters, the classic Windows path limit.
            Dim lpFilePath = New System.Text.StringBuilder(260)
            Dim findData As ShellNativeMethods.FindFileData

            ' UpdateLink is passed as the resolve flag when reading the current target.
            m_FileOperation.GetCurFile(lpFilePath, lpFilePath.Capacity, findData, ShellNativeMethods.ResolveFlags.UpdateLink)

            Return lpFilePath.ToString

        End Get

    End Property

    Public Sub SetPath(ByVal filepath As String)
        m_FileOperation.MoveItem(filepath)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If m_FileOperation IsNot Nothing Then
            ' Releases the COM object right away instead of waiting for garbage collection.
            Runtime.InteropServices.Marshal.ReleaseComObject(m_FileOperation)
            m_FileOperation = Nothing
        End If
    End Sub

    Public Sub Save()
        CType(m_FileOperation, ShellNativeMethods.IShortcutPersist).SaveAs(m_FilePath, True)
    End Sub

End Class
