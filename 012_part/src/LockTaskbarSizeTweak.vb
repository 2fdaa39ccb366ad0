' Toggles the TaskbarNoResize DWORD under the per-user Explorer policies key, using the same
' ReadDwordFlag and WriteDwordFlag pair as the taskbar-lock tweak.
Imports System.ComponentModel
Imports Microsoft.Win32
Imports Localizator

''' <summary>
''' Tweak that locks the size of the task bar.
''' </summary>
Public Class LockTaskbarSizeTweak : Inherits RegistryBase : Implements Interfaces.IBooleanTweaker

#Region "Properties"

    Private ReadOnly Property iname() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return SG.Get(2258, "Lock Taskbar size")

        End Get
    End Property

    Private ReadOnly Property idescription() As String Implements Interfaces.IBooleanTweaker.Description
        Get

            ' No description is supplied, so anything that displays IBooleanTweaker.Description
            ' must cope with Nothing for this tweak.
            Return Nothing
        End Get
    End Property

    Private Property ivalue() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' Both accessors set the root to HKEY_CURRENT_USER first, so the setting affects only
            ' the signed-in user.
            RegistryBase.RootKey = Registry.CurrentUser
            Return RegistryBase.DwordValues.ReadDwordFlag("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "TaskbarNoResize")
        End Get
        Set(ByVal value As Boolean)
            RegistryBase.RootKey = Registry.CurrentUser
            RegistryBase.DwordValues.WriteDwordFlag("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "TaskbarNoResize", value)
        End Set
    End Property

#End Region '/////Properties

End Class
