Imports System.IO
Imports System.Text

''' <summary>
''' A shortcut (.lnk) file read and written from its own bytes (the Shell Link binary format), so no
''' shell object is needed: b() gives the command it starts (the target - the LinkInfo local base
''' path, else the relative path - with its arguments); a() sets that command and c() saves it.
''' </summary>
Public Class ShortcutReader

    Private Const HasLinkTargetIdList As Integer = &H1
    Private Const HasLinkInfo As Integer = &H2
    Private Const HasName As Integer = &H4
    Private Const HasRelativePath As Integer = &H8
    Private Const HasWorkingDir As Integer = &H10
    Private Const HasArguments As Integer = &H20
    Private Const IsUnicode As Integer = &H80
    Private Shared ReadOnly LinkClsid As New Guid("00021401-0000-0000-C000-000000000046")

    Private ReadOnly m_file As String
    Private m_target As String = ""
    Private m_arguments As String = ""

    Public Sub New(ByVal file As String)
        m_file = file
        If IO.File.Exists(file) Then Read()
    End Sub

    ''' <summary>Sets the command the shortcut starts: a quoted path, or a path up to the first space, then its arguments.</summary>
    Public Sub a(ByVal command As String)
        command = Trim(command)
        Dim split As Integer = If(command.StartsWith(""""), command.IndexOf(""""c, 1), command.IndexOf(" "c))
        If split < 0 OrElse IO.File.Exists(command) Then
            m_target = command.Trim(""""c) : m_arguments = ""
        Else
            m_target = command.Substring(0, split).Trim(""""c) : m_arguments = Trim(command.Substring(split + 1))
        End If
    End Sub

    ''' <summary>The command the shortcut starts: its target, quoted and followed by the arguments when it has any.</summary>
    Public Function b() As String
        If m_arguments = "" Then Return m_target
        Return """" & m_target & """ " & m_arguments
    End Function

    ''' <summary>Saves the shortcut: header, a LinkInfo holding the target as local base path, and the arguments.</summary>
    Public Sub c()
        Dim flags As Integer = HasLinkInfo Or IsUnicode Or If(m_arguments = "", 0, HasArguments)
        Dim path As Byte() = Encoding.Default.GetBytes(m_target & ChrW(0))
        Using writer As New BinaryWriter(File.Create(m_file), Encoding.Unicode)
            writer.Write(&H4C) : writer.Write(LinkClsid.ToByteArray()) : writer.Write(flags)
            writer.Write(New Byte(&H4C - 24 - 1) {}) ' attributes, times, size, icon, show command, hot key: zero
            ' LinkInfo: size, header size, VolumeIDAndLocalBasePath, volume id, base path, no network part, suffix.
            writer.Write(&H1C + 17 + path.Length + 1) : writer.Write(&H1C) : writer.Write(1)
            writer.Write(&H1C) : writer.Write(&H1C + 17) : writer.Write(0) : writer.Write(&H1C + 17 + path.Length)
            writer.Write(17) : writer.Write(3) : writer.Write(0) : writer.Write(16) : writer.Write(CByte(0))
            writer.Write(path) : writer.Write(CByte(0))
            If m_arguments <> "" Then
                writer.Write(CShort(m_arguments.Length)) : writer.Write(m_arguments.ToCharArray())
            End If
            writer.Write(0)
        End Using
    End Sub

    Private Sub Read()
        Dim data As Byte() = File.ReadAllBytes(m_file)
        If data.Length < &H4C OrElse BitConverter.ToInt32(data, 0) <> &H4C Then Return
        Dim flags As Integer = BitConverter.ToInt32(data, 20)
        Dim unicode As Boolean = (flags And IsUnicode) <> 0
        Dim pos As Integer = &H4C
        If (flags And HasLinkTargetIdList) <> 0 Then pos += 2 + BitConverter.ToUInt16(data, pos)
        If (flags And HasLinkInfo) <> 0 Then
            Dim infoSize As Integer = BitConverter.ToInt32(data, pos)
            Dim headerSize As Integer = BitConverter.ToInt32(data, pos + 4)
            If (BitConverter.ToInt32(data, pos + 8) And 1) <> 0 Then
                If headerSize >= &H24 Then
                    m_target = ReadText(data, pos + BitConverter.ToInt32(data, pos + 28), True) &
                               ReadText(data, pos + BitConverter.ToInt32(data, pos + 32), True)
                Else
                    m_target = ReadText(data, pos + BitConverter.ToInt32(data, pos + 16), False) &
                               ReadText(data, pos + BitConverter.ToInt32(data, pos + 24), False)
                End If
            End If
            pos += infoSize
        End If
        Dim relative As String = ""
        For Each present As Integer In New Integer() {HasName, HasRelativePath, HasWorkingDir, HasArguments}
            If (flags And present) = 0 Then Continue For
            Dim count As Integer = BitConverter.ToUInt16(data, pos)
            Dim size As Integer = If(unicode, count * 2, count)
            Dim text As String = If(unicode, Encoding.Unicode, Encoding.Default).GetString(data, pos + 2, size)
            pos += 2 + size
            If present = HasRelativePath Then relative = text
            If present = HasArguments Then m_arguments = text
        Next
        If m_target = "" AndAlso relative <> "" Then
            m_target = IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(IO.Path.GetFullPath(m_file)), relative))
        End If
    End Sub

    Private Shared Function ReadText(ByVal data As Byte(), ByVal start As Integer, ByVal unicode As Boolean) As String
        Dim finish As Integer = start
        If unicode Then
            While finish + 1 < data.Length AndAlso (data(finish) <> 0 OrElse data(finish + 1) <> 0)
                finish += 2
            End While
            Return Encoding.Unicode.GetString(data, start, finish - start)
        End If
        While finish < data.Length AndAlso data(finish) <> 0
            finish += 1
        End While
        Return Encoding.Default.GetString(data, start, finish - start)
    End Function

End Class
