Imports Microsoft.Win32

''' <summary>Opens the registry editor at a key: it opens at the key it showed last, so that is set first.</summary>
Public Module RegeditLauncher

    Public Sub a(ByVal keyPath As String, ByVal valueName As String)
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Applets\Regedit")
            key.SetValue("LastKey", keyPath)
        End Using
        Process.Start("regedit.exe")
    End Sub

End Module
