' Each entry models one registry finding (hive, key, value name, second subkey and a label). Thin
' private wrappers forward both IRegistryItem and IBooleanTweaker to the public methods, so either
' interface reads and changes the same enabled and visible flags. The text shown for an entry
' comes from Label and FullPath. The context menu opens the key in Regedit, and deletion uses only
' hive, key and value name.
Imports System.Windows.Forms
Imports Interfaces
Imports Localizator

Public Class RegistryEntry
    Inherits EventArgs
    Implements IRegistryItem, IBooleanTweaker

    ''' <summary>
    ''' Arguments are stored as given. ApplyTweak passes its label as val and its optional name as
    ''' threatName, which may be Nothing.
    ''' </summary>
    Public Sub New(ByVal regRoot As String, ByVal regKey As String, ByVal regSubKey As String, ByVal regSubKey2 As String, ByVal val As String, ByVal threatName As String)
        _regRootString = regRoot
        _regKeyString = regKey
        _regSubKeyString = regSubKey
        _regSubKey2 = regSubKey2

        _val = val
        _threatname = threatName

    End Sub

    Public Function Hive() As String
        Return _regRootString
    End Function

    Public Function SubKey() As String
        Return _regKeyString
    End Function

    Public Function ValueName() As String
        Return _regSubKeyString
    End Function

    ''' <summary>
    ''' Both flags start True, so a new entry is enabled and selected until a caller clears them.
    ''' </summary>
    Dim _enabled As Boolean = True
    Dim _visible As Boolean = True
    Dim _regRootString As String
    Dim _regKeyString As String
    Dim _regSubKeyString As String
    Dim _regSubKey2 As String
    Dim _val As String

    Dim _threatname As String

    ''' <summary>
    ''' ApplyTweak sets this when the entry's key is not on the ignore list.
    ''' </summary>
    Friend IsFlagged As Boolean

#Region " Interface "

#Region " IBooleanTweaker "

    Private ReadOnly Property TweakerName() As String Implements IBooleanTweaker.Name
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' The tweaker's on/off value is the same flag as the item's enabled state, so toggling one
    ''' shows in the other.
    ''' </summary>
    Private Property TweakerValue() As Boolean Implements IBooleanTweaker.Value
        Get
            Return IsEnabled()
        End Get
        Set(ByVal value As Boolean)
            SetEnabled(value)
        End Set
    End Property

    Private ReadOnly Property TweakerDescription() As String Implements IBooleanTweaker.Description
        Get
            Return FullPath()
        End Get
    End Property
#End Region

    Public Sub Delete()
        ' A finding with a value name deletes that value; one without deletes its key. The second
        ' subkey plays no part in deletion.
        RegistryHelper.a(_regRootString, _regKeyString, _regSubKeyString)
        ' Each deletion waits 50 ms before returning, so deleting 20 entries one after another
        ' adds about one second.
        Threading.Thread.Sleep(50)
    End Sub

    Private Sub ItemDelete() Implements IRegistryItem.Delete
        Me.Delete()
    End Sub

    Public Function IsEnabled() As Boolean
        Return _enabled
    End Function

    Private Function ItemIsEnabled() As Boolean Implements IRegistryItem.GetEnabled
        Return Me.IsEnabled()
    End Function

    Public Sub SetEnabled(ByVal value As Boolean)
        _enabled = value
    End Sub

    Private Sub ItemSetEnabled(ByVal value As Boolean) Implements IRegistryItem.SetEnabled
        Me.SetEnabled(value)
    End Sub

    ''' <summary>
    ''' Example: val "Run entry" and key "Software\X" give "Run entry: Software\X". This is also
    ''' what the item reports as its file name.
    ''' </summary>
    Public Function Label() As String
        Return _val + ": " + _regKeyString
    End Function

    Private Function ItemLabel() As String Implements IRegistryItem.GetFileName
        Return Me.Label()
    End Function

    ''' <summary>
    ''' Parts are joined with backslashes even when empty. Hive "HKCU", key "Software\X" and an
    ''' empty value name and second subkey give "HKCU\Software\X\\".
    ''' </summary>
    Public Function FullPath() As String
        Return _regRootString + "\" + _regKeyString + "\" + _regSubKeyString + "\" + _regSubKey2
    End Function

    Public Function Location() As String
        Return FullPath()
    End Function

    Private Function ItemLocation() As String Implements IRegistryItem.GetFullPath
        Return Me.Location()
    End Function

    Public Function BuildContextMenu() As ContextMenu
        Dim MenuItem1 As MenuItem = New MenuItem(Localizator.SG.Get(1143, "Open in Regedit"), AddressOf Me.OpenInRegedit)

        Return New ContextMenu(New MenuItem() {MenuItem1})
    End Function

    Private Function ItemContextMenu() As ContextMenu Implements IRegistryItem.BuildContextMenu
        Return Me.BuildContextMenu()
    End Function

    ''' <summary>
    ''' The count is the array's length, not this entry's. Three selected items give the localized
    ''' word followed by " (3)".
    ''' </summary>
    Public Function GetDeleteText(ByVal items() As IRegistryItem) As String Implements IRegistryItem.BuildDeleteMessage
        Return String.Format(Localizator.SG.Get(1106, "Delete") & " (" + "{0})", items.Length)
    End Function

    Public Function IsReadOnly() As Boolean
        Return False
    End Function

    Private Function ItemIsReadOnly() As Boolean Implements IRegistryItem.IsDirectory
        Return Me.IsReadOnly()
    End Function

    Public Function IsVisible() As Boolean
        Return _visible
    End Function

    Private Function ItemIsVisible() As Boolean Implements IRegistryItem.IsSelected, IEntryEventArgs.IsAdded
        Return Me.IsVisible()
    End Function

    Public Sub SetVisible(ByVal value As Boolean)
        _visible = value
    End Sub

    Private Sub ItemSetVisible(ByVal value As Boolean) Implements IRegistryItem.SetSelected
        Me.SetVisible(value)
    End Sub

    Private Sub OpenInRegedit(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Key path and value name are passed separately. Any exception is logged and not
            ' rethrown, so a failed launch stays inside the menu click handler.
            RegeditLauncher.a(_regRootString + "\" + _regKeyString, _regSubKeyString)

        Catch ex As Exception
            ErrorLogger.c(ex)
        End Try

    End Sub

#End Region

End Class
