' Each class exposes one on/off setting through IBooleanTweaker: a Boolean Value read from and
' written to the Windows registry, plus a Name and an optional Description looked up by numeric
' id. Most classes call RegistryHelper2 directly, reading with a default of 0 and writing either a
' DWord or a string. The classes that inherit RegistryHelper instead set the shared
' RegistryHelper.BaseKey to a hive and then call RegistryFlags. The interface members are
' implemented as Private, so callers reach them only through IBooleanTweaker, and no class holds
' fields, so every read goes back to the registry.
Imports Interfaces
Imports Localizator
Imports Microsoft.Win32

<VistaOnly()>
Public Class VistaOnlyMachineFlagTweak
    Implements IBooleanTweaker

    ''' <summary>
    ''' Maps a DWord to a Boolean: 4 means on and 2 means off.
    ''' </summary>
    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            ' The stored value is converted to Int32 before matching. A missing value reads as the
            ' default 0, which matches neither case and falls through to the final Return False,
            ' as does any other number; for example, a stored 3 reads as False.
            Select Case Convert.ToInt32(RegistryHelper2.GetValueC(Registry.LocalMachine, STR0055, STR0105, 0))
                Case 4
                    Return True
                Case 2
                    Return False
            End Select
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Only 4 or 2 is ever written, so after any set the getter lands on one of its two
            ' explicit cases.
            If value Then
                RegistryHelper2.SetValue(Registry.LocalMachine, STR0055, STR0105, 4, RegistryValueKind.DWord)
            Else
                RegistryHelper2.SetValue(Registry.LocalMachine, STR0055, STR0105, 2, RegistryValueKind.DWord)
            End If
        End Set
    End Property

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            Return SG.[Get](2315, "", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            Return SG.[Get](2316, "", New Object() {})
        End Get
    End Property
End Class

Public Class UserDwordNoDescriptionTweak
    Implements IBooleanTweaker

    ''' <summary>
    ''' Reads with a default of 0, so an absent value reads as off; the returned value is converted
    ''' to Boolean on return.
    ''' </summary>
    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            Return RegistryHelper2.GetValueC(Registry.CurrentUser, STR0057, STR0079, 0, True)
        End Get
        Set(ByVal value As Boolean)
            ' Writes 1 for on and 0 for off as a DWord, the same encoding as the read default, so
            ' writing False reads back the same as an absent value.
            If value Then
                RegistryHelper2.SetValue(Registry.CurrentUser, STR0057, STR0079, 1, RegistryValueKind.DWord)
            Else
                RegistryHelper2.SetValue(Registry.CurrentUser, STR0057, STR0079, 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            Return SG.[Get](2371, "", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            ' There is no description text, so callers of Description must handle Nothing.
            Return Nothing
        End Get
    End Property
End Class

Public Class UserRegistryValueTweak
    Inherits RegistryHelper
    Implements IBooleanTweaker

    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            ' BaseKey is set through the RegistryHelper type itself, so it is shared with every
            ' other tweak that uses it. Setting it immediately before each RegistryFlags call
            ' keeps a hive left by another tweak from being used.
            RegistryHelper.BaseKey = Registry.CurrentUser
            Return RegistryHelper.RegistryFlags.ReadFlag(STR0060, STR0106)
        End Get
        Set(ByVal value As Boolean)
            ' The setter repeats the assignment for the same reason, because it can run without a
            ' prior get.
            RegistryHelper.BaseKey = Registry.CurrentUser
            RegistryHelper.RegistryFlags.WriteFlag(STR0060, STR0106, value)
        End Set
    End Property

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            Return SG.[Get](2414, "", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            Return SG.[Get](2415, "", New Object() {})
        End Get
    End Property
End Class

Public Class ClassesRootStringTweak
    Implements IBooleanTweaker

    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            ' The logic is inverted: the setting is on when the value is absent, since the default
            ' 0 negates to True.
            Return Not RegistryHelper2.GetValueC(Registry.ClassesRoot, STR0117, STR0116, 0, True)
        End Get
        Set(ByVal value As Boolean)
            ' True deletes the value and False writes a string value, so the setting is kept by
            ' whether the value exists rather than by its contents.
            If value Then
                RegistryHelper2.DeleteValue(Registry.ClassesRoot, STR0117, STR0116)
                RegistryHelper2.DeleteValue(Registry.ClassesRoot, STR0117, STR0116)
            Else
                RegistryHelper2.SetValue(Registry.ClassesRoot, STR0117, STR0116, "", RegistryValueKind.[String])
                RegistryHelper2.SetValue(Registry.ClassesRoot, STR0117, STR0116, "", RegistryValueKind.[String])
            End If
        End Set
    End Property

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            Return SG.[Get](2306, "", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            Return SG.[Get](2307, "", New Object() {})
        End Get
    End Property
End Class

Public Class UserDwordTweak
    Implements IBooleanTweaker

    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            ' Uses the same 1/0 DWord encoding as the other current-user DWord tweaks, and a
            ' missing value reads as off.
            Return RegistryHelper2.GetValueC(Registry.CurrentUser, STR0063, STR0118, 0, True)
        End Get
        Set(ByVal value As Boolean)
            If value Then
                RegistryHelper2.SetValue(Registry.CurrentUser, STR0063, STR0118, 1, RegistryValueKind.DWord)
            Else
                RegistryHelper2.SetValue(Registry.CurrentUser, STR0063, STR0118, 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            Return SG.[Get](2350, "", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            ' There is no description text; Description returns Nothing.
            Return Nothing
        End Get
    End Property
End Class

Public Class UserDwordWithDescriptionTweak
    Implements IBooleanTweaker

    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            ' A missing value reads as off through the default 0, and the setter below writes 1 or
            ' 0 to match.
            Return RegistryHelper2.GetValueC(Registry.CurrentUser, STR0061, STR0119, 0, True)
        End Get
        Set(ByVal value As Boolean)
            If value Then
                RegistryHelper2.SetValue(Registry.CurrentUser, STR0061, STR0119, 1, RegistryValueKind.DWord)
            Else
                RegistryHelper2.SetValue(Registry.CurrentUser, STR0061, STR0119, 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            Return SG.[Get](2278, "", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            Return SG.[Get](2279, "", New Object() {})
        End Get
    End Property
End Class

Public Class UserRegistryFlagTweak
    Inherits RegistryHelper
    Implements IBooleanTweaker

    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            ' The getter and setter pass the same leading True and the same key and value names,
            ' so ScanForFlag and SyncFlag work on one location under the current-user hive.
            RegistryHelper.BaseKey = Registry.CurrentUser
            Return RegistryHelper.RegistryFlags.ScanForFlag(True, STR0061, STR0120)
        End Get
        Set(ByVal value As Boolean)
            RegistryHelper.BaseKey = Registry.CurrentUser
            RegistryHelper.RegistryFlags.SyncFlag(True, STR0061, STR0120, value)
        End Set
    End Property

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            Return SG.[Get](2254, "", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            ' Returns an empty string rather than Nothing, unlike the other tweaks without a
            ' description, so a check for Nothing alone will not treat it as missing.
            Return ""
        End Get
    End Property
End Class

Public Class MachineRegistryValueTweak
    Inherits RegistryHelper
    Implements IBooleanTweaker

    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            ' Points the shared BaseKey at the local-machine hive before scanning. Without this
            ' step, the hive set by whichever tweak ran last would be used.
            RegistryHelper.BaseKey = Registry.LocalMachine
            Return RegistryHelper.RegistryFlags.ScanForFlag(True, "", "")
        End Get
        Set(ByVal value As Boolean)
            ' The setter resets the hive as well, so a write never lands under another tweak's
            ' BaseKey.
            RegistryHelper.BaseKey = Registry.LocalMachine
            RegistryHelper.RegistryFlags.SyncFlag(True, "", "", value)
        End Set
    End Property

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            Return SG.[Get](2407, "", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            Return SG.[Get](2408, "", New Object() {})
        End Get
    End Property
End Class

Public Class UserDwordSimpleTweak
    Implements IBooleanTweaker

    Private Property Value As Boolean Implements IBooleanTweaker.Value
        Get
            ' Uses the same pattern as the other DWord tweaks: a default of 0 on read, and 1 or 0
            ' written as a DWord.
            Return RegistryHelper2.GetValueC(Registry.CurrentUser, "", "", 0, True)
        End Get
        Set(ByVal value As Boolean)
            If value Then
                RegistryHelper2.SetValue(Registry.CurrentUser, "", "", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper2.SetValue(Registry.CurrentUser, "", "", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property

    Private ReadOnly Property Name As String Implements IBooleanTweaker.Name
        Get
            Return SG.[Get](2358, "", New Object() {})
        End Get
    End Property

    Private ReadOnly Property Description As String Implements IBooleanTweaker.Description
        Get
            ' There is no description text, so callers receive Nothing.
            Return Nothing
        End Get
    End Property
End Class
