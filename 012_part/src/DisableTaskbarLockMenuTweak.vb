' Toggles the LockTaskbar DWORD under the per-user Explorer policies key. It uses ReadDwordFlag
' and WriteDwordFlag from RegistryBase.DwordValues rather than the ContainsValueName and
' ApplyDwordFlag pair used by the crash-logging and QuickLaunch tweaks.
Imports System.ComponentModel
Imports Microsoft.Win32
Imports Localizator

''' <summary>
''' Tweak that disables Lock the Taskbar option in task bar context menu.
''' </summary>
Public Class DisableTaskbarLockMenuTweak : Inherits RegistryBase : Implements Interfaces.IBooleanTweaker

#Region "Properties"

    Private ReadOnly Property iname() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return SG.Get(2261, "Disable 'Lock the Taskbar' menu")
        End Get
    End Property


    Private ReadOnly Property idescription() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return SG.Get(2262, "Disables 'Lock the Taskbar' menu option from right-click menu")
        End Get
    End Property


    Private Property ivalue() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' RootKey has to be assigned before each DwordValues call, because the path given is
            ' relative and the root set here decides which hive it lands in.
            RegistryBase.RootKey = Registry.CurrentUser
            Return RegistryBase.DwordValues.ReadDwordFlag("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "LockTaskbar")
        End Get
        Set(ByVal value As Boolean)
            RegistryBase.RootKey = Registry.CurrentUser
            RegistryBase.DwordValues.WriteDwordFlag("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "LockTaskbar", value)
        End Set
    End Property

#End Region '/////////Properties

End Class
