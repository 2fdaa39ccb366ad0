' Toggles the QuickLaunchEnabled DWORD under the per-user Explorer policies key through
' RegistryBase.DwordValues, passing True as the first argument to both the read and the write. The
' name is localized through SG, but the description is not.
Imports System.ComponentModel
Imports Microsoft.Win32
Imports Localizator

''' <summary>
'''  Tweak that disables QuickLaunch Bar option in task bar context menu and removes QuickLaunch from Task Bar.
''' </summary>
Public Class DisableQuickLaunchTweak : Inherits RegistryBase : Implements Interfaces.IBooleanTweaker

#Region "Properties"

    Private ReadOnly Property iname() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return SG.Get(2254, "Disable QuickLaunch")

        End Get
    End Property

    ''' <summary>
    ''' Returned as a fixed English string split over two lines with vbNewLine, so it is the same in
    ''' every SG language and any consumer must allow for a line break.
    ''' </summary>
    Private ReadOnly Property idescription() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return "Removes QuickLaunch form Taskbar and disables the" & vbNewLine _
            & "corresponding menu option from Taskbar right-click menu"
        End Get
    End Property

    Private Property ivalue() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            RegistryBase.RootKey = Registry.CurrentUser
            Return RegistryBase.DwordValues.ContainsValueName(True, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "QuickLaunchEnabled")
        End Get
        Set(ByVal value As Boolean)
            RegistryBase.RootKey = Registry.CurrentUser
            RegistryBase.DwordValues.ApplyDwordFlag(True, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "QuickLaunchEnabled", value)
        End Set
    End Property

#End Region '////////////Properties

End Class
