''' <summary>
''' Holds one found file or directory with its path, category, size and file name. It presents that
''' item to list views through IItemInfo and to boolean tweaking through IBooleanTweaker, whose Name
''' is the path and whose Value is the same enabled flag that GetEnabled and SetEnabled use.
''' GetColumns and GetInfoArray produce matching four-column headers and rows, and BuildSummary
''' totals the sizes of a selection. BuildContextMenu wires two menu items to handlers that start a
''' process on the item or on its parent folder. RemoveItem deletes the file, or every file under
''' the directory tree, and swallows per-file errors.
''' </summary>
Public Class TweakItem2
    Inherits EventArgs
    Implements IItemInfo, Interfaces.IBooleanTweaker


    Private enabled As Boolean = True ' Az objektum megjelöléséhez
    Private visible As Boolean = True ' Az objektumot ki kell-e tiltani, vagy engedélyezni

    Private itemPath As String ' Path
    Private category As String
    Private size As Long ' Size
    Private fileName As String
    Private tickName As String ' Tickname
    ''' <summary>
    ''' Chooses between single-file deletion and the tree walk in RemoveItem, and picks the kind
    ''' label in GetInfoArray; IsDirectory returns its negation.
    ''' </summary>
    Private isFile As Boolean


#Region " Interface Interfaces.IBooleanTweaker "
    Private ReadOnly Property NameX() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Me.itemPath
        End Get
    End Property

    Private Property ValueX() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return Me.GetEnabled()
        End Get

        Set(ByVal value As Boolean)
            Me.SetEnabled(value)
        End Set
    End Property
#End Region


    ''' <summary>
    ''' No argument is checked. name_ becomes itemPath, which every path-based member reads, so a
    ''' relative path resolves against the current directory when the item is deleted or opened.
    ''' </summary>
    Public Sub New(ByVal isFile_ As Boolean, ByVal name_ As String, ByVal category_ As String, ByVal size_ As Long, ByVal filename_ As String, ByVal tickname_ As String)

        Me.isFile = isFile_
        Me.itemPath = name_
        Me.category = category_
        Me.fileName = filename_
        Me.tickName = tickname_
        Me.size = size_
    End Sub


    Public Sub RemoveItem() Implements IItemInfo.RemoveItem

        If Me.isFile Then
            FileParseDelete(Me.itemPath)
        Else
            Dim dirinfo As New System.IO.DirectoryInfo(Me.itemPath)
            DirectoryParseDelete(dirinfo)
        End If
    End Sub


    ''' <summary>
    ''' Only files are deleted: first those in this directory, then those in each subdirectory by
    ''' recursion, so the directory tree itself stays in place. A failing file or subdirectory is
    ''' skipped. However, if GetFiles or GetDirectories throws on the top directory, for example
    ''' because it is missing, the error propagates out of RemoveItem.
    ''' </summary>
    Private Shared Sub DirectoryParseDelete(ByVal DirectoryInfo As System.IO.DirectoryInfo)

        Dim fi As System.IO.FileInfo
        Dim di As System.IO.DirectoryInfo

        For Each fi In DirectoryInfo.GetFiles
            Try
                FileParseDelete(fi.FullName)

                ' Sleep(0) gives up the rest of the time slice after each file, so a long deletion
                ' yields to other threads.
                Threading.Thread.Sleep(0)
            Catch
            End Try
        Next

        For Each di In DirectoryInfo.GetDirectories
            Try
                DirectoryParseDelete(di)
            Catch
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Errors such as a locked file or a denied permission are swallowed. File.Delete does not
    ''' throw when the path simply does not exist.
    ''' </summary>
    Private Shared Sub FileParseDelete(ByVal filename As String)
        Try
            System.IO.File.Delete(filename)
        Catch
        End Try
    End Sub

#Region " Tulajdonságok (Impementálva az IItemInfo interfészből) "

    Public Function GetEnabled() As Boolean Implements IItemInfo.GetEnabled
        Return enabled
    End Function

    Public Sub SetEnabled(ByVal value As Boolean) Implements IItemInfo.SetEnabled
        enabled = value
    End Sub


    Public Function GetFileName() As String Implements IItemInfo.GetFileName
        ' FileInfo.Name is the last path segment. For example, C:\Temp\a.log gives a.log, and a
        ' directory path gives the folder name.
        Dim fii As New System.IO.FileInfo(Me.itemPath)
        Return fii.Name
    End Function

    Public Function GetPath() As String
        Return Me.itemPath
    End Function

    Public Function GetFullPath() As String Implements IItemInfo.GetFullPath
        Return Me.GetPath()
    End Function

    Public Function BuildContextMenu() As System.Windows.Forms.ContextMenu Implements IItemInfo.BuildContextMenu

        ' Contextmenu létrehozása
        Dim openItem As New System.Windows.Forms.MenuItem(Localizator.SG.Tr(Localizator.SG.Tr(Module1.GetString("", 5), 2185), 1142), AddressOf Me.OpenItem_Click)
        Dim openFolder As New System.Windows.Forms.MenuItem(Localizator.SG.Tr(Localizator.SG.Tr(Module1.GetString("", 5), 2186), 1148), AddressOf Me.OpenParentFolder_Click)
        Dim menu As New System.Windows.Forms.ContextMenu(New System.Windows.Forms.MenuItem() {openItem, openFolder})

        ' Eredménnyel térünk vissza
        Return menu
    End Function

    ''' <summary>
    ''' Every element must be a TweakItem2, or DirectCast throws InvalidCastException. An empty
    ''' array gives a count of 0 and a total of 0. Items of 1024 and 2048 bytes give a count of 2
    ''' and FormatSize(3072).
    ''' </summary>
    Public Function BuildSummary(ByVal gatorArray() As IItemInfo) As String Implements IItemInfo.BuildSummary
        Dim totalSize As Long = 0
        Dim item As TweakItem2
        Dim info As IItemInfo

        For Each info In gatorArray
            item = DirectCast(info, TweakItem2)
            totalSize += item.size
        Next

        ' The format text is assembled from several pieces and receives the item count as argument
        ' 0 and the formatted total size as argument 1.
        Return String.Format(Localizator.SG.Tr(Localizator.SG.Tr(Module1.GetString("", 17), 1307), 1106) & Module1.GetString("", 17) & Localizator.SG.Tr(Localizator.SG.Tr(Module1.GetString("", 17), 2187), 1150) & Localizator.SG.Tr(Module1.GetString("", 17), 2188), gatorArray.Length, Globals.FormatSize(totalSize))
    End Function

    Public Function IsDirectory() As Boolean Implements IItemInfo.IsDirectory
        Return Not Me.isFile
    End Function

    Public Function IsVisible() As Boolean Implements IItemInfo.IsVisible
        Return visible
    End Function

    Public Sub SetVisible(ByVal value As Boolean) Implements IItemInfo.SetVisible
        visible = value
    End Sub

    Public Function GetInfoArray() As String() Implements IItemInfo.GetInfoArray
        ' Dim info(3) declares an upper bound of 3, so the array has four elements, filled in the
        ' same order as the four headers from GetColumns.
        Dim info(3) As String
        info(0) = Me.itemPath
        info(1) = Me.category
        If Me.isFile Then
            info(2) = Localizator.SG.Tr(Localizator.SG.Tr(Module1.GetString("", 18), 2189), 1123)
        Else
            info(2) = Localizator.SG.Tr(Localizator.SG.Tr(Module1.GetString("", 18), 2190), 1124)
        End If
        info(3) = Me.fileName
        Return info
    End Function
