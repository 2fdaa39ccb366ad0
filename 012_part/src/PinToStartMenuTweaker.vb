' Turns the PinToStartMenu context-menu handler for folders and drives on or off in
' HKEY_CLASSES_ROOT. Turning it on stores one handler identifier as the default value of both
' handler keys, and turning it off removes both keys. The getter reports on only when both keys
' hold that identifier.
Imports Microsoft.Win32

Public Class PinToStartMenuTweaker
    Implements Interfaces.IBooleanTweaker

    Private Const strValueShortStart As String = "{a2a9545d-a0c2-42b4-9708-a0b2badd77c8}"
    Private Const strKeyShortStart1 As String = "Folder\shellex\ContextMenuHandlers\PinToStartMenu"
    Private Const strKeyShortStart2 As String = "Drive\shellex\ContextMenuHandlers\PinToStartMenu"

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2304, "Add 'Pin to Start Menu' && 'Add to Quick Launch'", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2305, "Enables 'Pin to Start Menu' and 'Add to Quick Launch' for folders and drives." & vbCrLf & "Also can be shown by holding CTRL key with right mouse click.", New Object() {})
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' The second key is read only after the first one matches. If ReadValue yields the
            ' fallback 0, it converts to the text "0", which never equals the identifier, so the
            ' result is False.
            If strValueShortStart = Convert.ToString(RegistryHelper.ReadValue(Registry.ClassesRoot, strKeyShortStart1, "", 0)) Then
                Return strValueShortStart = Convert.ToString(RegistryHelper.ReadValue(Registry.ClassesRoot, strKeyShortStart2, "", 0))
            End If
            Return False
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RegistryHelper.WriteValue(Registry.ClassesRoot, strKeyShortStart1, "", strValueShortStart, RegistryValueKind.String)
                RegistryHelper.WriteValue(Registry.ClassesRoot, strKeyShortStart2, "", strValueShortStart, RegistryValueKind.String)
            Else
                ' The whole keys are deleted, not just their default value, so afterwards the
                ' getter finds no match on the first key.
                RegistryHelper.DeleteKeyTree(Registry.ClassesRoot, strKeyShortStart1)
                RegistryHelper.DeleteKeyTree(Registry.ClassesRoot, strKeyShortStart2)
            End If
        End Set
    End Property
End Class
