' Maps two Group Policy values under HKEY_LOCAL_MACHINE's policies\system key onto one Boolean.
' The setter applies SynchronousMachineGroupPolicy and SynchronousUserGroupPolicy alike, while the
' getter asks DwordValues only about the machine value name.
Imports Microsoft.Win32

Imports Interfaces
Imports Localizator

Public Class SynchronousPolicyTweak : Inherits RegistryBase : Implements IBooleanTweaker

    Private ReadOnly Property Name() As String Implements IBooleanTweaker.Name
        Get
            Return SG.[Get](2401, "Disable update group policy during startup.")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements IBooleanTweaker.Description
        Get
            Return SG.[Get](2402, "Makes startup much faster.")
        End Get
    End Property

    Private Property Value() As Boolean Implements IBooleanTweaker.Value
        Get
            RootKey = Registry.LocalMachine

            ' The user value never enters the getter, so changing only SynchronousUserGroupPolicy
            ' outside this class does not change what Value reports.
            Return DwordValues.ContainsValueName(True, "SOFTWARE\Microsoft\Windows\CurrentVersion\policies\system", "SynchronousMachineGroupPolicy")
        End Get

        Set(ByVal Value As Boolean)
            RootKey = Registry.LocalMachine

            DwordValues.ApplyDwordFlag(True, "SOFTWARE\Microsoft\Windows\CurrentVersion\policies\system", "SynchronousMachineGroupPolicy", Value)
            DwordValues.ApplyDwordFlag(True, "SOFTWARE\Microsoft\Windows\CurrentVersion\policies\system", "SynchronousUserGroupPolicy", Value)
        End Set
    End Property

End Class
