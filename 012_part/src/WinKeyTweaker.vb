Imports Microsoft.Win32

''' <summary>
''' The members are Private interface implementations, so this class is used only through
''' IBooleanTweaker.
''' </summary>
Public Class WinKeyTweaker
    Implements Interfaces.IBooleanTweaker

    ''' <summary>
    ''' LowDiskSpaceTweaker uses this same Explorer policies key. Only the value name differs.
    ''' </summary>
    Private Const strKeyMMCwin As String = "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer"
    ''' <summary>
    ''' NoWinKeys is the only part that sets this tweak apart within the shared Explorer policies
    ''' key; changing it would retarget both accessors.
    ''' </summary>
    Private Const strValueWM As String = "NoWinKeys"

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2373, "Disable WinKey Shortcuts", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            ' Callers get Nothing here because this tweak carries no description text.
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' The same hive, key and value name are used here as in the setter, so a get right
            ' after a set reads back what was written.
            Return RegistryHelper.ReadFlag(Registry.CurrentUser, strKeyMMCwin, strValueWM, 0, True)
        End Get
        Set(ByVal value As Boolean)
            ' Both branches write a DWord, 1 for True and 0 for False, so the value remains
            ' present after either setting.
            If value = True Then
                RegistryHelper.WriteValue(Registry.CurrentUser, strKeyMMCwin, strValueWM, 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, strKeyMMCwin, strValueWM, 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
