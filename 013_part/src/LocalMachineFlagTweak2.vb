' Provides a boolean tweak over the AutorunsDisabled value under the Explorer policies key, in
' HKEY_LOCAL_MACHINE only. RegistryHelper2.a handles both the read and the write, and SG supplies
' the name and description with built-in fallbacks.
Imports Microsoft.Win32
Imports Localizator

Public Class LocalMachineFlagTweak2 : Implements Interfaces.IBooleanTweaker
    Private ReadOnly Property Name_ As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return SG.Get(2299, "Автозапуск программ")
        End Get
    End Property

    Private ReadOnly Property Description_ As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return SG.Get(2300, "Автозапуск каталогов и дискет не затрагиватеся")
        End Get
    End Property

    Private Property Value_() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' The getter returns this call's result unchanged, passing 0 and True in the same
            ' positions the other tweaks use when they read a flag.
            Return RegistryHelper2.a(Registry.LocalMachine, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "AutorunsDisabled", 0, True)
        End Get
        Set(ByVal value As Boolean)
            ' Only the machine hive is touched, with 1 for True and 0 for False, both as DWord.
            If value Then
                RegistryHelper2.a(Registry.LocalMachine, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "AutorunsDisabled", 1, RegistryValueKind.DWord)
                Return
            End If
            RegistryHelper2.a(Registry.LocalMachine, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "AutorunsDisabled", 0, RegistryValueKind.DWord)
        End Set
    End Property
End Class
