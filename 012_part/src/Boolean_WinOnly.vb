' Each class here wraps one system setting: it exposes a display name and description, each built
' from a numeric id and English fallback text, plus a Value that reads or applies the setting. The
' Boolean toggles implement IBooleanTweaker and map True and False onto registry data, such as
' DWORD 1 versus 0, a value deleted versus written, or a bcdedit command line. The interval
' selectors implement IIntervalSelecter and add MinVal, MaxVal and Step to describe the numeric
' range a caller may choose from. Most getters read the registry again on every call, and most
' setters write straight through without caching. The classes that inherit RegistryBase assign the
' inherited RootKey or CurrentKey before each access. HungAppTimeoutRegistry and
' HungAppTimeoutSetting both edit the same HungAppTimeout text value, but with different ranges.
Imports Microsoft.Win32

''' <summary>
''' Toggles the NtfsBugcheckOnCorrupt DWORD under the machine-wide file-system control key, so
''' changing it needs write access to the local-machine hive.
''' </summary>
Class NtfsAutoRepairTweak
    Implements Interfaces.IBooleanTweaker
    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2299, "Enable NTFS file system auto-repair")
        End Get
    End Property
    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2300, "Enables auto repair capability of NTFS file system when a BSOD happens.")
        End Get
    End Property
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return RegistryHelper.ReadFlag(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Control\FileSystem", "NtfsBugcheckOnCorrupt", 0, True)
        End Get
        Set(ByVal value As Boolean)
            ' True always writes DWORD 1 and False always writes DWORD 0; no other number is ever
            ' stored by this setter.
            If value Then
                RegistryHelper.WriteValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Control\FileSystem", "NtfsBugcheckOnCorrupt", 1, Microsoft.Win32.RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Control\FileSystem", "NtfsBugcheckOnCorrupt", 0, Microsoft.Win32.RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class

''' <summary>
''' Unlike the registry toggles, this setting goes through the boot configuration rather than a
''' registry value.
''' </summary>
Class PaeAddressingTweak
    Implements Interfaces.IBooleanTweaker


    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2329, "Enable support for 4GB of RAM on x86 system (PAE)")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2330, "PAE is an addressing strategy that uses a page-translation" & ChrW(13) & ChrW(10) & _
                "hierarchy to enable systems with 32-bit addressing to address more than 4 GB of " & ChrW(13) & ChrW(10) & _
                "physical memory." & ChrW(13) & ChrW(10) & _
                "Needs hardware support.")
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' The PAE option is set to forceenable for True and forcedisable for False, and the
            ' command string is handed to RegistryHelper.RunCommand on every set, even if the
            ' option already has that state.
            If value Then
                RegistryHelper.RunCommand("bcdedit.exe /set PAE forceenable")
            Else
                RegistryHelper.RunCommand("bcdedit.exe /set PAE forcedisable")
            End If
        End Set
    End Property
End Class

''' <summary>
''' Edits the same current-user HungAppTimeout text value as HungAppTimeoutSetting, but reads it
''' through RegistryHelper with a 5000 fallback and offers a narrower range.
''' </summary>
Class HungAppTimeoutRegistry
    Implements Interfaces.IIntervalSelecter

