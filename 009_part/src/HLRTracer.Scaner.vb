' Three ScannerBase subclasses each walk part of the registry from their Execute override, and
' FolderShortcutTweak is a file or folder list item that can delete what it points to.
' RegistryTreeScanner visits every subkey depth first under the LocalMachine branch and then the
' CurrentUser branch, and folds each key's result into the shared flag be. RegistryValueClearer
' and RegistryValueCollector read the values of one LocalMachine key and pass matches to a. In
' every scanner ControlFlowException is rethrown, while any other exception is logged through
' ErrorLogger.c so the loop moves on to the next key or value. FolderShortcutTweak supplies list
' columns, a context menu, enabled and visible flags, and size totals through ITweakItem.
Imports Microsoft.Win32
Imports System.IO
Imports System.Windows.Forms
Imports Localizator

#Region "Registry Scanners"
''' <summary>
''' Обход веток реестра машины и пользователя с проверкой вложенных ключей
''' </summary>
Public Class RegistryTreeScanner
    Inherits ScannerBase

    ''' <summary>
    ''' Scans one key by calling k, q and then i. The result of i is combined into be with And, so a
    ''' single False keeps be False until ScanRegistry resets it.
    ''' </summary>
    Private Sub ScanKey(ByVal root As RegistryKey, ByVal keyPath As String)
        Try
            k()
            q("" & keyPath)
            be = be And i(root, keyPath)
        Catch ex As ControlFlowException
            ' The ControlFlowException catch must stay before the general one, so that exception
            ' passes through instead of being logged.
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Recurses depth first. Each child gets ScanKey before its own children are visited, so every
    ''' key below the start is scanned exactly once.
    ''' </summary>
    Private Sub ScanSubKeys(ByVal root As RegistryKey, ByVal keyPath As String)
        Dim key As RegistryKey
        Try
            If String.Equals(keyPath, "") Then Exit Sub
            key = root.OpenSubKey(keyPath)
            ' OpenSubKey returns Nothing when the key does not exist, and the branch is then
            ' skipped without error.
            If key Is Nothing Then Exit Sub
            For Each subName As String In key.GetSubKeyNames()
                ' The per-child Try means a key that throws, for example when access is denied, is
                ' logged, and its siblings are still scanned.
                Try
                    k()
                    q("" & keyPath & "" & subName)
                    ScanKey(root, keyPath & "" & subName)
                    ScanSubKeys(root, keyPath & "" & subName)
                Catch ex As ControlFlowException
                    Throw
                Catch ex As Exception
                    ErrorLogger.c(ex)
                End Try
            Next
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub

    Protected Overrides Sub Execute()
        ScanRegistry()
    End Sub

    ''' <summary>
    ''' If the LocalMachine key cannot be opened, the Exit Sub returns before the CurrentUser pass
    ''' runs.
    ''' </summary>
    Public Sub ScanRegistry()
        q("")
        k()
        Try
            ag = Registry.LocalMachine.OpenSubKey("")
            If ag Is Nothing Then Exit Sub
            For Each ae In ag.GetSubKeyNames()
                q("" & ae)
                k()
                ' Names are lower-cased before the four comparisons, so the exclusions match
                ' regardless of case.
                If ae.ToLower() <> "" AndAlso ae.ToLower() <> "" AndAlso ae.ToLower() <> "" AndAlso ae.ToLower() <> "" Then
                    ScanKey(Registry.LocalMachine, "" & ae)
                    ' ScanKey covers the top-level key and ScanSubKeys covers everything beneath
                    ' it. Together they leave be True only if every key in that subtree gave True.
                    ScanSubKeys(Registry.LocalMachine, "" & ae)
                    If be Then
                        a("", "" & ae, "", "", "")
                    End If
                    ' be is reset after each top-level subkey, so a result from one subtree never
                    ' carries into the next.
                    be = True
                End If
            Next
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
        Try
            ag = Registry.CurrentUser.OpenSubKey("")
            If ag Is Nothing Then Exit Sub
            For Each ae In ag.GetSubKeyNames()
                q("" & ae)
                k()
                If ae.ToLower() <> "" AndAlso ae.ToLower() <> "" AndAlso ae.ToLower() <> "" AndAlso ae.ToLower() <> "" Then
                    ScanKey(Registry.CurrentUser, "" & ae)
                    ScanSubKeys(Registry.CurrentUser, "" & ae)
                    If be Then
                        a("", "" & ae, "", "", "")
                    End If
                    be = True
                End If
            Next
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub
End Class

''' <summary>
''' Проверка значений ключа реестра машины для очистки
''' </summary>
Public Class RegistryValueClearer
    Inherits ScannerBase

    Protected Overrides Sub Execute()
        ClearValues()
    End Sub

    Public Sub ClearValues()
        q("")
        k()
        Try
            ' The key is opened writable. When the process lacks write access, the exception is
            ' logged by the outer catch and no values are checked.
            ag = Registry.LocalMachine.OpenSubKey("", True)
            If ag IsNot Nothing Then
                For Each ae In ag.GetValueNames()
                    q("" & ae)
                    k()
                    Try
                        ' A missing value yields the default given here rather than Nothing.
                        af = CStr(ag.GetValue(ae, ""))
                        ' This test is applied to the value name. CollectValues tests the value
                        ' text instead.
                        If ValueChecker.c(ae) Then
                            a("", "", ae, af, SG.Tr(SG.Tr("", 2228), 2228), "")
                        ElseIf CDbl(af) = 0 Then
                            a("", "", ae, CStr(0), SG.Tr(SG.Tr("", 2228), 2228), "")
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                Next
            End If
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub
End Class

