' Represents one file or directory found by a scan as a selectable entry: the constructor fixes
' its path, value name, size, extra info and tooltip, and only the delete and visible flags change
' afterward. The IBooleanTweaker Value property and the ITweakItem GetEnabled/SetEnabled pair read
' and write the same m_IsToDelete flag. DeleteTarget removes the file, or for directory entries
' the files inside the tree, swallowing per-file failures. The other members supply WinForms
' column headers, per-row log data, a summary over several items, and a context menu that opens
' the path or its parent with Process.Start.
Imports System.IO
Imports System.Threading

Public Class PathTweakItem : Inherits EventArgs : Implements ITweakItem, Interfaces.IBooleanTweaker

#Region " Constructors "

    ''' <summary>
    ''' IsValue True marks a file entry and False a directory entry. ValueSize is read only by
    ''' BuildSummary.
    ''' </summary>
    Public Sub New(ByVal IsValue As Boolean, ByVal KeyName As String, ByVal ValueName As String, ByVal ValueSize As Long, ByVal ExtendedInfo As String, ByVal ToolTip As String)
        Me.m_IsValue = IsValue
        Me.m_Name = KeyName
        Me.m_ValueName = ValueName
        Me.m_ExtendedInfo = ExtendedInfo
        Me.m_ToolTip = ToolTip
        Me.m_Size = ValueSize
    End Sub

#End Region

#Region " Fields "

    ''' <summary>
    ''' Starts True, so every new item begins marked for deletion until SetEnabled or Value turns it
    ''' off.
    ''' </summary>
    Private m_IsToDelete As Boolean = True
    Private m_IsVisible As Boolean = True
    Private ReadOnly m_IsValue As Boolean
    Private ReadOnly m_Name As String
    Private ReadOnly m_ValueName As String
    Private ReadOnly m_ExtendedInfo As String
    Private ReadOnly m_ToolTip As String
    Private ReadOnly m_Size As Long

#End Region

#Region " Properties "

    ''' <summary>
    ''' Name
    ''' </summary>
    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Me.m_Name
        End Get
    End Property

    ''' <summary>
    ''' Value
    ''' </summary>
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' A second view of the same flag as GetEnabled/SetEnabled, so setting either one
            ' changes both.
            Return Me.GetEnabled()
        End Get
        Set(ByVal newValue As Boolean)
            Me.SetEnabled(newValue)
        End Set
    End Property

#End Region

