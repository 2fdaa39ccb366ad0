' Represents one registry entry found by a scan as an item that can be deleted. It holds the root,
' subkey, value name, value data and description strings given to the constructor, and exposes
' them through the IDeletableItem and IBooleanTweaker interfaces. GetEnabled, SetEnabled and
' IBooleanTweaker.Value all share one enabled flag. ApplyTweak performs the deletion through
' RegistryHelper, and a one-item context menu jumps to the key in Regedit.
Imports System.Threading

Public Class RegistryTweak
    Inherits EventArgs
    Implements IDeletableItem, Interfaces.IBooleanTweaker

    ''' <summary>
    ''' Starts True, so every new item begins enabled; it is read and written both directly and
    ''' through IBooleanTweaker.Value.
    ''' </summary>
    Dim _enabled As Boolean = True
    Dim _visible As Boolean = True
    ''' <summary>
    ''' Set to True by TweakBase.QueueTweak just before the item is added to the results.
    ''' </summary>
    Friend IsQueued As Boolean
    Dim _rootKey As String, _
            _subKey As String, _
            _valueName As String, _
            _valueData As String, _
            _description As String, _
            _details As String

    Sub New(rootName As String, keyName As String, vName As String, vData As String, description As String, sAdditionalDesc As String)
        _rootKey = rootName : _subKey = keyName
        _valueName = vName : _valueData = vData
        _description = description
        _details = sAdditionalDesc
    End Sub

    Public Function Root() As String
        Return _rootKey
    End Function

    Public Function SubKey() As String
        Return _subKey
    End Function

    Public Function ValueName() As String
        Return _valueName
    End Function

    Private ReadOnly Property IBooleanTweaker_Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return ""
        End Get
    End Property

    Private Property IBooleanTweaker_Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return GetEnabled()
        End Get
        Set(value As Boolean)
            SetEnabled(value)
        End Set
    End Property

    Public Sub ApplyTweak() Implements IDeletableItem.ApplyTweak
        ' Removes the value and key in one call, then pauses 50 ms, so deleting 20 items spends at
        ' least one second sleeping.
        RegistryHelper.DeleteValueAndKey(Root(), SubKey(), ValueName())
        Thread.Sleep(50)
    End Sub

    Public Function GetEnabled() As Boolean Implements IDeletableItem.GetEnabled
        Return _enabled
    End Function

    Public Sub SetEnabled(value As Boolean) Implements IDeletableItem.SetEnabled
        _enabled = value
    End Sub

    Public Function DisplayLabel() As String Implements IDeletableItem.DisplayLabel
        ' For description "Obsolete entry" and subkey "Software\App" this yields "Obsolete entry:
        ' Software\App".
        Return _description & ": " & _subKey
    End Function

    Public Function BuildFullPath() As String
        ' Joins all four parts with backslashes, and an empty part still keeps its separator: root
        ' "HKCU", subkey "A", an empty name and data "x" give "HKCU\A\\x".
        Return _rootKey & "\" & _subKey & "\" & _valueName & "\" & _valueData
    End Function

    Public Function KeyPath() As String Implements IDeletableItem.KeyPath
        Return BuildFullPath()
    End Function

    Public Function CreateContextMenu() As System.Windows.Forms.ContextMenu Implements IDeletableItem.CreateContextMenu
        Dim m As New MenuItem("Open in Regedit", AddressOf OpenInRegedit)
        Return New ContextMenu({m})
    End Function

    Public Function DeleteCaption(i() As IDeletableItem) As String
        ' Uses only the array length, so three items give "Delete (3)"; a Nothing array throws.
        Return String.Format("Delete ({0})", i.Length)
    End Function

    Public Function IsProtected() As Boolean Implements IDeletableItem.IsProtected
        Return False
    End Function

    Public Function IsVisible() As Boolean Implements IDeletableItem.IsVisible
        Return _visible
    End Function

    Public Sub SetVisible(value As Boolean) Implements IDeletableItem.SetVisible
        _visible = value
    End Sub

    Private Sub OpenInRegedit(sender As Object, e As System.EventArgs)
        ' Navigation errors are logged rather than raised, because this runs as a menu click
        ' handler.
        Try
            RegistryWriter.GoToPath(_rootKey & "\" & _subKey, _valueName)
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub
End Class
