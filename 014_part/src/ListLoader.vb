' Shared helpers over HKEY_CLASSES_ROOT. The three FileExtension setters open a subkey named by
' the extension plus a decoded suffix, in writable mode, and set or delete a value in it.
' FileExtension_List scans every root subkey whose name has a decoded prefix and follows its
' default value to a class key. For each class key whose icon can be extracted, it adds one
' five-column ListView row, with the icon added to the ImageList. ResolveIconPath supplies the
' row's second column from the class key.
Option Strict On

Imports System.Collections.Generic
Imports Microsoft.Win32
Imports System.Management
Imports System.Runtime.InteropServices

Friend NotInheritable Class ListLoader

    '//////////////////////////////////////////////////////////////////////////////////////////
    '//////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////// Registry functions classesroot.folder /////////////////////////
    '//////////////////////////////////////////////////////////////////////////////////////////

    Public Shared Function FileExtension_SetExpandValue(ByVal extension As String, ByVal Value As String) As Boolean
        ' The result is True whether or not the write succeeded; failures are only logged.
        Try
            Dim exrk As RegistryKey = Registry.ClassesRoot.OpenSubKey(extension & Module1.DecodeString("", 12), True)
            exrk.SetValue(Module1.DecodeString("", 12), CType(Value, String), RegistryValueKind.ExpandString)
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
        Return True
    End Function

    Public Shared Sub FileExtension_SetDefaultValue(ByVal extension As String, ByVal Value As String)
        ' There is no Try here: if the subkey is missing, OpenSubKey returns Nothing and the
        ' SetValue call throws to the caller.
        Dim exrk As RegistryKey = Registry.ClassesRoot.OpenSubKey(extension & Module1.DecodeString("", 6), True)
        ' Writes the key's unnamed default value as an expandable string.
        exrk.SetValue("", CType(Value, String), RegistryValueKind.ExpandString)
    End Sub

    Public Shared Sub FileExtension_DeleteDefaultValue(ByVal extension As String)
        Try
            Dim exrk As RegistryKey = Registry.ClassesRoot.OpenSubKey(extension & Module1.DecodeString("", 6), True)
            exrk.DeleteValue(Module1.DecodeString("", 6))
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    Public Shared Sub FileExtension_List(ByVal lv As System.Windows.Forms.ListView, ByVal imgl As System.Windows.Forms.ImageList)
        Dim sExtPtr As String
        Dim hKey As RegistryKey
        Dim sTempKey As String
        Dim sClassType As String
        Dim sTempType As String
        Dim ico As Icon
        Dim item As ListViewItem
        Dim toks(0 To 4) As String

        ' Lets pending window messages run before the long registry scan starts.
        System.Windows.Forms.Application.DoEvents()

        Dim subkeys As String() = Registry.ClassesRoot.GetSubKeyNames()
        Dim subkey As String

        For Each subkey In subkeys
            sExtPtr = subkey
            If Not sExtPtr.StartsWith(Module1.DecodeString("", 8)) Then
                Continue For
            End If

            hKey = Registry.ClassesRoot.OpenSubKey(sExtPtr)
            If hKey Is Nothing Then
                Continue For
            End If

            ' The default value names the class key to follow; keys with an empty default are
            ' skipped.
            sTempKey = hKey.GetValue("", "").ToString()

            If (sTempKey = "") Then
                Continue For
            End If

            Try
                Dim hTempKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(sTempKey & Module1.DecodeString("", 8))
                ' Exit Try leaves the block, so the entry is skipped without an error.
                If (hTempKey Is Nothing) Then Exit Try

                ' Environment variables are expanded so values such as %SystemRoot% paths become
                ' real paths.
                sClassType = Environment.ExpandEnvironmentVariables(hTempKey.GetValue("", "").ToString())
                sTempType = Environment.ExpandEnvironmentVariables(hTempKey.GetValue(Module1.DecodeString("", 8), "").ToString)

                If sClassType = "" Then Exit Try

                ' Both indexes come from IconExtractor.a applied to the class value; a Nothing
                ' icon skips the entry.
                ico = IconExtractor.a(IconExtractor.a(sClassType)(0), CInt(IconExtractor.a(sClassType)(1)))
                If ico Is Nothing Then Exit Try

                ' Columns in order: root key name, resolved icon path, expanded class value, class
                ' key name, expanded second value.
                toks(0) = sExtPtr
                toks(1) = ResolveIconPath(sTempKey)
                toks(2) = sClassType
                toks(3) = sTempKey
                toks(4) = sTempType
                item = New ListViewItem(toks)
                imgl.Images.Add(ico)
                ' The row points at the image just added, so each row keeps its own icon.
                item.ImageIndex = imgl.Images.Count - 1

                ' When a second value exists and differs from the class value, ignoring case after
                ' expansion, the row is shown in red.
                If toks(4) <> "" Then
                    If Environment.ExpandEnvironmentVariables(toks(2)).ToLower() <> Environment.ExpandEnvironmentVariables(toks(4)).ToLower() Then
                        item.ForeColor = Color.Red
                    End If
                End If

                lv.Items.Add(item)
            Catch 'skip entry if exception occur
            End Try
        Next 'subkey loop
    End Sub

    Public Shared Function ResolveIconPath(ByVal sFileType As String) As String
        Dim sIconFile As String = Nothing
        Dim iIconIndex As Integer = 0
        Dim sResolved As String = Nothing
        Dim pidRK As RegistryKey
        Dim sDefIcon As String

        ' The key is not checked for Nothing; when this is called from FileExtension_List inside
        ' its Try, an exception here drops only that entry.
        pidRK = Registry.ClassesRoot.OpenSubKey(sFileType)
        sDefIcon = pidRK.GetValue(Module1.DecodeString("", 4), "").ToString

        If (sDefIcon <> "") Then
            sResolved = ""
            ' A matching leading character is stripped before the value is parsed.
            If sDefIcon.StartsWith(Module1.DecodeString("", 4)) Then
                sDefIcon = sDefIcon.Remove(0, 1)
            End If

            If InStr(sDefIcon, Module1.DecodeString("", 4)) > 0 Then
                ' When this branch is taken, splitting on commas turns "icons.dll,-4" into the
                ' file "icons.dll" and index -4, which is then made 4; a non-numeric index makes
                ' CInt throw.
                sIconFile = sDefIcon.Split(","c)(0)
                iIconIndex = CInt(sDefIcon.Split(","c)(1))
                If iIconIndex < 0 Then
                    ' Qualified (-negative) icon resource index
                    iIconIndex = -iIconIndex
                End If
            Else
                sIconFile = sDefIcon
                iIconIndex = 0
            End If

            If sIconFile <> "" Then
                sResolved = PathResolver.a(sIconFile, iIconIndex)
                If sResolved <> "" Then
                    Return sResolved
                End If
            End If
        End If

        ' Falls back to the class key's default value when no icon value exists or PathResolver.a
        ' returns an empty string.
        Return pidRK.GetValue("", "").ToString
    End Function
End Class
