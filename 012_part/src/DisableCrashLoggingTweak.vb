' Exposes an on/off switch for the LogEvent DWORD under the HKEY_LOCAL_MACHINE CrashControl key,
' with a localized name and description. Both accessors hand the work to RegistryBase.DwordValues
' and pass True as the first argument, so how the boolean maps to the stored value is decided
' there.
Imports Microsoft.Win32
Imports Localizator
Imports Interfaces

''' <summary>
''' If <see cref="True"> then in Event Log will not be recorded system crashes.
''' </summary>
Public Class DisableCrashLoggingTweak : Inherits RegistryBase : Implements IBooleanTweaker

#Region "Properties"

    Private ReadOnly Property iname() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return SG.Get(2407, "Disable logging system crashes.")
        End Get
    End Property

    Private ReadOnly Property idescription() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return SG.Get(2408, "If selected, in Event Log will not be recorded system crashes.")
        End Get
    End Property

    Private Property ivalue() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' RootKey is set again in both the getter and the setter, so each call goes to
            ' HKEY_LOCAL_MACHINE whatever root was assigned last. Writing to that hive normally
            ' needs administrator rights.
            RegistryBase.RootKey = Registry.LocalMachine
            Return RegistryBase.DwordValues.ContainsValueName(True, "SYSTEM\ControlSet001\Control\CrashControl", "LogEvent")
        End Get
        Set(ByVal value As Boolean)
            RegistryBase.RootKey = Registry.LocalMachine
            RegistryBase.DwordValues.ApplyDwordFlag(True, "SYSTEM\ControlSet001\Control\CrashControl", "LogEvent", value)
        End Set
    End Property

#End Region 'Properties

End Class