#Region " Methods "

    Public Sub DeleteTarget()
        If Me.m_IsValue Then
            DeleteFile(Me.m_Name)
        Else
            DeleteDirectory(New DirectoryInfo(Me.m_Name))
        End If
    End Sub

    ''' <summary>
    ''' Deletes files first, then recurses into subdirectories. The directories themselves are not
    ''' removed, so an emptied tree stays in place. On the call from DeleteTarget, GetFiles and
    ''' GetDirectories sit outside any Try, so a missing or unreadable directory throws to the
    ''' caller. In deeper calls, the parent's Try swallows the same exception.
    ''' </summary>
    Private Shared Sub DeleteDirectory(ByVal dir As System.IO.DirectoryInfo)
        For Each fi As System.IO.FileInfo In dir.GetFiles
            Try
                DeleteFile(fi.FullName)
                ' Sleep(0) gives up the rest of the time slice after each file, letting other
                ' threads run during long deletions.
                Thread.Sleep(0)
            Catch
            End Try
        Next

        For Each sub_dir As System.IO.DirectoryInfo In dir.GetDirectories
            Try
                DeleteDirectory(sub_dir)
            Catch
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Every exception from File.Delete is swallowed, so a file that cannot be deleted is left
    ''' without notice.
    ''' </summary>
    Private Shared Sub DeleteFile(ByVal path As String)
        Try
            File.Delete(path)
        Catch
        End Try
    End Sub

    Public Function GetEnabled() As Boolean Implements ITweakItem.a
        Return Me.m_IsToDelete
    End Function

    Public Sub SetEnabled(ByVal enabled As Boolean) Implements ITweakItem.a
        Me.m_IsToDelete = enabled
    End Sub

    ''' <summary>
    ''' FileInfo.Name is the last path segment, so C:\Temp\a.log gives a.log. Directory entries go
    ''' through FileInfo too, so C:\Temp\cache gives cache.
    ''' </summary>
    Public Function GetFileName() As String Implements ITweakItem.b
        Dim fi As New FileInfo(Me.m_Name)
        Return fi.Name
    End Function

    Public Function GetPath() As String
        Return Me.m_Name
    End Function

    ''' <summary>
    ''' Identical to GetPath: both return the stored m_Name.
    ''' </summary>
    Public Function GetFullPath() As String Implements ITweakItem.d
        Return Me.GetPath()
    End Function

    Public Function BuildContextMenu() As System.Windows.Forms.ContextMenu Implements ITweakItem.e
        Dim menuItemShow As New System.Windows.Forms.MenuItem(Localizator.SG.Tr(Localizator.SG.Tr(REG_SHOW_LOCATION_MENUITEM, 2185), 1142), AddressOf Me.ShowPathLocation)
        Dim menuItemParent As New System.Windows.Forms.MenuItem(Localizator.SG.Tr(Localizator.SG.Tr(REG_SHOW_LOCATION_PARENT_MENUITEM, 2186), 1148), AddressOf Me.ShowPathParentLocation)
        Return New System.Windows.Forms.ContextMenu(New System.Windows.Forms.MenuItem() {menuItemShow, menuItemParent})
    End Function

    ''' <summary>
    ''' Sums m_Size over the passed items, not over Me. The For Each casts each element to
    ''' PathTweakItem, so an ITweakItem of another type throws InvalidCastException. Example: items
    ''' of sizes 100, 200 and 700 give a count of 3 and a size of 1000, formatted by
    ''' SizeFormatter.a, passed as format arguments 0 and 1. An empty array gives 0 and 0.
    ''' </summary>
    Public Function BuildSummary(ByVal items As ITweakItem()) As String
        Dim size As Long = 0
        For Each t As PathTweakItem In items
            size += t.m_Size
        Next
        Return String.Format(Localizator.SG.Tr(Localizator.SG.Tr(REG_MULTILINE_DELETING_CAPTION, 1307), 1106) & REG_SEPARATOR & LOG_COUNT & REG_SEPARATOR & Localizator.SG.Tr(Localizator.SG.Tr(REG_MULTILINE_DELETING_TEXTS_LOCKED_ITEM, 2187), 1150) & Localizator.SG.Tr(REG_MULTILINE_REMOVE_RIGHTLY_ALGO, 2188), items.Length, SizeFormatter.a(size))
    End Function

    Public Function IsDirectory() As Boolean Implements ITweakItem.f
        Return Not Me.m_IsValue
    End Function

    Public Function GetVisible() As Boolean Implements ITweakItem.g
        Return Me.m_IsVisible
    End Function

    Public Sub SetVisible(ByVal visible As Boolean) Implements ITweakItem.b
        Me.m_IsVisible = visible
    End Sub

    ''' <summary>
    ''' New String(3) allocates indices 0 to 3, so there are four fields: path, value name,
    ''' localized type text (directory when m_IsValue is False, file otherwise) and extended info.
    ''' </summary>
    Public Function GetToFixLogData() As String() Implements ITweakItem.i
        Return New String(3) {Me.m_Name, Me.m_ValueName, If(Not Me.m_IsValue, Localizator.SG.Tr(Localizator.SG.Tr(REG_LOG_FIND_TYPE_DIRECTORY, 2190), 1124), Localizator.SG.Tr(Localizator.SG.Tr(REG_LOG_FIND_TYPE_FILE, 2189), 1123)), Me.m_ExtendedInfo}
    End Function

    ''' <summary>
    ''' Returns four columns in a fixed order with widths 370, 70, 100 and 150. Only the size column
    ''' is right-aligned and carries Tag True.
    ''' </summary>
    Public Function GetColumnHeaders() As System.Windows.Forms.ColumnHeader()
        Dim headerFilePath As New System.Windows.Forms.ColumnHeader() With {.Text = Localizator.SG.Tr(Localizator.SG.Tr(REG_LOG_FILEPATH_METKA, 1251), 1118), .Width = 370}
        Dim headerSize As New System.Windows.Forms.ColumnHeader() With {.Text = Localizator.SG.Tr(Localizator.SG.Tr(REG_LOG_SIZE_BITS_METKA, 2191), 1119), .Width = 70, .TextAlign = System.Windows.Forms.HorizontalAlignment.Right, .Tag = True}
        Dim headerType As New System.Windows.Forms.ColumnHeader() With {.Text = Localizator.SG.Tr(Localizator.SG.Tr(REG_LOG_TYPE_METKA, 1301), 1120), .Width = 100, .TextAlign = System.Windows.Forms.HorizontalAlignment.Center}
        Dim headerIsDeletable As New System.Windows.Forms.ColumnHeader() With {.Text = Localizator.SG.Tr(Localizator.SG.Tr(REG_LOG_IS_DELETABLE_METKA, 2192), 1121), .Width = 150}
        Return New System.Windows.Forms.ColumnHeader() {headerFilePath, headerSize, headerType, headerIsDeletable}
    End Function

    ''' <summary>
    ''' Starts the program named by the localized REG_EXPLORER_LOCATION text with the item path as
    ''' its argument. Any failure is logged through ErrorLog.b instead of reaching the menu.
    ''' </summary>
    Private Sub ShowPathLocation(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Process.Start(Localizator.SG.Tr(REG_EXPLORER_LOCATION, 2193), Me.m_Name)
        Catch ex As System.Exception
            ErrorLog.b(ex)
        End Try
    End Sub

    Private Sub ShowPathParentLocation(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Directory.GetParent returns Nothing for a root such as C:\, so parent.FullName
            ' throws NullReferenceException, which the catch logs like a failed Process.Start.
            Dim parent As DirectoryInfo = Directory.GetParent(Me.m_Name)
            Process.Start(Localizator.SG.Tr(REG_EXPLORER_LOCATION, 2193), parent.FullName)
        Catch ex As System.Exception
            ErrorLog.b(ex)
        End Try
    End Sub

    Public Overrides Function ToString() As String
        ' Path and value name joined by REG_SEPARATOR.
        Return Me.m_Name & REG_SEPARATOR & Me.m_ValueName
    End Function

#End Region

End Class
