' Defines settings objects that read and change Windows behaviour through the Interfaces
' contracts: each class answers Name and Description and maps its Value to current system state.
' Most getters and setters call RegistryHelper with an explicit root key. Classes inheriting
' RegistryBase instead set the shared RootKey just before each helper call, because any other
' RegistryBase user may have pointed it elsewhere. DisableHibernationTweak does not touch the
' registry: it checks for hiberfil.sys and runs powercfg. CpuCacheSelectTweak groups eight nested
' boolean options that share one registry value, and the file ends with an assembly-level
' attribute holding a label, priority and flag.
Imports Microsoft.Win32
Imports Interfaces

#Region "Service kill timeout"
''' <summary>
''' Exposes WaitToKillServiceTimeout under HKLM as an interval; MinVal, MaxVal and Step give ten
''' allowed positions from 2000 to 20000 (2000, 4000, … 20000).
''' </summary>
Public Class ServiceKillTimeoutTweak
    Inherits RegistryBase
    Implements IIntervalSelecter


    ''' <summary>
    ''' All members are Private and reachable only through an IIntervalSelecter reference; the
    ''' Implements clause lets the private Definition property answer the interface's Name. The same
    ''' arrangement holds in every class below.
    ''' </summary>
    Private ReadOnly Property Definition() As String Implements Interfaces.IIntervalSelecter.Name
        Get
            Return Localizator.SG.Get(2399, "Time for services to end before killing(miliseconds)")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IIntervalSelecter.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Integer Implements Interfaces.IIntervalSelecter.Value
        Get
            ' RootKey is Shared across every RegistryBase subclass, so it is reset here on each
            ' get and set rather than once; HideBatteryIconTweak, for one, points it at
            ' CurrentUser.
            RootKey = Registry.LocalMachine
            ' ReadTextValue returns an empty string when the key or the value is missing; that reads
            ' as 20000, the default ServiceKillTimeoutInterval reads for the same value.
            Dim currentValue As String = TextValues.ReadTextValue("System\CurrentControlSet\Control", "WaitToKillServiceTimeout")
            ' A stored "5000" converts to 5000; only the empty string from ReadTextValue takes the
            ' fallback.
            Return If(currentValue = "", 20000, Convert.ToInt32(currentValue))
        End Get
        Set(ByVal value As Integer)
            RootKey = Registry.LocalMachine
            ' The number is stored as REG_SZ text; the getter still copes with a DWord value
            ' because ReadTextValue converts whatever it finds with CStr.
            TextValues.WriteTextValue("System\CurrentControlSet\Control", "WaitToKillServiceTimeout", value.ToString())
        End Set
    End Property

    Private ReadOnly Property MaxVal() As Integer Implements Interfaces.IIntervalSelecter.MaxVal
        Get
            ' Equal to the getter's fallback for a missing value, so an unset timeout reads as the
            ' top of the range.
            Return 20000
        End Get
    End Property

    Private ReadOnly Property MinVal() As Integer Implements Interfaces.IIntervalSelecter.MinVal
        Get
            Return 2000
        End Get
    End Property

    Private ReadOnly Property [Step]() As Integer Implements Interfaces.IIntervalSelecter.[Step]
        Get
            Return 2000
        End Get
    End Property
End Class
#End Region

#Region "Disable registry editor"
''' <summary>
''' Per-user policy flag: setting True writes DWord 1 and setting False writes an explicit 0 instead
''' of deleting the value. The Movie Maker, Mobility Center, profile folder, error reporting, Media
''' Center and CD burn tweaks repeat this pattern with their own key and value.
''' </summary>
Public Class DisableRegistryEditorTweak
    Implements IBooleanTweaker



    Private ReadOnly Property Definition() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2365, "Disable Registry Editor")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' The same ReadFlag arguments (0, True) appear in every 1/0 flag tweak in this file;
            ' only DisableWindowsMailTweak passes different ones.
            Return RegistryHelper.ReadFlag(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\System", "DisableRegistryTools", 0, True)
        End Get
        Set(ByVal value As Boolean)
            If value Then
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\System", "DisableRegistryTools", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\System", "DisableRegistryTools", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
#End Region

#Region "Disable movie maker"
''' <summary>
''' Same 1/0 pattern, but the value sits under Software\Policies rather than
''' CurrentVersion\Policies.
''' </summary>
Public Class DisableMovieMakerTweak
    Implements IBooleanTweaker


    Private ReadOnly Property Definition() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2363, "Disable Windows Movie Maker")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return RegistryHelper.ReadFlag(Registry.CurrentUser, "Software\Policies\Microsoft\WindowsMovieMaker", "MovieMaker", 0, True)
        End Get
        Set(ByVal value As Boolean)
            If value Then
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Policies\Microsoft\WindowsMovieMaker", "MovieMaker", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Policies\Microsoft\WindowsMovieMaker", "MovieMaker", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
#End Region

