Imports System.Text

''' <summary>
''' A shell link (.lnk) read through the shell's ShellLink COM object (009 ShortcutInterop); b() is its
''' target. Creating the COM object aborts Mono, so nothing here reaches it there.
''' </summary>
Public Class ShortcutLink

    Private ReadOnly m_link As ShortcutInterop.IShortcutWide

    Public Sub New(ByVal fileName As String)
        m_link = DirectCast(Activator.CreateInstance(Type.GetTypeFromCLSID(New Guid("00021401-0000-0000-C000-000000000046"))), ShortcutInterop.IShortcutWide)
        DirectCast(m_link, ShortcutInterop.IPersistentFile).Load(fileName, 0)
    End Sub

    Public Function b() As String
        Dim target As New StringBuilder(260)
        Dim data As New ShortcutInterop.FindDataWide()
        m_link.GetPath(target, target.Capacity, data, ShortcutInterop.PathFormatFlags.RawPath)
        Return target.ToString()
    End Function

End Class
