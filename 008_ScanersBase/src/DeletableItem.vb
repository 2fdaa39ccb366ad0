' Represents one scan result, either a single file or a folder whose files are removed, and
' exposes it through IDeletableItem and as a named on/off setting through IBooleanTweaker. The
' loaded flag given to the constructor picks the mode, and Delete and IsDirectory branch on it.
' The enabled and selected flags start true and callers toggle them. The numeric size is used only
' for totals in BuildDeleteMessage, while amount, size and type are kept as display text. The
' context menu starts Explorer on the item or on its parent folder.
Imports System.IO
Imports System.Windows.Forms


Public Class DeletableItem
    Inherits EventArgs

    Implements IDeletableItem, Interfaces.IBooleanTweaker

    Public Sub New(ByVal loaded As Boolean, ByVal itemPath As String, ByVal amountText As String, ByVal unKilo As Long, ByVal sizeText As String, ByVal typeText As String)

        ' Both flags start true, so a new item counts as enabled and selected until a caller
        ' clears them.
        _enabled = True
        _selected = True

        _Loaded = loaded
        _Name_ = itemPath
        Amount = amountText
        SizeKb = sizeText
        Type = typeText
        _UnKilo = unKilo

    End Sub

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return _Name_
        End Get
    End Property

    ''' <summary>
    ''' Maps the IBooleanTweaker value onto the enabled flag, so toggling it through either
    ''' interface changes the same state.
    ''' </summary>
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return IsEnabled()
        End Get
        Set(ByVal newValue As Boolean)
            SetEnabled(newValue)
        End Set
    End Property

    Public Sub Delete() Implements IDeletableItem.h
        ' A loaded item is removed as one path; otherwise only the files found in the folder tree
        ' are passed to FileSystemUtil.a, and the folders themselves are not.
        If _Loaded Then
            FileSystemUtil.a(_Name_, True)
        Else
            DeleteContents(New DirectoryInfo(_Name_))
        End If
    End Sub

    Private Shared Sub DeleteContents(ByVal folder As DirectoryInfo)
        ' GetFiles sits outside the Try, so a missing or unreadable folder throws to the caller; a
        ' failure on one file is swallowed so the others continue, and Sleep(0) yields between
        ' files.
        For Each en As FileInfo In folder.GetFiles
            Try
                FileSystemUtil.a(en.FullName, True)
                Threading.Thread.Sleep(0)
            Catch
            End Try
        Next

        For Each di As DirectoryInfo In folder.GetDirectories
            Try
                DeleteContents(di)
            Catch
            End Try
        Next


    End Sub

    Public Function IsEnabled() As Boolean Implements IDeletableItem.a
        Return _enabled
    End Function

    Public Sub SetEnabled(ByVal enabled As Boolean) Implements IDeletableItem.a
        _enabled = enabled
    End Sub

    Public Function FileName() As String Implements IDeletableItem.b
        Dim info As New FileInfo(_Name_)
        Return info.Name
    End Function

    Public Function FullPath() As String
        Return _Name_
    End Function

    Public Function GetPath() As String Implements IDeletableItem.d
        Return FullPath()
    End Function

    Public Function BuildContextMenu() As ContextMenu Implements IDeletableItem.e

        Dim openItem As New MenuItem("Open", AddressOf Open_Click)
        Dim folderItem As New MenuItem("Open containing folder", AddressOf OpenFolder_Click)
        Dim menu As New ContextMenu({openItem, folderItem})

        Return menu

    End Function

    Public Function BuildDeleteMessage(ByVal items As IDeletableItem()) As String

        Dim total As Long
        ' Every element is cast to DeletableItem, so any other IDeletableItem type throws
        ' InvalidCastException; an empty array gives 0 files and a total of 0, and sizes 1024 and
        ' 2048 pass 3072 to SizeFormatter.a.
        For Each item As DeletableItem In items
            total += item._UnKilo
        Next


        Return String.Format("Delete ({0} files, {1} MB)", items.Length, SizeFormatter.a(total))

    End Function

    Public Function IsDirectory() As Boolean Implements IDeletableItem.f
        Return Not _Loaded
    End Function

    Public Function IsSelected() As Boolean Implements IDeletableItem.g
        Return _selected
    End Function

    Public Sub SetSelected(ByVal selected As Boolean) Implements IDeletableItem.b
        _selected = selected
    End Sub

    Dim _enabled As Boolean
    Dim _selected As Boolean

    Dim _Loaded As Boolean
    Dim _Name_ As String
    Dim _UnKilo As Long
    Public Amount As String
    Public Type As String
    Public SizeKb As String


    Private Sub Open_Click(ByVal sender As Object, ByVal e As EventArgs)

        Try
            ' The quotes keep a path that contains spaces as one argument to Explorer.
            System.Diagnostics.Process.Start("explorer", """" & _Name_ & """")
        Catch ex As Exception

            ErrorLogger.b(ex)
        End Try

    End Sub

    Private Sub OpenFolder_Click(ByVal sender As Object, ByVal e As EventArgs)

        Try
            ' GetParent returns Nothing for a root such as C:\, so parent.FullName throws and the
            ' error is logged.
            Dim parent As DirectoryInfo = System.IO.Directory.GetParent(_Name_)
            System.Diagnostics.Process.Start("explorer", """" & parent.FullName & """")
        Catch ex As Exception

            ErrorLogger.b(ex)
        End Try

    End Sub

    Public Overrides Function ToString() As String
        Return _Name_ & " " & Amount
    End Function


End Class