#Region "Disable Mobility Center"
Public Class DisableMobilityCenterTweak
    Implements IBooleanTweaker



    Private ReadOnly Property Definition() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2362, "Disable Windows Mobility Center")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return RegistryHelper.ReadFlag(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\MobilityCenter", "NoMobilityCenter", 0, True)
        End Get
        Set(ByVal value As Boolean)
            If value Then
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\MobilityCenter", "NoMobilityCenter", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\MobilityCenter", "NoMobilityCenter", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
#End Region


#Region "Restrict profile folders"
''' <summary>
''' Shares the Policies\Explorer key with NoCDBurning, NoDriveTypeAutoRun and HideSCABattery; each
''' tweak reads and writes only its own value name, so they do not overwrite one another.
''' </summary>
Public Class RestrictProfileFolderTweak
    Implements IBooleanTweaker



    Private ReadOnly Property Definition() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2356, "Restrict to change path profile folders")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return RegistryHelper.ReadFlag(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "DisablePersonalDirChange", 0, True)
        End Get
        Set(ByVal value As Boolean)
            If value Then
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "DisablePersonalDirChange", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "DisablePersonalDirChange", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
#End Region

#Region "Disable error reporting"
''' <summary>
''' Writes to the Windows Error Reporting key directly, not to a Policies key like most tweaks here.
''' </summary>
Public Class DisableErrorReportingTweak
    Implements IBooleanTweaker

    Private ReadOnly Property Definition() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2354, "Disable Windows Error Reporting")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return RegistryHelper.ReadFlag(Registry.CurrentUser, "Software\Microsoft\Windows\Windows Error Reporting", "Disabled", 0, True)
        End Get
        Set(ByVal value As Boolean)
            If value Then
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\Windows Error Reporting", "Disabled", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\Windows Error Reporting", "Disabled", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
#End Region


#Region "Disable aero ui service"
<VistaOnlyAttribute()> _
Public Class DisableAeroUiTweak
    Implements IBooleanTweaker

    Private ReadOnly Property Definition() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2315, "Disable Aero UI service")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2316, "Disable Aero UI service to lower memory and CPU time consumption")
        End Get
    End Property


    ''' <summary>
    ''' Backed by the Start value of the UxSms service key under HKLM rather than a per-user policy
    ''' value.
    ''' </summary>
    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value

        Get
            Dim val = Convert.ToInt32(RegistryHelper.ReadValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Services\UxSms", "Start", 0))

            ' Only 4 reads as True; 2, any other number such as 3, and a missing value
            ' (ReadValue's default 0) all read as False. Because clearing always writes 2, a
            ' service that started at 3 ends at 2 after a set/clear round trip.
            Select Case val
                Case 4
                    Return True

                Case 2
                    Return False

                Case Else
                    Return False
            End Select
        End Get
        Set(value As Boolean)
            If value Then
                RegistryHelper.WriteValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Services\UxSms", "Start", 4, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Services\UxSms", "Start", 2, RegistryValueKind.DWord)
            End If
        End Set
    End Property

End Class
#End Region

#Region "Remove battery icon"
''' <summary>
''' Uses RegistryBase.DwordValues instead of RegistryHelper: True writes DWord 1 and False deletes
''' HideSCABattery outright, unlike the 1/0 tweaks that leave an explicit 0; the getter is True only
''' for a stored 1.
''' </summary>
Public Class HideBatteryIconTweak
    Inherits RegistryBase
    Implements IBooleanTweaker

    Private ReadOnly Property Definition() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2264, "Remove battery icon")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property


    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value

        Get
            RootKey = Registry.CurrentUser
            Return DwordValues.ReadDwordFlag("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "HideSCABattery")
        End Get
        Set(value As Boolean)
            RootKey = Registry.CurrentUser
            DwordValues.WriteDwordFlag("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "HideSCABattery", value)
        End Set
    End Property


End Class
#End Region


#Region "Cpu L2/L3 cache display"
''' <summary>
''' Presents eight mutually exclusive cache sizes through ISelectTweaker. All of them read and write
''' the single SecondLevelDataCache DWord under HKLM, so selecting one overwrites the value and
''' every other option then reads False.
''' </summary>
Public Class CpuCacheSelectTweak
    Implements ISelectTweaker

    ''' <summary>
    ''' One selectable size; it counts as chosen when the stored value equals mSize, in KB as
    ''' labelled below.
    ''' </summary>
    Private Class CacheSizeTweak
        Inherits RegistryBase
        Implements IBooleanTweaker


        Private mDescription As String
        Private mName As String
        Private mSize As Integer

        Public Sub New(ByVal size As Integer, ByVal name As String, ByVal description As String)
            Me.mSize = size
            Me.mName = name
            Me.mDescription = description
        End Sub

        Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value

            Get
                RootKey = Registry.LocalMachine
                ' ReadIntValue returns -1 when the value is missing and 0 when the key cannot be
                ' opened. Neither equals a listed size, so no option reads True then. With 3072
                ' stored, only the "3 MB" entry reads True.
                Return Convert.ToInt32(IntValues.ReadIntValue("SYSTEM\CurrentControlSet\Control\Session Manager\Memory Management", "SecondLevelDataCache")) = Me.mSize
            End Get
            Set(value As Boolean)
                ' Clearing an option writes nothing: the stored size can only be replaced by
                ' selecting another entry, never removed through this class.
                If (value = True) Then
                    RootKey = Registry.LocalMachine
                    IntValues.WriteIntValue("SYSTEM\CurrentControlSet\Control\Session Manager\Memory Management", "SecondLevelDataCache", Me.mSize)
                End If
            End Set
        End Property

        Private ReadOnly Property Definition() As String Implements Interfaces.IBooleanTweaker.Name
            Get
                Return Me.mName
            End Get
        End Property

        Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
            Get
                Return Me.mDescription
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Sizes are in KB, so 1024 is labelled "1 MB"; the largest entry writes 8192 but is labelled
    ''' "&gt;4 MB". The array is built once per CpuCacheSelectTweak instance.
    ''' </summary>
    Private ReadOnly snapshotSizes As IBooleanTweaker() = {New CacheSizeTweak(128, "128 KB", Nothing), New CacheSizeTweak(256, "256 KB", Nothing), New CacheSizeTweak(512, "512 KB", Nothing), New CacheSizeTweak(1024, "1 MB", Nothing), New CacheSizeTweak(2048, "2 MB", Nothing), New CacheSizeTweak(3072, "3 MB", Nothing), New CacheSizeTweak(4096, "4 MB", Nothing), New CacheSizeTweak(8192, ">4 MB", Nothing)}


    Private ReadOnly Property Definition() As String Implements Interfaces.ISelectTweaker.Name
        Get
            Return Localizator.SG.Get(2390, "CPU Second Level/Third Level Cache")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.ISelectTweaker.Description
        Get
            Return Localizator.SG.Get(2391, "If correct seleted, this option will increase your system performance.")
        End Get
    End Property

    Private ReadOnly Property Values() As IBooleanTweaker() Implements Interfaces.ISelectTweaker.Values
        Get
            ' Returns the field itself rather than a copy, so every caller shares the same eight
            ' option objects.
            Return Me.snapshotSizes
        End Get
    End Property

End Class

#End Region

#Region "Disable Media center"
Public Class DisableMediaCenterTweak
    Implements IBooleanTweaker



    Private ReadOnly Property Definition() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2360, "Disable Windows Media Center")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return RegistryHelper.ReadFlag(Registry.CurrentUser, "Software\Policies\Microsoft\WindowsMediaCenter", "MediaCenter", 0, True)
        End Get
        Set(ByVal value As Boolean)
            If value Then
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Policies\Microsoft\WindowsMediaCenter", "MediaCenter", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Policies\Microsoft\WindowsMediaCenter", "MediaCenter", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
#End Region


#Region "Disable Windows Mail"
''' <summary>
''' Inverted flag in HKLM: enabling the tweak writes ManualLaunchAllowed = 0 and disabling writes 1.
''' </summary>
Public Class DisableWindowsMailTweak
    Implements IBooleanTweaker


    Private ReadOnly Property Definition() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2359, "Disable Windows Mail")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' Passes 1 and False where the other flag tweaks pass 0 and True, in line with the
            ' inverted values the setter writes.
            Return RegistryHelper.ReadFlag(Registry.LocalMachine, "SOFTWARE\Policies\Microsoft\Windows Mail", "ManualLaunchAllowed", 1, False)
        End Get
        Set(ByVal value As Boolean)

            If value Then
                RegistryHelper.WriteValue(Registry.LocalMachine, "SOFTWARE\Policies\Microsoft\Windows Mail", "ManualLaunchAllowed", 0, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.LocalMachine, "SOFTWARE\Policies\Microsoft\Windows Mail", "ManualLaunchAllowed", 1, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
#End Region

#Region "Disable CD/DVD Burn"
''' <summary>
''' Same 1/0 pattern as the registry editor tweak, on NoCDBurning in the shared Policies\Explorer
''' key.
''' </summary>
Public Class DisableCdBurnTweak
    Implements IBooleanTweaker


    Private ReadOnly Property Definition() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2350, "Disable CD/DVD Burn feature")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property

    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return RegistryHelper.ReadFlag(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoCDBurning", 0, True)
        End Get
        Set(ByVal value As Boolean)
            If value Then
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoCDBurning", 1, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoCDBurning", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class

#End Region

#Region "Disable Autoplay for removable devices"
''' <summary>
''' Writes the NoDriveTypeAutoRun policy in HKCU as one fixed number rather than combining it with
''' what is already stored.
''' </summary>
Public Class DisableAutoplayTweak
    Implements IBooleanTweaker


    Private ReadOnly Property Definition() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2348, "Disable Autoplay for removable devices")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property


    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value

        Get
            Dim val = Convert.ToInt32(RegistryHelper.ReadValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoDriveTypeAutoRun", 0))

            ' Exactly 4 reads True; a missing value (default 0), 0 and any other stored number
            ' read False. Clearing writes 0, so the number that was there before is replaced
            ' rather than restored.
            Select Case val
                Case 4
                    Return True

                Case 0
                    Return False

                Case Else
                    Return False
            End Select
        End Get
        Set(value As Boolean)
            If value Then
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoDriveTypeAutoRun", 4, RegistryValueKind.DWord)
            Else
                RegistryHelper.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoDriveTypeAutoRun", 0, RegistryValueKind.DWord)
            End If
        End Set
    End Property


End Class
#End Region

#Region "Show Take Ownership (files only)"
''' <summary>
''' Adds or removes a context-menu verb for all file types, written under
''' HKEY_CLASSES_ROOT\*\shell\runas.
''' </summary>
Public Class TakeOwnershipTweak
    Implements IBooleanTweaker

    Private ReadOnly Property Definition() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2311, "Show 'Take Ownership' (Files only)")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2312, "Add or remove 'Take Ownership' context menu for files only.")
        End Get
    End Property


    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' A missing default value comes back as Nothing, which Convert.ToString turns into an
            ' empty string, so the getter is False. It is True only when the text is exactly "Take
            ' Ownership".
            Return Convert.ToString(RegistryHelper.ReadValue(Registry.ClassesRoot, "*\shell\runas", "", Nothing)) = "Take Ownership"
        End Get
        Set(value As Boolean)
            If (value = True) Then
                ' The default value doubles as the menu text and as the marker the getter checks,
                ' so changing this string also changes what reads as enabled.
                RegistryHelper.WriteValue(Registry.ClassesRoot, "*\shell\runas", "", "Take Ownership", RegistryValueKind.String)
                RegistryHelper.WriteValue(Registry.ClassesRoot, "*\shell\runas", "NoWorkingDirectory", "", RegistryValueKind.String)
                ' cmd /c runs the line and exits; && runs icacls only if takeown succeeded. The
                ' doubled quotes put literal quotes round %1, so paths with spaces stay one
                ' argument. The result grants the administrators group full control of the file.
                RegistryHelper.WriteValue(Registry.ClassesRoot, "*\shell\runas\command", "", "cmd.exe /c takeown /f ""%1"" && icacls ""%1"" /grant administrators:F", RegistryValueKind.String)
                ' IsolatedCommand receives the same command string as the key's default value.
                RegistryHelper.WriteValue(Registry.ClassesRoot, "*\shell\runas\command", "IsolatedCommand", "cmd.exe /c takeown /f ""%1"" && icacls ""%1"" /grant administrators:F", RegistryValueKind.String)
            Else
                ' Deletes the whole runas key tree, command subkey included, along with anything
                ' else stored under *\shell\runas.
                RegistryHelper.DeleteKeyTree(Registry.ClassesRoot, "*\shell\runas")
            End If
        End Set
    End Property

