' Wraps the EnablePrefetcher integer under HKEY_LOCAL_MACHINE's PrefetchParameters key as a
' Boolean. Any nonzero number reads as enabled, and enabling writes 3.
Imports Microsoft.Win32

Imports Interfaces
Imports Localizator

Public Class PrefetcherTweak : Inherits RegistryBase : Implements IBooleanTweaker

    ' String name of tweak
    Private ReadOnly Property Name() As String Implements IBooleanTweaker.Name
        Get
            Return SG.[Get](2409, "Enable Prefetcher.")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements IBooleanTweaker.Description
        Get
            Return SG.[Get](2410, "Prefetcher speeds up programs start, but slows down Vista's start.")
        End Get
    End Property

    ' If False - tweak is not activated(not applied)
    ' If True - tweak is activated(applied)
    Private Property Value() As Boolean Implements IBooleanTweaker.Value
        Get
            RootKey = Registry.LocalMachine
            Dim prefetch As Int32 = IntValues.ReadIntValue("SYSTEM\CurrentControlSet\Control\Session Manager\Memory Management\PrefetchParameters", "EnablePrefetcher")
            ' Convert.ToBoolean maps every nonzero Int32 to True, so a stored 1, 2 or 3 reads as
            ' on and only 0 reads as off.
            Return Convert.ToBoolean(prefetch)
        End Get
        Set(ByVal Value As Boolean)
            ' Setting True over a stored 1 replaces it with 3, so applying the tweak does not
            ' preserve the earlier nonzero number. Setting False writes 0.
            Dim val As Int32 = If(Value, 3, 0)
            RootKey = Registry.LocalMachine
            IntValues.WriteIntValue("SYSTEM\CurrentControlSet\Control\Session Manager\Memory Management\PrefetchParameters", "EnablePrefetcher", val)
        End Set
    End Property

End Class
