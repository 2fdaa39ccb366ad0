Imports Microsoft.Win32
Imports Localizator
Imports System.Text.RegularExpressions

Public Class RegistryScanner
    Inherits TweakBase

    Private Shared Function DecodeName(ByVal sn As String) As String
        Try
            Dim text As String = ""
            For Each letter As Char In sn
                If IsCandidateChar(letter) Then
                    text += letter
                Else
                    text += Rot13(letter)
                End If
            Next
            Return text
        Catch stopEx As StopException
            Throw
        Catch exception As Exception
            ErrorLogger.c(exception)
        End Try
        Return ""
    End Function

    Public Shared Function IsCandidateChar(ByVal c As Char) As Boolean
        Try
            If IsSymbolChar(c) Then
                Return True
            End If
            If Not IsLetterChar(c) Then
                Return False
            End If
            Return True
        Catch stopEx As StopException
            Throw
        Catch exception As Exception
            ErrorLogger.c(exception)
        End Try
        Return False
    End Function

    Public Shared Function IsSymbolChar(ByVal c As Char) As Boolean
        If Regex.IsMatch(c.ToString, "[A-Z]") Then
            Return True
        End If
        Return False
    End Function

    Public Shared Function IsLetterChar(ByVal c As Char) As Boolean
        If Regex.IsMatch(c.ToString, "[a-zA-Z]") Then
            Return True
        End If
        Return False
    End Function

    Private Shared Function IsExcludedName(ByVal s As String) As Boolean
        s = s.ToLower
        If s.Contains("via") Then
            Return True
        End If
        Select Case s.ToLower
            Case "nod", "eset", "dogtor", "bit", "panda", "drweb", "avast", "360", "nano", "symantec", "SUPER", "dr.web", "360", "kis", "avira", "vipre", "comodo", "scan", "security", "defender", "gate", "soft", "virus", "knowledge", "agent", "antivirus", "avz", "bazuka", "malware", "a-squared", "applica", "mcafee", "hackunin", "securit", "anti", "", "", "", "", "", "", ""
                Return True
            Case Else
        End Select
        Return False
    End Function

    Private Shared Function Rot13(ByVal s As String) As String
        Try
            Dim text As String = ""
            Dim length As Integer = (s.Length - 1)
            Dim o As Integer = 0
            Do While (o <= length)
                Dim c As Char = Convert.ToChar(s.Substring(o, 1))
                Dim num As Integer = Asc(c)
                If ((num >= 65) And (num <= 77)) Then
                    num = (num + 13)
                ElseIf ((num >= &H4E) And (num <= &H5A)) Then
                    num = (num - 13)
                ElseIf ((num >= 97) And (num <= &H6D)) Then
                    num = (num + 13)
                ElseIf ((num >= &H6E) And (num <= 122)) Then
                    num = (num - 13)
                End If
                text = (text & ChrW(num))
                o += 1
            Loop
            Return text
        Catch stopEx As StopException
            Throw
        Catch exception As Exception
            ErrorLogger.c(exception)
        End Try
        Return ""
    End Function

    Private Sub ReportIfEmpty(ByVal baseKey As Microsoft.Win32.RegistryKey, ByVal keyPath As String)
        Try
            If CheckRegistryKeyEmpty(baseKey, keyPath) Then
                EnqueueEntryWithFooter("", keyPath, "", "", Localizator.SG.Tr("", 2226, New Object() {}), "")
            End If
        Catch stopEx As StopException
            Throw
        Catch exception As Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

    Private Sub ScanEmptyKeys(ByVal baseKey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            If baseKey IsNot Nothing Then
                Dim keyToRead As RegistryKey = baseKey.OpenSubKey(path, False)
                If keyToRead IsNot Nothing Then
                    Dim keys As String() = keyToRead.GetSubKeyNames
                    For num As Integer = 0 To keys.Length - 1
                        Dim str As String = keys(num)
                        Try
                            ReportIfEmpty(baseKey, path & "" & str)
                            ScanEmptyKeys(baseKey, path & "" & str)
                        Catch stopEx As StopException
                            Throw
                        Catch exception1 As Exception
                            ErrorLogger.c(exception1)
                        End Try
                    Next
                End If
            End If
        Catch stopEx As StopException
            Throw
        Catch exception As Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

    Private Sub TrackKeyExists(ByVal baseKey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            aw = aw And CheckRegistryKeyExists(baseKey, path)
        Catch stopEx As StopException
            Throw
        Catch exception As Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

    Private Sub ScanKeyTree(ByVal baseKey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            If baseKey IsNot Nothing Then
                Dim keyToRead As RegistryKey = baseKey.OpenSubKey(path, False)
                If keyToRead IsNot Nothing Then
                    Dim keys As String() = keyToRead.GetSubKeyNames
                    For num As Integer = 0 To keys.Length - 1
                        Dim str As String = keys(num)
                        Try
                            TrackKeyExists(baseKey, path & "" & str)
                            ScanKeyTree(baseKey, path & "" & str)
                        Catch stopEx As StopException
                            Throw
                        Catch exception1 As Exception
                            ErrorLogger.c(exception1)
                        End Try
                    Next
                End If
            End If
        Catch stopEx As StopException
            Throw
        Catch exception As Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

    Private Sub ScanValues(ByVal baseKey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            q("" & path)
            ah = baseKey.OpenSubKey(path, False)
            If ah IsNot Nothing Then
                Dim names As String() = ah.GetValueNames
                For num As Integer = 0 To names.Length - 1
                    Dim str As String = names(num)
                    Try
                        If ah.GetValueKind(str) = RegistryValueKind.String OrElse ah.GetValueKind(str) = RegistryValueKind.ExpandString Then
                            ag = CStr(ah.GetValue(str))
                        Else
                            ag = ""
                        End If
                    Catch stopEx As StopException
                        Throw
                    Catch exception1 As Exception
                        ErrorLogger.c(exception1)
                        ag = ""
                    End Try
                    Try
                        If ValueFilter.c(str) Then
                            EnqueueEntryWithFooter(baseKey.Name, path, str, ag, Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr("", 2227, New Object() {}), 2227, New Object() {}), 2227, New Object() {}), "")
                            k()
                        ElseIf ag <> "" AndAlso ValueFilter.c(ag) Then
                            EnqueueEntryWithFooter(baseKey.Name, path, str, ag, Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr("", 2227, New Object() {}), 2227, New Object() {}), 2227, New Object() {}), "")
                            k()
                        End If
                    Catch stopEx As StopException
                        Throw
                    Catch exception1 As Exception
                        ErrorLogger.c(exception1)
                    End Try
                Next
            End If
        Catch stopEx As StopException
            Throw
        Catch exception As Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

    Private Sub ScanSubKeys(ByVal baseKey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            Dim basicKey As RegistryKey = baseKey.OpenSubKey(path, True)
            If basicKey IsNot Nothing Then
                Dim keys As String() = basicKey.GetSubKeyNames
                For num As Integer = 0 To keys.Length - 1
                    Dim str As String = keys(num)
                    Try
                        If Not IsExcludedName(path & "" & str) Then
                            q("" & path & "" & str)
                            k()
                            If path = "" Then
                                ScanValues(baseKey, str)
                                ScanSubKeys(baseKey, str)
                            Else
                                If (path & "" & str).ToLower.EndsWith("") Then
                                    ScanKeyValues(baseKey, path & "" & str)
                                Else
                                    ScanValues(baseKey, path & "" & str)
                                End If
                                ScanSubKeys(baseKey, path & "" & str)
                            End If
                        End If
                    Catch stopEx As StopException
                        Throw
                    Catch exception1 As Exception
                        ErrorLogger.c(exception1)
                    End Try
                Next
            End If
        Catch stopEx As StopException
            Throw
        Catch exception As Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

    Protected Overrides Sub Execute()
        Me.ScanLocalMachine()
        Me.ScanHive(Registry.CurrentUser, "")
        Me.ScanHive(Registry.LocalMachine, "")
    End Sub

    Public Sub ScanHive(ByVal baseKey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Me.ScanValues(baseKey, path)
        Me.ScanSubKeys(baseKey, path)
    End Sub

    Public Sub ScanLocalMachine()
        q("")
        k()
        Try
            ah = Registry.LocalMachine.OpenSubKey("", True)
            If ah IsNot Nothing Then
                Dim keys As String() = ah.GetSubKeyNames
                For num As Integer = 0 To keys.Length - 1
                    af = keys(num)
                    q("" & af)
                    k()
                    TrackKeyExists(Registry.LocalMachine, "" & af)
                    ScanKeyTree(Registry.LocalMachine, "" & af)
                    If aw Then
                        EnqueueEntryWithFooter("", "" & af, "", "", Localizator.SG.Tr("", 2226, New Object() {}), "")
                    End If
                    aw = True
                Next
            End If
        Catch stopEx As StopException
            Throw
        Catch exception As Exception
            ErrorLogger.c(exception)
            Return
        End Try
        q("")
        k()
        Try
            ah = Registry.LocalMachine.OpenSubKey("", True)
            If ah IsNot Nothing Then
                Dim keys2 As String() = ah.GetSubKeyNames
                For num As Integer = 0 To keys2.Length - 1
                    af = keys2(num)
                    q("" & af)
                    k()
                    ScanEmptyKeys(Registry.LocalMachine, "" & af)
                Next
            End If
        Catch stopEx As StopException
            Throw
        Catch exception As Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

    Public Sub ScanKeyValues(ByVal baseKey As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            ah = baseKey.OpenSubKey(path, True)
            If ah IsNot Nothing Then
                Dim names As String() = ah.GetValueNames
                For i As Integer = 0 To names.Length - 1
                    af = names(i)
                    q("" & path & "" & af)
                    k()
                    Try
                        ag = DecodeName(af)
                        If ValueFilter.c(ag) Then
                            EnqueueEntryWithFooter(baseKey.Name, path, af, ag, Localizator.SG.Tr(Localizator.SG.Tr(Localizator.SG.Tr("", 2227, New Object() {}), 2227, New Object() {}), 2227, New Object() {}), "")
                        End If
                    Catch exception1 As Exception
                        ErrorLogger.c(exception1)
                    End Try
                Next
            End If
        Catch stopEx As StopException
            Throw
        Catch exception As Exception
            ErrorLogger.c(exception)
        End Try
    End Sub

    Public Sub New()
        MyBase.New()

    End Sub

End Class