End Class
#End Region


#Region "Disable Hybernation"
''' <summary>
''' Toggles hibernation by running powercfg through RegistryHelper.RunCommand and reports its state
''' from the presence of hiberfil.sys.
''' </summary>
Public Class DisableHibernationTweak
    Implements IBooleanTweaker


    Private ReadOnly Property Definition() As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2290, "Disable Hibernation")
        End Get
    End Property

    Private ReadOnly Property Description() As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2291, "Disables hibernation and removes hiberfil.sys file. PC will not be able to hibernate.")
        End Get
    End Property


    Private Property Value() As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' State comes from the file, not the registry: with %SystemDrive% expanding to C:, the
            ' check is for C:\hiberfil.sys, and True means that file is absent.
            Dim hibfilepath = System.Environment.ExpandEnvironmentVariables("%SystemDrive%") + "\hiberfil.sys"
            Return Not System.IO.File.Exists(hibfilepath)
        End Get
        Set(value As Boolean)
            ' Exit Property stops the "off" command from running right after "on" when the tweak
            ' is cleared.
            If (value = False) Then
                RegistryHelper.RunCommand("powercfg -h on")
                Exit Property
            End If

            RegistryHelper.RunCommand("powercfg -h off")
        End Set
    End Property
End Class
#End Region


''' <summary>
''' Assembly-only attribute, hidden from COM, that stores a label, a priority and a flag; all three
''' are fixed in the constructor and exposed read-only.
''' </summary>
<System.AttributeUsage(System.AttributeTargets.Assembly)> _
<System.Runtime.InteropServices.ComVisible(False)> _
Public NotInheritable Class BrateNixUpdateable
    Inherits Attribute

    ''' <summary>
    ''' Backing fields set only by the constructor; there are no setters.
    ''' </summary>
    Private mLabel As String
    Private mFlag As Boolean
    Private mPriority As Integer



    Public Sub New(ByVal label As String, ByVal priority As Integer, ByVal flag As Boolean)
        Me.mLabel = label
        Me.mPriority = priority
        Me.mFlag = flag
    End Sub

    Public ReadOnly Property Label() As String
        Get
            Return mLabel
        End Get
    End Property

    Public ReadOnly Property Flag() As Boolean
        Get
            Return mFlag
        End Get
    End Property

    Public ReadOnly Property Priority() As Integer
        Get
            Return mPriority
        End Get
    End Property
End Class
