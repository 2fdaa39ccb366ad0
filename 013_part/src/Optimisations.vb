' Each class exposes one on/off setting through IBooleanTweaker. Name and Description return text
' from Localizator.SG.Get by numeric id and key, or Nothing where there is no description. Value
' reads and writes a named value under the local-machine or current-user hive. Classes that
' inherit RegistryHelper assign BaseKey to Registry.CurrentUser and then call
' RegistryFlags.ReadFlag or WriteFlag; the others call RegistryHelper2 directly with hive, key,
' value name and a number or text. Nothing is cached in these classes beyond the inherited
' BaseKey, so each Value access calls through again.
Imports Microsoft.Win32
Imports Interfaces

''' <summary>
''' The VistaOnly attribute marks this tweak; in this file it is also applied to
''' VistaCurrentUserTweak and VistaCurrentUserFeatureTweak.
''' </summary>
<VistaOnly()>
Public Class VistaLocalMachineDwordTweak : Implements IBooleanTweaker

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2367, "autorun_controller", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            ' No description text is provided for this tweak, so callers receive Nothing rather
            ' than an empty string.
            Return Nothing
        End Get
    End Property

    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            ' The getter passes 0 and True alongside the value name, where 0 is the number the
            ' setter writes for the off state.
            Return RegistryHelper2.a(Registry.LocalMachine, ext.ext, "DisableAutorun", 0, True)
        End Get
        Set(ByVal valueToSet As Boolean)
            ' True writes DWord 1 and False writes DWord 0 through the same call, rather than
            ' through the RegistryHelper2.b call used in CurrentUserStringTweak.
            If valueToSet Then
                RegistryHelper2.a(Registry.LocalMachine, ext.ext, "DisableAutorun", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper2.a(Registry.LocalMachine, ext.ext, "DisableAutorun", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class

Public Class LocalMachineDwordTweak2 : Implements IBooleanTweaker

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2297, "superfetch_controller", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2298, "superfetch_controller_desc", New Object() {})
        End Get
    End Property

    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            ' Same pattern as DisableAutorun above: getter passes 0 and True, and the setter
            ' writes DWord 1 for on and 0 for off to EnableSuperfetch.
            Return RegistryHelper2.a(Registry.LocalMachine, ext.ext, "EnableSuperfetch", 0, True)
        End Get
        Set(ByVal valueToSet As Boolean)
            If valueToSet Then
                RegistryHelper2.a(Registry.LocalMachine, ext.ext, "EnableSuperfetch", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper2.a(Registry.LocalMachine, ext.ext, "EnableSuperfetch", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property

End Class

Public Class CurrentUserFlagTweak3 : Inherits RegistryHelper : Implements IBooleanTweaker

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2257, "WinClassicMode", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            ' BaseKey is reassigned to the current-user hive on every get and set instead of once,
            ' so it is set immediately before each RegistryFlags call.
            BaseKey = Registry.CurrentUser

            ' Reads the StartMenuInit flag under the Explorer key; the setter passes the same key
            ' and value name with the requested Boolean.
            Return RegistryFlags.ReadFlag("Software\Microsoft\Windows\CurrentVersion\Explorer", "StartMenuInit")

        End Get
        Set(ByVal valueToSet As Boolean)
            BaseKey = Registry.CurrentUser
            RegistryFlags.WriteFlag("Software\Microsoft\Windows\CurrentVersion\Explorer", "StartMenuInit", valueToSet)
        End Set
    End Property

End Class

Public Class LocalMachineInvertedTweak : Implements IBooleanTweaker

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2359, "FaxModemTrackingEN", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            ' The getter passes 1 and False where the other DWord tweaks pass 0 and True, matching
            ' the reversed mapping in the setter below.
            Return RegistryHelper2.a(Registry.LocalMachine, ext.ext, "ModemCallerID", 1, False)
        End Get
        Set(ByVal valueToSet As Boolean)
            ' Mapping is inverted: enabling the tweak writes ModemCallerID as DWord 0 and
            ' disabling writes 1.
            If valueToSet Then
                RegistryHelper2.a(Registry.LocalMachine, ext.ext, "ModemCallerID", 0, RegistryValueKind.DWord)
            Else
                RegistryHelper2.a(Registry.LocalMachine, ext.ext, "ModemCallerID", 1, RegistryValueKind.DWord)
            End If
        End Set
    End Property

End Class

Public Class CurrentUserStringTweak : Implements IBooleanTweaker

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2321, "USERASSISTENABLE", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2322, "USERASSISTENABLE_DESC", New Object() {})
        End Get
    End Property

    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            ' TryCast yields Nothing for a result that is not a String instead of throwing; Value
            ' is True only when the text equals the ext.ext expression that the setter writes.
            Dim lValue As String = TryCast(RegistryHelper2.a(Registry.CurrentUser, ext.ext, ext.ext, Nothing), String)
            Return lValue = ext.ext
        End Get
        Set(ByVal valueToSet As Boolean)
            ' Enabling writes a String value; disabling calls RegistryHelper2.b with just hive,
            ' key and name instead of writing an off value.
            If valueToSet Then
                RegistryHelper2.a(Registry.CurrentUser, ext.ext, ext.ext, ext.ext, RegistryValueKind.String)
            Else
                RegistryHelper2.b(Registry.CurrentUser, ext.ext, ext.ext)
            End If
        End Set
    End Property
End Class

Public Class CurrentUserOptionTweak : Inherits RegistryHelper : Implements IBooleanTweaker

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2259, "Context_nenu_customization_enb", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2260, "Context_nenu_customization_enb_desc", New Object() {})
        End Get
    End Property

    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            ' Passes the same BaseKey, key and value name as VistaCurrentUserTweak, so the two
            ' classes read and write through identical calls.
            BaseKey = Registry.CurrentUser
            Return RegistryFlags.ReadFlag("Control Panel\Desktop", "MenuShowDelay")
        End Get
        Set(ByVal valueToSet As Boolean)
            BaseKey = Registry.CurrentUser
            RegistryFlags.WriteFlag("Control Panel\Desktop", "MenuShowDelay", valueToSet)
        End Set
    End Property

End Class

<VistaOnly()>
Public Class VistaCurrentUserTweak : Inherits RegistryHelper : Implements IBooleanTweaker

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2255, "context_menu_boost", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            BaseKey = Registry.CurrentUser
            Return RegistryFlags.ReadFlag("Control Panel\Desktop", "MenuShowDelay")
        End Get
        Set(ByVal valueToSet As Boolean)
            ' BaseKey must be assigned before WriteFlag, as in the getter, because both accessors
            ' set it themselves rather than relying on an earlier assignment.
            BaseKey = Registry.CurrentUser
            RegistryFlags.WriteFlag("Control Panel\Desktop", "MenuShowDelay", valueToSet)
        End Set
    End Property
End Class

<VistaOnly()>
Public Class VistaCurrentUserFeatureTweak : Inherits RegistryHelper : Implements IBooleanTweaker

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            ' The lookup key for the name comes from ext.ext rather than a literal, unlike most
            ' tweaks in this file.
            Return Localizator.SG.Get(2384, ext.ext, New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            BaseKey = Registry.CurrentUser
            ' Key path and value name both come from ext.ext; the setter passes the same two
            ' expressions.
            Return RegistryFlags.ReadFlag(ext.ext, ext.ext)
        End Get
        Set(ByVal valueToSet As Boolean)
            BaseKey = Registry.CurrentUser
            RegistryFlags.WriteFlag(ext.ext, ext.ext, valueToSet)
        End Set
    End Property
End Class

Public Class CurrentUserDwordTweak2 : Implements IBooleanTweaker

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2373, ext.ext, New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            ' Same 0/True getter and 1-on, 0-off DWord setter as the local-machine tweaks, but
            ' under Registry.CurrentUser.
            Return RegistryHelper2.a(Registry.CurrentUser, ext.ext, ext.ext, 0, True)
        End Get
        Set(ByVal valueToSet As Boolean)
            If valueToSet Then
                RegistryHelper2.a(Registry.CurrentUser, ext.ext, ext.ext, 1, RegistryValueKind.DWord)
            Else
                RegistryHelper2.a(Registry.CurrentUser, ext.ext, ext.ext, 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