#Region "Properties"
    Private ReadOnly Property Name() As String Implements Interfaces.IIntervalSelecter.Name
        Get
            Return Localizator.SG.Get(2327, "Waiting time to kill non-responding applications")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IIntervalSelecter.Description
        Get
            Return Localizator.SG.Get(2328, "Set how long the system waits before ending non-responding processes.")
        End Get
    End Property

    Private Property Value() As Integer Implements Interfaces.IIntervalSelecter.Value
        Get
            ' The stored data is text, so Convert.ToInt32 parses it; "8000" gives 8000, while
            ' non-numeric text makes Convert.ToInt32 throw a FormatException rather than return
            ' the 5000 fallback.
            Return Convert.ToInt32(RegistryHelper.ReadValue(Registry.CurrentUser, "Control Panel\Desktop", "HungAppTimeout", 5000))
        End Get
        Set(ByVal value As Integer)
            ' Written as a String kind, not a DWORD, so the getter's text parsing and this write
            ' stay in the same format.
            RegistryHelper.WriteValue(Registry.CurrentUser, "Control Panel\Desktop", "HungAppTimeout", value.ToString(), Microsoft.Win32.RegistryValueKind.String)
        End Set
    End Property

    Private ReadOnly Property MaxVal() As Integer Implements Interfaces.IIntervalSelecter.MaxVal
        Get
            Return 20000
        End Get
    End Property

    Private ReadOnly Property MinVal() As Integer Implements Interfaces.IIntervalSelecter.MinVal
        Get
            Return 2000
        End Get
    End Property

    ''' <summary>
    ''' With MinVal 2000, MaxVal 20000 and Step 2000, the grid is 2000, 4000, up to 20000, ten
    ''' positions; the 5000 fallback falls between 4000 and 6000.
    ''' </summary>
    Private ReadOnly Property [Step]() As Integer Implements Interfaces.IIntervalSelecter.Step
        Get
            Return 2000
        End Get
    End Property
#End Region
End Class

''' <summary>
''' Controls the search entry for drives and folders through a LegacyDisable value kept under two
''' separate shell keys.
''' </summary>
Class SearchContextMenuTweak
    Implements Interfaces.IBooleanTweaker
    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2306, "Show 'Search...'")
        End Get
    End Property
    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2307, "Enables 'Search...' context menu for all drives and folders.")
        End Get
    End Property
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' Only the Directory key is read back and the result is negated. A LegacyDisable value
            ' changed on the Drive key by other means is therefore not reflected here.
            Return Not RegistryHelper.ReadFlag(Registry.ClassesRoot, "Directory\shell\find", "LegacyDisable", 0, True)
        End Get
        Set(ByVal value As Boolean)
            ' Enabling removes LegacyDisable from both keys rather than writing a value; disabling
            ' writes it back as an empty string on both, so only its presence distinguishes the
            ' two states.
            If value Then
                RegistryHelper.DeleteValue(Registry.ClassesRoot, "Drive\shell\find", "LegacyDisable")
                RegistryHelper.DeleteValue(Registry.ClassesRoot, "Directory\shell\find", "LegacyDisable")
            Else
                RegistryHelper.WriteValue(Registry.ClassesRoot, "Drive\shell\find", "LegacyDisable", "", RegistryValueKind.String)
                RegistryHelper.WriteValue(Registry.ClassesRoot, "Directory\shell\find", "LegacyDisable", "", RegistryValueKind.String)
            End If
        End Set
    End Property
End Class

