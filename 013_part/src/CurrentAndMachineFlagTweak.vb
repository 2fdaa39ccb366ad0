' Provides a boolean tweak over the NoDriveTypeAutoRun value under the Explorer policies key,
' handled as a pair across HKEY_CURRENT_USER and HKEY_LOCAL_MACHINE. The getter and the setter
' both go through RegistryHelper2.a and pass the same key path and value name for each hive.
Imports Microsoft.Win32
Imports Localizator

Public Class CurrentAndMachineFlagTweak : Implements Interfaces.IBooleanTweaker
    Private ReadOnly Property Name_ As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return SG.Get(2283, "Автозапуск каталога")
        End Get
    End Property

    Private ReadOnly Property Description_ As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value_() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' The LocalMachine call runs only when the CurrentUser call returns True, so the
            ' property is True only if both calls return True and False otherwise.
            If RegistryHelper2.a(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoDriveTypeAutoRun", 0, True) Then
                Return RegistryHelper2.a(Registry.LocalMachine, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoDriveTypeAutoRun", 0, True)
            End If
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Each branch passes the same number to both hives as a DWord, CurrentUser first: 1
            ' for True and 0 for False.
            If value Then
                RegistryHelper2.a(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoDriveTypeAutoRun", 1, RegistryValueKind.DWord)
                RegistryHelper2.a(Registry.LocalMachine, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoDriveTypeAutoRun", 1, RegistryValueKind.DWord)
                Return
            End If
            RegistryHelper2.a(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoDriveTypeAutoRun", 0, RegistryValueKind.DWord)
            RegistryHelper2.a(Registry.LocalMachine, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoDriveTypeAutoRun", 0, RegistryValueKind.DWord)
        End Set
    End Property
End Class
