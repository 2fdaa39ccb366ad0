' Controls whether new shortcuts get a name suffix by editing two binary values, "Link" and
' "-Link", under the current user's Explorer key. The getter looks only at "-Link", through
' RegistryHelper.ReadFlag, and ignores "Link".
Imports Microsoft.Win32

Public Class ShortcutSuffixTweaker
    Implements Interfaces.IBooleanTweaker

    Private Const strKey As String = "Software\Microsoft\Windows\CurrentVersion\Explorer"
    Private Const strValue As String = "-Link"

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2309, "Remove '-Shortcut' suffix for new shortcuts", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2310, "Removes '-Shortcut' suffix for newly created shortcuts.", New Object() {})
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return RegistryHelper.ReadFlag(Registry.CurrentUser, strKey, strValue, 0, True)
        End Get
        Set(ByVal value As Boolean)
            ' The two four-byte patterns are swapped between the values. On writes sbytenolink to
            ' "Link" and sbytelink to "-Link". Off writes sbytelink back to "Link" and deletes
            ' "-Link", so the getter no longer finds it.
            Dim sbytelink As Byte() = New Byte() {&H19, 0, 0, 0}
            Dim sbytenolink As Byte() = New Byte() {0, 0, 0, 0}
            If value = True Then
                RegistryHelper.WriteValue(Registry.CurrentUser, strKey, "Link", sbytenolink, RegistryValueKind.Binary)
                RegistryHelper.WriteValue(Registry.CurrentUser, strKey, strValue, sbytelink, RegistryValueKind.Binary)
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, strKey, "Link", sbytelink, RegistryValueKind.Binary)
                RegistryHelper.DeleteValue(Registry.CurrentUser, strKey, strValue)
            End If
        End Set
    End Property
End Class
