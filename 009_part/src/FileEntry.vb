' Represents one file or directory found by a scan. It exposes the item both as an IRegistryItem
' and as an IBooleanTweaker, and both read and write the same enabled flag. Delete removes a
' single file, or walks a directory tree and deletes the files in it. The context menu opens the
' item or its parent folder in explorer, and BuildDeleteMessage adds up the sizes of a selection
' of entries.
Imports System.IO
Imports System.Threading
Imports Interfaces

Partial Public Class FileEntry
  Inherits EventArgs
  Implements IRegistryItem, IBooleanTweaker

  ''' <summary>
  ''' Every new entry starts both enabled and selected. The isFile flag later decides whether Delete
  ''' and IsDirectory treat the path as a file or as a directory.
  ''' </summary>
  Public Sub New(ByVal isFile As Boolean, ByVal path As String, ByVal description As String, ByVal size As Long, ByVal label As String, ByVal note As String)
    Me.enabled = True
    Me.selected = True
    Me.isFile = isFile
    Me.path = path
    Me.description = description
    Me.label = label
    Me.note = note
    Me.size = size
  End Sub

  Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
    Get
      Return Me.path
    End Get
  End Property

  ''' <summary>
  ''' The IBooleanTweaker value is the same flag that GetEnabled and SetEnabled use, so a change
  ''' made through either interface is seen by both.
  ''' </summary>
  Private Property Value As Boolean Implements IBooleanTweaker.Value
    Get
      Return GetEnabled()
    End Get
    Set(ByVal newValue As Boolean)
      SetEnabled(newValue)
    End Set
  End Property

  Private ReadOnly Property TweakerDescription As String Implements IBooleanTweaker.Description
    Get
      Return Me.ToString()
    End Get
  End Property

  Public Sub Delete() Implements IRegistryItem.Delete
    If Me.isFile Then
      DeleteFile(Me.path)
      Exit Sub
    End If

    DeleteDirectory(New DirectoryInfo(Me.path))
  End Sub

  ''' <summary>
  ''' Goes depth-first, deleting the files at each level before recursing into its subdirectories. A
  ''' failure on one file or one subdirectory is swallowed, so the rest of the tree is still
  ''' visited.
  ''' </summary>
  Private Shared Sub DeleteDirectory(ByVal dir As DirectoryInfo)
    For Each fl As FileInfo In dir.GetFiles()
      Try
        DeleteFile(fl.FullName)
        ' Yields the rest of the thread's time slice between deletions.
        Thread.Sleep(0)
      Catch
      End Try
    Next
    For Each dr In dir.GetDirectories
      Try
        DeleteDirectory(dr)
      Catch
      End Try
    Next
  End Sub

  ''' <summary>
  ''' Any exception from File.Delete is discarded, so a file that cannot be deleted is skipped
  ''' without notice.
  ''' </summary>
  Private Shared Sub DeleteFile(ByVal name As String)
    Try
      IO.File.Delete(name)
    Catch
    End Try
  End Sub

  Public Function GetEnabled() As Boolean Implements IRegistryItem.GetEnabled
    Return Me.enabled
  End Function

  Public Sub SetEnabled(ByVal value As Boolean) Implements IRegistryItem.SetEnabled
    Me.enabled = value
  End Sub

  Public Function GetFileName() As String Implements IRegistryItem.GetFileName
    Dim fl As New FileInfo(Me.path)
    Return fl.Name
  End Function

  Public Function GetPath() As String
    Return Me.path
  End Function

  Public Function GetFullPath() As String Implements IRegistryItem.GetFullPath
    Return Me.GetPath()
  End Function

  Public Function BuildContextMenu() As ContextMenu Implements IRegistryItem.BuildContextMenu
    ' Each caption comes from a nested lookup. The inner Get has the English literal as its
    ' fallback, and its result becomes the fallback text for the outer Get.
    Dim openItem As New MenuItem(Localizator.SG.Get(1142, Localizator.SG.Get(2185, "Open", New Object() {}), New Object() {}), AddressOf OpenItem_Click)
    Dim openFolderItem As New MenuItem(Localizator.SG.Get(1148, Localizator.SG.Get(2186, "Open containing folder", New Object() {}), New Object() {}), AddressOf OpenFolderItem_Click)
    Dim menu As ContextMenu
    menu = New ContextMenu(New MenuItem() {openItem, openFolderItem})
    Return menu
  End Function

  ''' <summary>
  ''' Each element is treated as a FileEntry so its size can be read, and the sizes are summed in
  ''' bytes before conversion. For two entries of 1000 and 3000 bytes, s is 4000, {0} is 2 and {1}
  ''' is AppHost.ToMegabytes(4000).
  ''' </summary>
  Public Function BuildDeleteMessage(ByVal items() As IRegistryItem) As String Implements IRegistryItem.BuildDeleteMessage
    Dim s As Long = 0

    Dim ht As FileEntry
    For Each ht In items
      s += ht.size
    Next

    Return String.Format(Localizator.SG.Get(1106, Localizator.SG.Get(1307, "Delete", New Object() {}), New Object() {}) + " ({0} " + Localizator.SG.Get(1150, Localizator.SG.Get(2187, "Files", New Object() {}), New Object() {}) + Localizator.SG.Get(2188, ", {1} MB)", New Object() {}), items.Length, AppHost.ToMegabytes(s))
  End Function

  Public Function IsDirectory() As Boolean Implements IRegistryItem.IsDirectory
    Return Not Me.isFile
  End Function

  ''' <summary>
  ''' The same selected flag answers both IsSelected and IsAdded.
  ''' </summary>
  Public Function IsSelected() As Boolean Implements IRegistryItem.IsSelected, IEntryEventArgs.IsAdded
    Return Me.selected
  End Function

  Public Sub SetSelected(ByVal value As Boolean) Implements IRegistryItem.SetSelected
    Me.selected = value
  End Sub

  Private Sub OpenItem_Click(ByVal sender As Object, ByVal e As EventArgs)
    Try
      Process.Start(Localizator.SG.Get(2193, "explorer", New Object() {}), Me.path)
    Catch ex As Exception
      ErrorLogger.LogException(ex)
    End Try
  End Sub

  Private Sub OpenFolderItem_Click(ByVal sender As Object, ByVal e As EventArgs)
    Try
      ' Starts explorer on the parent directory of the path, so for a file it opens the folder
      ' that holds it. Any error, including a path with no parent, is logged rather than thrown.
      Dim folder As DirectoryInfo = IO.Directory.GetParent(Me.path)
      Process.Start(Localizator.SG.Get(2193, "explorer", New Object() {}), folder.FullName)
    Catch ex As Exception
      ErrorLogger.LogException(ex)
    End Try
  End Sub

  Public Overrides Function ToString() As String
    Return Me.path + " " + Me.description
  End Function

End Class