''' <summary>
''' Toggles the EncryptionContextMenu DWORD under the current user's Explorer Advanced key, so the
''' change affects only the current account.
''' </summary>
Class EncryptContextMenuTweak
    Implements Interfaces.IBooleanTweaker
    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2288, "Show 'Encrypt' and 'Decrypt'")
        End Get
    End Property
    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2289, "Allows to encrypt and decrypt files and folders by right-clicking on it." & ChrW(13) & ChrW(10) & _
                                             "Enable encryption in NTFS file system to use this feature.")
        End Get
    End Property
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return RegistryHelper.ReadFlag(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", "EncryptionContextMenu", 0, True)
        End Get
        Set(ByVal value As Boolean)
            ' True writes 1 and False writes 0, keeping the stored data to the two values the
            ' getter distinguishes.
            If value Then
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", "EncryptionContextMenu", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", "EncryptionContextMenu", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class

''' <summary>
''' Writes the Hidden DWORD in the LanmanServer parameters under the local-machine hive.
''' </summary>
Class HideServerFromBrowserTweak
    Implements Interfaces.IBooleanTweaker
    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2285, "Hide your server or workstation from general browser list")
        End Get
    End Property
    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            ' No description text is supplied; callers receive Nothing here, as in several other
            ' classes below.
            Return Nothing
        End Get
    End Property
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return RegistryHelper.ReadFlag(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Services\LanmanServer\Parameters", "Hidden", 0, True)
        End Get
        Set(ByVal value As Boolean)
            If value Then
                RegistryHelper.WriteValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Services\LanmanServer\Parameters", "Hidden", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Services\LanmanServer\Parameters", "Hidden", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class

''' <summary>
''' Uses LmCompatibilityLevel under the Lsa key, where the two states are levels 1 and 3 rather than
''' 1 and 0.
''' </summary>
Class Ntlm2SupportTweak
    Implements Interfaces.IBooleanTweaker


    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2281, "Enable NTLM 2 support")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2282, "If you're not able to authenticate to a shared folder from a Windows " & ChrW(13) & ChrW(10) & _
                "Vista-based Computer. Enable NTLM 2 support on the computer or " & ChrW(13) & ChrW(10) & _
                "device to attempting to connect.")
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' The data is turned into a string and compared with "1". Level 3, any other level, or
            ' a value that yields an empty string all read as False, so only an exact level 1
            ' shows as enabled.
            Return Convert.ToString(RegistryHelper.ReadValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Control\Lsa", "LmCompatibilityLevel", Nothing)) = "1"
        End Get
        Set(ByVal value As Boolean)
            ' True writes level 1 and False writes level 3; turning the option off does not
            ' restore whatever level was there before it was enabled.
            If value Then
                RegistryHelper.WriteValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Control\Lsa", "LmCompatibilityLevel", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Control\Lsa", "LmCompatibilityLevel", 3, RegistryValueKind.DWord)
            End If
        End Set
    End Property


End Class

''' <summary>
''' Goes through the inherited RegistryBase helpers instead of RegistryHelper, so the hive must be
''' chosen through RootKey first.
''' </summary>
Class TrayIconsRemovalTweak
    Inherits RegistryBase
    Implements Interfaces.IBooleanTweaker


    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2265, "Remove all tray icons")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' RootKey is shared state on the base class, so both accessors reassign it to the
            ' current-user hive right before the DwordValues call, instead of relying on an
            ' earlier assignment.
            RootKey = Registry.CurrentUser
            Return DwordValues.ReadDwordFlag("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoTrayItemsDisplay")
        End Get
        Set(ByVal value As Boolean)
            RootKey = Registry.CurrentUser
            DwordValues.WriteDwordFlag("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoTrayItemsDisplay", value)
        End Set
    End Property
End Class

Class IdeAutoDetectTweak
    Inherits RegistryBase
    Implements Interfaces.IBooleanTweaker

#Region "Members"
    ''' <summary>
    ''' Set as a side effect of Disable_Secondary, which clears it on every call and sets it when
    ''' both device types under key 0002 are nonzero, so it reflects only the latest call.
    ''' </summary>
    Dim Administrated_Secondary As Boolean
    ''' <summary>
    ''' Same as Administrated_Secondary, but maintained by Disable_Master for key 0001.
    ''' </summary>
    Dim Administrated_Master As Boolean
#End Region


#Region "Properties"
    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2403, "Disable IDE auto-detection during startup.")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2404, "Speeds up system startup. But if you need to install a new IDE drive, uncheck this option.")
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' These first two calls are made only to refresh both Administrated flags; their
            ' return values are discarded, and the branches below call the functions again.
            Call Me.Disable_Master()
            Call Me.Disable_Secondary()

            ' Each later call to Disable_Master or Disable_Secondary rereads its key and resets
            ' its own flag. Because AndAlso short-circuits, a function is only re-run when the
            ' left operand allows it.
            If Administrated_Master AndAlso Administrated_Secondary Then
                Return False
            ElseIf Administrated_Master AndAlso Disable_Secondary() Then
                Return True
            ElseIf Disable_Master() AndAlso Administrated_Secondary Then
                Return True
            Else
                ' Reached when neither key is fully administrated; both keys must then carry a
                ' matching override set to 3.
                Return Disable_Master() AndAlso Disable_Secondary()
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Any failure, including a missing key, is passed on to the caller. A failure on 0001
            ' also leaves 0002 untouched, so the two keys can end up out of step.
            Try
                ' For each key, only one override is written because of the ElseIf. If both
                ' MasterDeviceType and SlaveDeviceType are 0, only UserMasterDeviceType gets 3. If
                ' neither is 0, nothing is written, which matches the getter treating that key as
                ' administrated.
                If value Then
                    CurrentKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Class\{4D36E96A-E325-11CE-BFC1-08002BE10318}\0001", True)
                    If CurrentKey.GetValue("MasterDeviceType") = 0 Then
                        CurrentKey.SetValue("UserMasterDeviceType", 3)
                    ElseIf CurrentKey.GetValue("SlaveDeviceType") = 0 Then
                        CurrentKey.SetValue("UserSlaveDeviceType", 3)
                    End If

                    ' Key 0001 is closed before CurrentKey is reassigned, because the Finally
                    ' below closes only the key held last, which is 0002.
                    CurrentKey.Close()
                    CurrentKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Class\{4D36E96A-E325-11CE-BFC1-08002BE10318}\0002", True)
                    If CurrentKey.GetValue("MasterDeviceType") = 0 Then
                        CurrentKey.SetValue("UserMasterDeviceType", 3)
                    ElseIf CurrentKey.GetValue("SlaveDeviceType") = 0 Then
                        CurrentKey.SetValue("UserSlaveDeviceType", 3)
                    End If
                Else '- delete the "User" entries, so they will get back their value
                    CurrentKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Class\{4D36E96A-E325-11CE-BFC1-08002BE10318}\0001", True)
                    ' Passing False to DeleteValue means a missing value is ignored, so disabling
                    ' twice, or disabling a key that never had an override, does not throw.
                    CurrentKey.DeleteValue("UserMasterDeviceType", False)
                    CurrentKey.DeleteValue("UserSlaveDeviceType", False)
                    CurrentKey.Close()
                    CurrentKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Class\{4D36E96A-E325-11CE-BFC1-08002BE10318}\0002", True)
                    CurrentKey.DeleteValue("UserMasterDeviceType", False)
                    CurrentKey.DeleteValue("UserSlaveDeviceType", False)
                End If
            Finally
                If CurrentKey IsNot Nothing Then CurrentKey.Close()
            End Try
        End Set
    End Property
