' Holds one file or directory found on disk, with its path, shown size, size in bytes, type name
' and modified text, plus checked and visible flags that start true. Through IEntry it supplies
' listview cells, column headers, a context menu and a selection summary, and it exposes its
' checked flag as a boolean tweak named by its path. DeleteItem removes the file itself, or walks
' a directory recursively and deletes the files in it and in its subdirectories, ignoring failures
' so that one locked file does not stop the rest. BuildSummary casts every entry it receives to
' FileSystemItem.
Imports System.IO
Imports System.Windows.Forms
Imports Localizator

''' <summary>
''' Class of file information
''' </summary>
Public Class FileSystemItem : Inherits EventArgs : Implements IEntry, Interfaces.IBooleanTweaker

    ''' <summary>
    ''' Size arrives twice: strSize is the text shown in the list, and bytSize is the byte count
    ''' that BuildSummary adds up. After construction only the check and visible flags can change.
    ''' </summary>
    Public Sub New(ByVal bIsFile As Boolean, ByVal strPath As String, ByVal strSize As String, ByVal bytSize As Long, ByVal strTypeName As String, ByVal strModifyed As String)
        ' Set values from constructor parameters
        _bIsFile = bIsFile
        _strPath = strPath
        _strSize = strSize
        _strTypeName = strTypeName
        _strModifyed = strModifyed
        _bytSize = bytSize
    End Sub

    ''' <summary>
    ''' The tweak is named by the full path, so two items with the same path share a name.
    ''' </summary>
    Private ReadOnly Property IBooleanTweaker_Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return _strPath
        End Get
    End Property

    ''' <summary>
    ''' The tweak value and IsEnabled/SetEnabled use the same _bCheck flag, so a change through
    ''' either one shows in the other.
    ''' </summary>
    Private Property IBooleanTweaker_Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return Me.IsEnabled()
        End Get
        Set(ByVal value As Boolean)
            Me.SetEnabled(value)
        End Set
    End Property

    ''' <summary>
    ''' Delete this file or the files of this directory
    ''' </summary>
    Public Sub DeleteItem()
        ' Check is file or directory
        If _bIsFile Then
            ' Delete file
            SelfDeleteFile(_strPath)
            ' Without this Return, a file path would also be opened as a DirectoryInfo and walked.
            Return
        End If
        ' This is directory
        SelfDeleteDirectory(New DirectoryInfo(_strPath))
    End Sub

    Private Shared Sub SelfDeleteDirectory(ByVal Dir As DirectoryInfo)
        ' Recursive delete files and files from subdirectories
        For Each FileInDir As FileInfo In Dir.GetFiles
            ' Each file gets its own Try, so an error on one file moves on to the next. An error
            ' from the top-level Dir.GetFiles call is not caught here and reaches DeleteItem's
            ' caller.
            Try
                ' Delete file
                SelfDeleteFile(FileInDir.FullName)
                ' Sleep(0) gives up the rest of the time slice between deletions so other threads
                ' can run during a long walk.
                Threading.Thread.Sleep(0)
            Catch
            End Try
        Next
        ' Recursive calling this method for subdirectories
        For Each SubDir As DirectoryInfo In Dir.GetDirectories
            ' A subdirectory that cannot be listed throws from its own GetFiles, and that error is
            ' caught here, so its sibling folders are still processed.
            Try
                SelfDeleteDirectory(SubDir)
            Catch
            End Try
        Next
    End Sub

    Private Shared Sub SelfDeleteFile(ByVal FilePath As String)
        ' Try delete file
        Try
            ' File.Delete does not throw for a missing file. Any other error, such as a lock or
            ' denied access, is swallowed here.
            File.Delete(FilePath)
        Catch

        End Try
    End Sub

    Public Function IsEnabled() As Boolean Implements IEntry.IsEnabled
        Return _bCheck
    End Function

    Public Sub SetEnabled(ByVal Value As Boolean) Implements IEntry.SetEnabled
        _bCheck = Value
    End Sub

    Public Function GetFileName() As String Implements IEntry.GetFileName
        ' Get clear file name
        Dim fiFileInfo As New FileInfo(_strPath)
        ' FileInfo.Name keeps only the last path segment, e.g. C:\a\b.txt gives b.txt. For a
        ' directory path it gives the folder name.
        Return fiFileInfo.Name
    End Function

    Public Function GetPath() As String
        Return _strPath
    End Function

    Public Function GetDisplayPath() As String Implements IEntry.GetDisplayPath
        Return Me.GetPath()
    End Function

    ''' <summary>
    ''' Both menu items are bound to handlers on this instance, so they act on this item's path.
    ''' </summary>
    Public Function CreateContextMenu() As ContextMenu Implements IEntry.CreateContextMenu
        ' Create context menu for this file or directory
        Return New ContextMenu(New MenuItem() {
            New MenuItem(Translator.Tr(Translator.Tr("", 2185), 1142), AddressOf miContextOpen_Click),
            New MenuItem(Translator.Tr(Translator.Tr("", 2186), 1148), AddressOf miContextOpenFolder_Click)
        })
    End Function

    Public Function BuildSummary(ByVal arrDescriptions() As IEntry) As String Implements IEntry.BuildSummary
        ' Example: three entries of 100, 200 and 300 bytes give the count 3 and FormatSize(600).
        ' An empty array gives 0 and FormatSize(0).
        Dim bytAllSize As Long = 0
        Dim fsedFileInfo As FileSystemItem

        ' Calculate summary size of prepaired files
        For Each fcedFileObj As IEntry In arrDescriptions
            ' DirectCast throws InvalidCastException if any entry is another IEntry type.
            fsedFileInfo = DirectCast(fcedFileObj, FileSystemItem)
            bytAllSize += fsedFileInfo._bytSize
        Next

        Return String.Format(Translator.Tr(Translator.Tr("", 1307), 1106) & "" & Translator.Tr(Translator.Tr("", 2187), 1150) & Translator.Tr("", 2188), arrDescriptions.Length, AppContext.FormatSize(bytAllSize))
    End Function

    Public Function IsDirectory() As Boolean Implements IEntry.IsDirectory
        ' If this is a directory return true, overwise return false
        Return Not _bIsFile
    End Function

    Public Function IsVisible() As Boolean Implements IEntry.IsVisible
        Return _bVisible
    End Function

    Public Sub SetVisible(ByVal Value As Boolean) Implements IEntry.SetVisible
        _bVisible = Value
    End Sub

    ''' <summary>
    ''' The cells fill the columns in order. The third cell is one of two translated texts, picked
    ''' by _bIsFile.
    ''' </summary>
    Public Function GetSubItems() As String() Implements IEntry.GetSubItems
        ' Create and fill in items for listview
        Return New String() {_strPath, _strSize, If(_bIsFile, Translator.Tr(Translator.Tr("", 2189), 1123), Translator.Tr(Translator.Tr("", 2190), 1124)), _strTypeName}
    End Function

    Public Function CreateColumnHeaders() As ColumnHeader() Implements IEntry.CreateColumnHeaders
        ' Create columns for listview
        Dim chPath As New ColumnHeader
        chPath.Text = Translator.Tr(Translator.Tr("", 1251), 1118)
        ' Widths are in pixels.
        chPath.Width = 370

        Dim chSize As New ColumnHeader
        chSize.Text = Translator.Tr(Translator.Tr("", 2191), 1119)
        chSize.Width = 70
        chSize.TextAlign = HorizontalAlignment.Right
        chSize.Tag = True

        Dim chType As New ColumnHeader
        chType.Text = Translator.Tr(Translator.Tr("", 1301), 1120)
        chType.Width = 100
        chType.TextAlign = HorizontalAlignment.Center

        Dim chModified As New ColumnHeader
        chModified.Text = Translator.Tr(Translator.Tr("", 2192), 1121)
        chModified.Width = 150

        Return New ColumnHeader() {chPath, chSize, chType, chModified}
    End Function

    Private Sub miContextOpen_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Exceptions from Process.Start are logged instead of thrown, so a failed open does not
        ' escape the click handler.
        Try
            ' Open file in standard OS app
            Process.Start(Translator.Tr("", 2193), _strPath)
        Catch ex As Exception
            ErrorLogger.WriteError(ex)
        End Try
    End Sub

    Private Sub miContextOpenFolder_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim diDirectory As DirectoryInfo

        ' For a root path, GetParent returns Nothing, and the FullName access then throws into the
        ' Catch, which logs it.
        Try
            ' Get parent directory for file
            diDirectory = Directory.GetParent(_strPath)

            ' Open directory in standard OS app
            Process.Start(Translator.Tr("", 2193), diDirectory.FullName)
        Catch ex As Exception
            ErrorLogger.WriteError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The empty string adds nothing, so the size text follows the path directly, e.g. C:\a.txt and
    ''' 1 KB give C:\a.txt1 KB.
    ''' </summary>
    Public Overrides Function ToString() As String
        ' Text for statusbar
        Return _strPath & "" & _strSize
    End Function

    ' Vars
    Private ReadOnly _strModifyed As String
    Private ReadOnly _bIsFile As Boolean
    Private ReadOnly _strPath As String
    Private ReadOnly _strSize As String
    Private ReadOnly _bytSize As Long
    Private ReadOnly _strTypeName As String

    ' Convertible to checkbox
    Private _bCheck As Boolean = True
    ''' <summary>
    ''' Both flags start true, so every new item is checked and shown until changed.
    ''' </summary>
    Private _bVisible As Boolean = True
End Class