''' <summary>
''' Сбор значений ключа реестра машины, указывающих на файлы
''' </summary>
Public Class RegistryValueCollector
    Inherits ScannerBase

    Protected Overrides Sub Execute()
        CollectValues()
    End Sub

    Public Sub CollectValues()
        Dim value As String
        q("")
        k()
        Try
            ag = Registry.LocalMachine.OpenSubKey("")
            If ag IsNot Nothing Then
                For Each ae In ag.GetValueNames()
                    q("" & ae)
                    k()
                    Try
                        value = CStr(ag.GetValue(ae, ""))
                        ' The value is first tested as it stands, then again with a prefix made
                        ' from the parent of the system folder. For example, if the system folder
                        ' is C:\Windows\System32, the prefix comes from C:\Windows.
                        If ValueChecker.c(value) Then
                            a("", "", ae, value, "")
                        ElseIf ValueChecker.c(String.Concat(Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.System)), "", value)) Then
                            a("", "", ae, value, "")
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.c(ex)
                    End Try
                Next
            End If
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try
    End Sub
End Class
#End Region

#Region "Folder Tweak Class"
''' <summary>
''' Элемент очистки - файл или папка, с размером и описанием
''' </summary>
Public Class FolderShortcutTweak
    Inherits EventArgs
    Implements ITweakItem, Interfaces.IBooleanTweaker

    ''' <summary>
    ''' New items start enabled and visible.
    ''' </summary>
    Private _enabled As Boolean = True
    Private _visible As Boolean = True
    Private _isFile As Boolean
    Private _path As String
    Private _sizeText As String
    Private _description As String
    Private _extra As String
    ''' <summary>
    ''' _size is the raw byte count summed by GetTotalSize, while _sizeText is the text shown in the
    ''' size column.
    ''' </summary>
    Private _size As Long

    Public Sub New(ByVal isFile As Boolean, ByVal path As String, ByVal sizeText As String, ByVal size As Long, ByVal description As String, ByVal extra As String)
        _isFile = isFile
        _path = path
        _sizeText = sizeText
        _description = description
        _extra = extra
        _size = size
    End Sub

#Region "Interface Properties"
    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return _path
        End Get
    End Property

    ''' <summary>
    ''' Maps the IBooleanTweaker flag onto the same _enabled field used by ITweakItem, so both
    ''' interfaces see one state.
    ''' </summary>
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return IsEnabled()
        End Get
        Set(ByVal newValue As Boolean)
            SetEnabled(newValue)
        End Set
    End Property
#End Region

#Region "Private functions"
    ''' <summary>
    ''' Рекурсивное удаление файлов в папке
    ''' </summary>
    Private Shared Sub DeleteDirectoryContents(ByVal dir As DirectoryInfo)
        ' Only files are deleted. Subfolders are recursed into but not removed, so the folder tree
        ' itself is left in place.
        For Each file As FileInfo In dir.GetFiles()
            Try
                DeleteFile(file.FullName)
                ' Sleep(0) gives up the rest of the thread's time slice between deletions.
                System.Threading.Thread.Sleep(0)
            Catch
            End Try
        Next
        ' A failure inside one subfolder is swallowed, and deletion continues with the next
        ' sibling.
        For Each subDir As DirectoryInfo In dir.GetDirectories()
            Try
                DeleteDirectoryContents(subDir)
            Catch
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Any error from File.Delete is swallowed, so callers get no signal that a file remained.
    ''' </summary>
    Private Shared Sub DeleteFile(ByVal filePath As String)
        Try
            File.Delete(filePath)
        Catch
        End Try
    End Sub

    Private Sub OpenItem(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Starts the program named by the SG.Tr string with the item path as its argument. A
            ' failure is logged through ErrorLogger.b instead of thrown.
            Process.Start(SG.Tr("", 2193), _path)
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    Private Sub OpenParentFolder(ByVal sender As Object, ByVal e As EventArgs)
        Dim parent As DirectoryInfo
        Try
            ' GetParent returns Nothing for a root path. The resulting exception on FullName is
            ' caught and logged.
            parent = Directory.GetParent(_path)
            Process.Start(SG.Tr("", 2193), parent.FullName)
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub
#End Region

#Region "Public Functions"
    ''' <summary>
    ''' Удаление файла или содержимого папки
    ''' </summary>
    Public Sub Open()
        ' A file item deletes the file itself, while a folder item deletes only the files within
        ' it.
        If _isFile Then
            DeleteFile(_path)
            Return
        End If
        DeleteDirectoryContents(New DirectoryInfo(_path))
    End Sub

    Public Function IsEnabled() As Boolean Implements ITweakItem.a
        Return _enabled
    End Function

    Public Sub SetEnabled(ByVal enabled As Boolean) Implements ITweakItem.a
        _enabled = enabled
    End Sub

    ''' <summary>
    ''' FileInfo.Name yields the last path segment, so a folder path also gives its folder name.
    ''' </summary>
    Public Function GetFileName() As String Implements ITweakItem.b
        Dim info As FileInfo = New FileInfo(_path)
        Return info.Name
    End Function

    Public Function GetPath() As String
        Return _path
    End Function

    Public Function GetLocation() As String Implements ITweakItem.d
        Return GetPath()
    End Function

    ''' <summary>
    ''' Элементы контекстного меню
    ''' </summary>
    Public Function BuildContextMenu() As ContextMenu Implements ITweakItem.e
        Dim OpenElement As MenuItem = New MenuItem(SG.Tr(SG.Tr("", 2185), 1142), New EventHandler(AddressOf OpenItem))
        Dim ParentFolder As MenuItem = New MenuItem(SG.Tr(SG.Tr("", 2186), 1148), New EventHandler(AddressOf OpenParentFolder))
        Dim AllElements() As MenuItem = {OpenElement, ParentFolder}
        Dim CMenu As ContextMenu = New ContextMenu(AllElements)
        Return CMenu
    End Function

    ''' <summary>
    ''' Суммарный размер выбранных элементов
    ''' </summary>
    Public Function GetTotalSize(ByVal items() As ITweakItem) As String
        Dim total As Long = 0
        ' Each element is cast to FolderShortcutTweak, so an array holding another ITweakItem type
        ' throws InvalidCastException.
        For Each item As FolderShortcutTweak In items
            total += item._size
        Next
        ' The count and the total are the format arguments. For example, sizes 100 and 250 pass 2
        ' items and a total of 350 to AppContext.a.
        Return String.Format(SG.Tr(SG.Tr("", 1307), 1106) & "" & SG.Tr(SG.Tr("", 2187), 1150) & SG.Tr("", 2188), items.Length, AppContext.a(total))
    End Function

    Public Function IsDirectory() As Boolean Implements ITweakItem.f
        Return Not _isFile
    End Function

    Public Function IsVisible() As Boolean Implements ITweakItem.g
        Return _visible
    End Function

    Public Sub SetVisible(ByVal visible As Boolean) Implements ITweakItem.b
        _visible = visible
    End Sub

    ''' <summary>
    ''' Значения колонок для отображения в списке
    ''' </summary>
    Public Function GetColumnValues() As String() Implements ITweakItem.i
        ' Dim values(3) creates four slots, indexes 0 to 3, in the same order as the four headers
        ' from GetColumnHeaders.
        Dim values(3) As String
        values(0) = _path
        values(1) = _sizeText
        ' The type column text is chosen by _isFile, so files and folders show different labels.
        values(2) = If(_isFile, SG.Tr(SG.Tr("", 2189), 1123), SG.Tr(SG.Tr("", 2190), 1124))
        values(3) = _description
        Return values
    End Function

    ''' <summary>
    ''' Заголовки колонок списка
    ''' </summary>
    Public Function GetColumnHeaders() As ColumnHeader()
        ' Widths and alignments are fixed here. The order of AllColumns must stay in step with
        ' GetColumnValues.
        Dim PathColumn As ColumnHeader = New ColumnHeader()
        PathColumn.Text = SG.Tr(SG.Tr("", 1251), 1118)
        PathColumn.Width = 370
        Dim SizeColumn As ColumnHeader = New ColumnHeader()
        SizeColumn.Text = SG.Tr(SG.Tr("", 2191), 1119)
        SizeColumn.Width = 70
        SizeColumn.TextAlign = HorizontalAlignment.Right
        SizeColumn.Tag = True
        Dim TypeColumn As ColumnHeader = New ColumnHeader()
        TypeColumn.Text = SG.Tr(SG.Tr("", 1301), 1120)
        TypeColumn.Width = 100
        TypeColumn.TextAlign = HorizontalAlignment.Center
        Dim InfoColumn As ColumnHeader = New ColumnHeader()
        InfoColumn.Text = SG.Tr(SG.Tr("", 2192), 1121)
        InfoColumn.Width = 150
        Dim AllColumns() As ColumnHeader = {PathColumn, SizeColumn, TypeColumn, InfoColumn}
        Return AllColumns
    End Function

    ''' <summary>
    ''' Joins the path and the size text into a single string.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return _path & "" & _sizeText
    End Function
#End Region

End Class
#End Region