#End Region


#Region "Methods"

    ''' <summary>
    ''' Reads key 0001. Returns True only when a device type there is 0 and its matching User
    ''' override is 3. Administrated_Master is cleared first and set when both device types are
    ''' nonzero; that case reaches End Function, which returns False, the Boolean default. If the key
    ''' is missing, OpenSubKey returns Nothing, the next access throws, and the empty Catch also
    ''' yields False.
    ''' </summary>
    Private Function Disable_Master() As Boolean
        Administrated_Master = False
        Try
            CurrentKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Class\{4D36E96A-E325-11CE-BFC1-08002BE10318}\0001")

            If (CurrentKey.GetValue("MasterDeviceType") <> 0) And (CurrentKey.GetValue("SlaveDeviceType") <> 0) Then
                Administrated_Master = True
            ElseIf ((CurrentKey.GetValue("MasterDeviceType") = 0 And CurrentKey.GetValue("UserMasterDeviceType", 0) = 3) Or (CurrentKey.GetValue("SlaveDeviceType") = 0 And CurrentKey.GetValue("UserSlaveDeviceType", 0) = 3)) Then
                Return True
            Else
                Return False
            End If
        Catch
        Finally
            If CurrentKey IsNot Nothing Then CurrentKey.Close()
        End Try
    End Function


    ''' <summary>
    ''' Same checks as Disable_Master, applied to key 0002 and maintaining Administrated_Secondary.
    ''' When both device types are nonzero, or when the empty Catch swallows a failure such as a
    ''' missing key, the function ends without a Return and yields False.
    ''' </summary>
    Private Function Disable_Secondary() As Boolean
        Administrated_Secondary = False
        Try
            CurrentKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Class\{4D36E96A-E325-11CE-BFC1-08002BE10318}\0002")

            If (CurrentKey.GetValue("MasterDeviceType") <> 0) And (CurrentKey.GetValue("SlaveDeviceType") <> 0) Then
                Administrated_Secondary = True
            ElseIf ((CurrentKey.GetValue("MasterDeviceType") = 0 And CurrentKey.GetValue("UserMasterDeviceType", 0) = 3) Or (CurrentKey.GetValue("SlaveDeviceType") = 0 And CurrentKey.GetValue("UserSlaveDeviceType", 0) = 3)) Then
                Return True
            Else
                Return False
            End If
        Catch
        Finally
            If CurrentKey IsNot Nothing Then CurrentKey.Close()
        End Try
    End Function
