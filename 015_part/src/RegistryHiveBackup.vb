' Saves a registry key to a file with advapi32 calls and can later swap that saved copy back in.
' The constructor derives KeyName from SourcePath and records the size of the file that
' DescribeDrive maps TargetPath to. CreateBackup opens the key, keeps its handle in _keyHandle and
' writes the backup, setting a flag only on success. RestoreBackup and DeleteBackup act only while
' that flag is set and clear it afterwards.
Imports System.ComponentModel

Public Class RegistryHiveBackup

    <Runtime.InteropServices.DllImport("advapi32.dll")> _
    Public Shared Function RegOpenKey( _
        ByVal hKey As UInteger, _
        ByVal lpSubKey As String, _
        ByRef phkResult As Integer) As Integer

    End Function

    <Runtime.InteropServices.DllImport("advapi32.dll")> _
    Public Shared Function RegCloseKey( _
        ByVal hKey As Integer) As Integer

    End Function

    <Runtime.InteropServices.DllImport("advapi32.dll")> _
    Public Shared Function RegSaveKey( _
        ByVal hKey As Integer, _
        ByVal lpFile As String, _
        ByVal lpSecurityAttributes As Integer) As Integer

    End Function

    <Runtime.InteropServices.DllImport("advapi32.dll")> _
    Public Shared Function RegReplaceKey( _
        ByVal hKey As Integer, _
        ByVal lpSubKey As String, _
        ByVal lpNewFile As String, _
        ByVal lpOldFile As String) As Integer

    End Function

    Private _keyHandle As Integer
    Private IsTempRegFileCreated As Boolean = False
    Public Source As DriveScanner
    Public SourcePath As String
    ''' <summary>
    ''' CreateBackup sets this to the backup file's size, or to SourceLength when no backup exists,
    ''' and never to less than 1024.
    ''' </summary>
    Public BackupLength As Long
    Public SourceLength As Long
    Public TargetPath As String
    Public BackupPath As String
    Public KeyName As String

    Sub New(ByVal root As String, ByVal filePath As String, ByVal tempFilesManager As DriveScanner)
        Try

            Source = tempFilesManager
            SourcePath = root
            TargetPath = filePath
            KeyName = Module1.Decode("", 3)
            ' The length test keeps Substring in range and requires at least one character after
            ' the prefix before the remainder is resolved as a SID.
            If SourcePath.Length > Module1.Decode("", 3).Length AndAlso _
                    SourcePath.Substring(0, Module1.Decode("", 3).Length) = Module1.Decode("", 3) Then
                Dim reg_path As String = SourcePath.Substring(Module1.Decode("", 3).Length, _
                    SourcePath.Length - Module1.Decode("", 3).Length)
                KeyName = ApiHKEYToString(reg_path)

            End If

            ' FileInfo.Length throws if the mapped file does not exist; the exception is logged
            ' and rethrown, so construction fails.
            TargetPath = Source.DescribeDrive(TargetPath)
            Dim fi As New IO.FileInfo(TargetPath)
            SourceLength = fi.Length

        Catch ex As Exception
            ErrorLogger.c(ex)
            Throw
        End Try
    End Sub

    Public Sub RestoreBackup()

        Dim exept As Integer

        If IsTempRegFileCreated Then

            Try
                ' A failed delete is only logged, so the key replacement below is still attempted.
                IO.File.Delete(TargetPath + Module1.Decode("", 4))

            Catch ex As Exception
                ErrorLogger.c(ex)
            End Try

            exept = RegReplaceKey(_keyHandle, Nothing, BackupPath, TargetPath + Module1.Decode("", 4))
            ' A nonzero result is a Win32 error code that is turned into its message; the flag
            ' stays set, so a later call can retry.
            If exept Then Throw New Exception(New Win32Exception(exept).Message)
            IsTempRegFileCreated = False

        End If

    End Sub

    Public Sub DeleteBackup()
        If IsTempRegFileCreated Then
            IO.File.Delete(BackupPath)
            IsTempRegFileCreated = False
        End If
    End Sub

    Protected Overrides Sub Finalize()
        Try

            If _keyHandle Then
                RegCloseKey(_keyHandle)
            End If

        Finally
            MyBase.Finalize()
        End Try

    End Sub

    Private Function ApiHKEYToString(ByVal hkey As String) As String

        Dim accountName As String

        If hkey.Length <= 0 Then Return Module1.Decode("", 14)

        If hkey = Module1.Decode("", 14) Then Return Module1.Decode("", 14)

        If hkey.Substring(hkey.Length - Module1.Decode("", 14).Length, Module1.Decode("", 14).Length) = Module1.Decode("", 14) Then
            hkey = hkey.Substring(0, hkey.Length - Module1.Decode("", 14).Length)
        End If

        Try
            ' A failed lookup is logged and treated like an empty name, so the method returns the
            ' fallback instead of throwing.
            accountName = SidResolver.LookupAccountNameFromSid(hkey)
        Catch ex As Exception
            ErrorLogger.c(ex)
            accountName = Module1.Decode("", 14)
        End Try

        If accountName.Length = 0 Then Return Module1.Decode("", 14)

        Return accountName

    End Function

    Private Function GetRegKey() As Integer

        If SourcePath.Length > Module1.Decode("", 1).Length AndAlso _
                SourcePath.Substring(0, Module1.Decode("", 1).Length) = Module1.Decode("", 1) Then

            Dim reg_path As String = SourcePath.Substring(Module1.Decode("", 1).Length, _
                SourcePath.Length - Module1.Decode("", 1).Length)
            Dim reg_handle As Integer = Nothing

            ' The return code is ignored; a failed open leaves reg_handle at zero, which
            ' CreateBackup treats as no key.
            RegOpenKey(&H80000002UI, reg_path, reg_handle)
            Return reg_handle
        End If

        If SourcePath.Length > Module1.Decode("", 1).Length AndAlso _
            SourcePath.Substring(0, Module1.Decode("", 1).Length) = Module1.Decode("", 1) Then

            Dim reg_path As String = SourcePath.Substring(Module1.Decode("", 1).Length, _
                SourcePath.Length - Module1.Decode("", 1).Length)
            Dim reg_handle As Integer = Nothing

            RegOpenKey(&H80000003UI, reg_path, reg_handle)
            Return reg_handle
        End If

        Return Nothing

    End Function

    Public Sub CreateBackup()

        Dim reg_handle As Integer = GetRegKey()
        ' Nothing for Integer is zero, so this returns when no prefix matched or the open failed,
        ' leaving BackupPath unset.
        If reg_handle = Nothing Then Return

        _keyHandle = reg_handle
        BackupPath = TargetPath + Module1.Decode("", 12)
        ' Clears any earlier backup, since RegSaveKey will not write over an existing file.
        IO.File.Delete(BackupPath)

        If RegSaveKey(reg_handle, BackupPath, Nothing) = 0 Then
            IsTempRegFileCreated = True
        End If
        BackupLength = If(IO.File.Exists(BackupPath), New IO.FileInfo(BackupPath).Length, SourceLength)
        ' Example: a 300-byte backup gives 1024; with no backup file, a 500-byte SourceLength also
        ' becomes 1024.
        If BackupLength < 1024 Then
            BackupLength = 1024
        End If
    End Sub

End Class