#End Region

    Public Function GetColumns() As System.Windows.Forms.ColumnHeader() Implements IItemInfo.GetColumns

        ' Címsorok létrehozása

        Dim columnHeader = New System.Windows.Forms.ColumnHeader

        columnHeader.Text = Localizator.SG.Tr(Localizator.SG.Tr(Module1.GetString("", 6), 1251), 1118)
        columnHeader.Width = 370

        Dim columnHeader1 As New System.Windows.Forms.ColumnHeader

        columnHeader1.Text = Localizator.SG.Tr(Localizator.SG.Tr(Module1.GetString("", 6), 2191), 1119)
        columnHeader1.Width = 70
        columnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        columnHeader1.Tag = True


        Dim columnHeader2 As New System.Windows.Forms.ColumnHeader

        columnHeader2.Text = Localizator.SG.Tr(Localizator.SG.Tr(Module1.GetString("", 6), 1301), 1120)
        columnHeader2.Width = 100
        columnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center


        Dim columnHeader3 As New System.Windows.Forms.ColumnHeader

        columnHeader3.Text = Localizator.SG.Tr(Localizator.SG.Tr(Module1.GetString("", 6), 2192), 1121)
        columnHeader3.Width = 150

        ' Columnheaders tömb létrehozása
        Dim headers As System.Windows.Forms.ColumnHeader() = New System.Windows.Forms.ColumnHeader() {columnHeader, columnHeader1, columnHeader2, columnHeader3}


        ' Az eredményekkel térünk vissza
        Return headers
    End Function


#Region " ContextMenu handlers "

    Private Sub OpenParentFolder_Click(ByVal sender As Object, ByVal e As EventArgs)

        ' A parent Directory tartalmát adjuk be.
        Try
            Dim directoryInfo As System.IO.DirectoryInfo

            ' Info about Parent Directory
            directoryInfo = System.IO.Directory.GetParent(Me.itemPath)

            Process.Start(Localizator.SG.Tr(Module1.GetString("", 6), 2193), directoryInfo.FullName)
        Catch ex As Exception
            ErrorLogger.Show(ex)
        End Try
    End Sub

    Private Sub OpenItem_Click(ByVal sender As Object, ByVal e As EventArgs)

        ' Az objektumot adjuk be.
        Try
            ' The item path is passed as the argument to the program named by the looked-up
            ' string, and any failure goes to ErrorLogger.Show.
            Process.Start(Localizator.SG.Tr(Module1.GetString("", 9), 2193), Me.itemPath)
        Catch ex As Exception
            ErrorLogger.Show(ex)
        End Try
    End Sub
#End Region

    Public Overrides Function ToString() As String
        ' Joins the path and the category with a fixed separator string.
        Return Me.itemPath & Module1.GetString("", 11) & Me.category
    End Function

End Class