#End Region

End Class

''' <summary>
''' Second selector for HungAppTimeout, reading and writing through the inherited TextValues helper
''' after RootKey is set. Its range is 1000 to 21000.
''' </summary>
Class HungAppTimeoutSetting
    Inherits RegistryBase
    Implements Interfaces.IIntervalSelecter


    Private ReadOnly Property Name() As String Implements Interfaces.IIntervalSelecter.Name
        Get
            Return Localizator.SG.Get(2398, "The time to wait when a program hangs(miliseconds)")
        End Get
    End Property
    Private ReadOnly Property Description() As String Implements Interfaces.IIntervalSelecter.Description
        Get
            Return Nothing
        End Get
    End Property
    Private Property Value() As Integer Implements Interfaces.IIntervalSelecter.Value
        Get
            RootKey = Registry.CurrentUser
            ' RootKey must be assigned before this call, because the call takes only a subkey path
            ' and a value name, with no hive.
            Dim currentValue As String = TextValues.ReadTextValue("Control Panel\Desktop", "HungAppTimeout")
            ' In Visual Basic, a string comparison with "" is also True for Nothing, so both a
            ' missing value and an empty one give the 5000 default. Other non-numeric text makes
            ' Convert.ToInt32 throw a FormatException.
            If currentValue = "" Then
                Return 5000
            Else
                Return Convert.ToInt32(currentValue)
            End If
        End Get
        Set(ByVal value As Integer)
            RootKey = Registry.CurrentUser
            TextValues.WriteTextValue("Control Panel\Desktop", "HungAppTimeout", value.ToString)
        End Set
    End Property
    Private ReadOnly Property MaxVal() As Integer Implements Interfaces.IIntervalSelecter.MaxVal
        Get
            Return 21000
        End Get
    End Property
    Private ReadOnly Property MinVal() As Integer Implements Interfaces.IIntervalSelecter.MinVal
        Get
            Return 1000
        End Get
    End Property
    ''' <summary>
    ''' Starting from MinVal 1000 in steps of 2000, the grid is 1000, 3000, up to 21000, eleven
    ''' positions. The 5000 default is one of them (1000 + 2 × 2000).
    ''' </summary>
    Private ReadOnly Property [Step]() As Integer Implements Interfaces.IIntervalSelecter.Step
        Get
            Return 2000
        End Get
    End Property
End Class


<Interfaces.VistaOnly()> _
Class SidebarDisableTweak
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2367, "Disable Windows Sidebar")
        End Get
    End Property
    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Reads and writes the TurnOffSidebar policy DWORD under the local-machine hive, so the
    ''' setting applies to every user of the machine.
    ''' </summary>
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return RegistryHelper.ReadFlag(Registry.LocalMachine, _
                "SOFTWARE\Microsoft\Windows\CurrentVersion\Policies\Windows\Sidebar", "TurnOffSidebar", 0, True)
        End Get
        Set(ByVal value As Boolean)
            ' True writes 1 and False writes 0; the policy value is left in place rather than
            ' deleted when the setting is turned off.
            If value Then
                RegistryHelper.WriteValue(Registry.LocalMachine, _
                    "SOFTWARE\Microsoft\Windows\CurrentVersion\Policies\Windows\Sidebar", "TurnOffSidebar", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.LocalMachine, _
                    "SOFTWARE\Microsoft\Windows\CurrentVersion\Policies\Windows\Sidebar", "TurnOffSidebar", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property

End Class

''' <summary>
''' Uses the RestrictCommunication policy DWORD under the current user's Software\Policies key.
''' </summary>
Class InternetCommunicationTweak
    Implements Interfaces.IBooleanTweaker

    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2358, "Disable Internet Communication")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return RegistryHelper.ReadFlag(Registry.CurrentUser, "Software\Policies\Microsoft\InternetManagement", _
                "RestrictCommunication", 0, True)
        End Get
        Set(ByVal value As Boolean)
            ' True writes 1 and False writes 0, so after any set the value exists and the getter
            ' sees it directly.
            If value Then
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Policies\Microsoft\InternetManagement", _
                "RestrictCommunication", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Policies\Microsoft\InternetManagement", _
                "RestrictCommunication", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class


''' <summary>
''' Uses the NoControlPanel DWORD in the current user's Explorer policies, the same key
''' TrayIconsRemovalTweak writes through RegistryBase.
''' </summary>
Class ControlPanelDisableTweak
    Implements Interfaces.IBooleanTweaker
    Private ReadOnly Property Name() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2353, "Disable Control Panel")
        End Get
    End Property
    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return RegistryHelper.ReadFlag(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoControlPanel", 0, True)
        End Get
        Set(ByVal value As Boolean)
            ' True writes 1 and False writes 0; turning the setting off keeps the value present as
            ' 0 rather than removing it.
            If value Then
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoControlPanel", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoControlPanel", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class

''' <summary>
''' Edits WaitToKillServiceTimeout under the local-machine Control key, as milliseconds stored as
''' text.
''' </summary>
Class ServiceKillTimeoutInterval
    Implements Interfaces.IIntervalSelecter
#Region "Properties"
    Private ReadOnly Property Name() As String Implements Interfaces.IIntervalSelecter.Name
        Get
            Return Localizator.SG.Get(2336, "Waiting time to end services at computer shutdown")
        End Get
    End Property
    Private ReadOnly Property Description() As String Implements Interfaces.IIntervalSelecter.Description
        Get
            Return Localizator.SG.Get(2337, "Set how long the system waits for services to stop, after notifying " & ChrW(13) & ChrW(10) & _
                                            "the them that the system is shutting down.")
        End Get
    End Property
    Private Property Value() As Integer Implements Interfaces.IIntervalSelecter.Value
        Get
            ' Falls back to 20000, which equals MaxVal. Stored text is parsed by Convert.ToInt32,
            ' so non-numeric data throws a FormatException instead of using the fallback.
            Return Convert.ToInt32(RegistryHelper.ReadValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Control", "WaitToKillServiceTimeout", 20000))
        End Get
        Set(ByVal value As Integer)
            ' Written as a String kind, like the HungAppTimeout selectors, so the getter's parsing
            ' sees the same format.
            RegistryHelper.WriteValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Control", "WaitToKillServiceTimeout", value.ToString(), Microsoft.Win32.RegistryValueKind.String)
        End Set
    End Property
    Private ReadOnly Property MaxVal() As Integer Implements Interfaces.IIntervalSelecter.MaxVal
        Get
            Return 20000
        End Get
    End Property
    Private ReadOnly Property MinVal() As Integer Implements Interfaces.IIntervalSelecter.MinVal
        Get
            Return 2000
        End Get
    End Property
    ''' <summary>
    ''' From MinVal 2000 in steps of 2000, the grid is 2000, 4000, up to 20000, ten positions, with
    ''' the 20000 fallback at the top.
    ''' </summary>
    Private ReadOnly Property [Step]() As Integer Implements Interfaces.IIntervalSelecter.Step
        Get
            Return 2000
        End Get
    End Property
#End Region

End Class

''' <summary>
''' Implements IProgramsLauncher instead of a tweak interface, so it has a Launch action and no
''' Value.
''' </summary>
Class HelpAndSupportLauncher
    Implements Interfaces.IProgramsLauncher

    Private ReadOnly Property Name() As String Implements Interfaces.IProgramsLauncher.Name
        Get
            Return Localizator.SG.Get(1590, "Help and Support")
        End Get
    End Property
    ''' <summary>
    ''' Launch only calls DesktopShortcuts.CreateHelpShortcut; no process is started from this
    ''' method.
    ''' </summary>
    Public Sub Launch() Implements Interfaces.IProgramsLauncher.Launch
        DesktopShortcuts.CreateHelpShortcut()
    End Sub
    Private ReadOnly Property Description() As String Implements Interfaces.IProgramsLauncher.Description
        Get
            Return Localizator.SG.Get(2251, "Creates a shortcut to 'Help and Support' command")
        End Get
    End Property
End Class
