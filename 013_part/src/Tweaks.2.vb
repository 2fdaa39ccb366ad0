' Exposes single Windows registry values as tweak objects behind two interfaces: IBooleanTweaker,
' an on/off Value, and IIntervalSelecter, an integer Value with MinVal, MaxVal and Step bounds.
' Each class takes its Name and Description from Localizator.SG by numeric id. Most classes read
' and write through RegistryHelper2 with a fixed hive, key path and value name. The last two
' classes inherit RegistryHelper instead, and they share its BaseKey state: each accessor sets
' BaseKey to its hive immediately before calling RegistryTexts, so the read or write goes to that
' hive and not to whichever hive an earlier caller left set.
Imports Microsoft.Win32

#Region "Explorer"
''' <summary>
''' Maps the TaskbarWinXP DWORD under the HKCU Explorer key to a Boolean. The setter writes 1 for
''' True and 0 for False. The getter asks for a default of 0 and passes True, and the returned
''' Object is converted implicitly to Boolean.
''' </summary>
Public Class CurrentUserDwordTweaker2 : Implements Interfaces.IBooleanTweaker
    ''' <summary>
    ''' The members are Private but implement the interface, so callers can reach them only through
    ''' an IBooleanTweaker reference.
    ''' </summary>
    Private ReadOnly Property Name As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2365, "", New Object() {})
        End Get
    End Property
    Private ReadOnly Property Description As String Implements Interfaces.IBooleanTweaker.Description
        Get
            ' No description text is supplied, so callers of Description get Nothing.
            Return Nothing
        End Get
    End Property
    Private Property Value As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return  _
            RegistryHelper2.GetValue(Microsoft.Win32.Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Explorer", "TaskbarWinXP", 0, True)
        End Get
        Set(ByVal v As Boolean)
            If v Then
                RegistryHelper2.SetValue(Microsoft.Win32.Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Explorer", "TaskbarWinXP", 1, Microsoft.Win32.RegistryValueKind.DWord)
            Else
                RegistryHelper2.SetValue(Microsoft.Win32.Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Explorer", "TaskbarWinXP", 0, Microsoft.Win32.RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
''' <summary>
''' Uses the same 1/0 DWORD pattern as the class above, but the key is the per-user
''' Policies\Explorer key and the value is NoAutoTrayNotify.
''' </summary>
Public Class CurrentUserSwitchTweaker : Implements Interfaces.IBooleanTweaker
    Private ReadOnly Property Name As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2352, "", New Object() {})
        End Get
    End Property
    Private ReadOnly Property Description As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Nothing
        End Get
    End Property
    Private Property Value As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return  _
            RegistryHelper2.GetValue(Microsoft.Win32.Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoAutoTrayNotify", 0, True)
        End Get
        Set(ByVal v As Boolean)
            If v Then
                RegistryHelper2.SetValue(Microsoft.Win32.Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoAutoTrayNotify", 1, Microsoft.Win32.RegistryValueKind.DWord)
            Else
                RegistryHelper2.SetValue(Microsoft.Win32.Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoAutoTrayNotify", 0, Microsoft.Win32.RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
''' <summary>
''' Treats ColorPrevalence under HKLM DWM as a two-state value, where 4 means on and 2 means off.
''' </summary>
Public Class LocalMachineDwordTweaker2 : Implements Interfaces.IBooleanTweaker
    Private ReadOnly Property Name As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2340, "", New Object() {})
        End Get
    End Property
    Private ReadOnly Property Description As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2341, "", New Object() {})
        End Get
    End Property
    Private Property Value As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            ' Only an exact 4 reads as True. A stored 2, an absent value (which gives the default
            ' 0) or any other number reads as False, so setting False and reading back gives 2,
            ' which is False.
            Return  _
            Convert.ToInt32(RegistryHelper2.GetValue(Microsoft.Win32.Registry.LocalMachine, "SOFTWARE\Microsoft\Windows\DWM", "ColorPrevalence", 0)) = 4
        End Get
        Set(ByVal v As Boolean)
            ' Unlike the CurrentUser tweaks, this setter writes under HKLM, so it needs write
            ' access to that hive.
            If v Then
                RegistryHelper2.SetValue(Microsoft.Win32.Registry.LocalMachine, "SOFTWARE\Microsoft\Windows\DWM", "ColorPrevalence", 4, Microsoft.Win32.RegistryValueKind.DWord)
            Else
                RegistryHelper2.SetValue(Microsoft.Win32.Registry.LocalMachine, "SOFTWARE\Microsoft\Windows\DWM", "ColorPrevalence", 2, Microsoft.Win32.RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
''' <summary>
''' Offers an integer from 2000 to 20000 in steps of 2000, which is ten positions: 2000, 4000, and
''' so on up to 20000.
''' </summary>
Public Class CurrentUserStringIntervalSelecter : Implements Interfaces.IIntervalSelecter
    Private ReadOnly Property Name As String Implements Interfaces.IIntervalSelecter.Name
        Get
            Return Localizator.SG.Get(2327, "", New Object() {})
        End Get
    End Property
    Private ReadOnly Property Description As String Implements Interfaces.IIntervalSelecter.Description
        Get
            Return Localizator.SG.Get(2328, "", New Object() {})
        End Get
    End Property
    Private Property Value As Integer Implements Interfaces.IIntervalSelecter.Value
        Get
            ' The default of 5000 is what the getter returns when nothing is stored. It falls
            ' between the grid points 4000 and 6000. Convert.ToInt32 turns the stored Object, such
            ' as the text "8000", into 8000.
            Return Convert.ToInt32(RegistryHelper2.GetValue(Microsoft.Win32.Registry.CurrentUser, "", "", 5000))
        End Get
        Set(ByVal v As Integer)
            ' The integer is stored with kind String, so it is kept as text, and the getter relies
            ' on Convert.ToInt32 parsing that text back.
            RegistryHelper2.SetValue(Microsoft.Win32.Registry.CurrentUser, "", "", v, Microsoft.Win32.RegistryValueKind.String)
        End Set
    End Property
    Private ReadOnly Property MaxVal As Integer Implements Interfaces.IIntervalSelecter.MaxVal
        Get
            Return 20000
        End Get
    End Property
    Private ReadOnly Property MinVal As Integer Implements Interfaces.IIntervalSelecter.MinVal
        Get
            Return 2000
        End Get
    End Property
    Private ReadOnly Property [Step] As Integer Implements Interfaces.IIntervalSelecter.Step
        Get
            Return 2000
        End Get
    End Property
End Class
''' <summary>
''' Uses the same 1/0 DWORD Boolean pattern on ExtendedUIHoverTime under the HKCU Explorer key.
''' </summary>
Public Class CurrentUserFlagTweaker : Implements Interfaces.IBooleanTweaker
    Private ReadOnly Property Name As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2319, "", New Object() {})
        End Get
    End Property
    Private ReadOnly Property Description As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2320, "", New Object() {})
        End Get
    End Property
    Private Property Value As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return  _
            RegistryHelper2.GetValue(Microsoft.Win32.Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Explorer", "ExtendedUIHoverTime", 0, True)
        End Get
        Set(ByVal v As Boolean)
            If v Then
                RegistryHelper2.SetValue(Microsoft.Win32.Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Explorer", "ExtendedUIHoverTime", 1, Microsoft.Win32.RegistryValueKind.DWord)
            Else
                RegistryHelper2.SetValue(Microsoft.Win32.Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Explorer", "ExtendedUIHoverTime", 0, Microsoft.Win32.RegistryValueKind.DWord)
            End If
        End Set
    End Property
End Class
''' <summary>
''' The getter reads DragFullWindows the same way as the DWORD tweaks, but the setter stores raw
''' byte arrays with kind Binary.
''' </summary>
Public Class BinaryValueTweaker : Implements Interfaces.IBooleanTweaker
    Private ReadOnly Property Name As String Implements Interfaces.IBooleanTweaker.Name
        Get
            Return Localizator.SG.Get(2309, "", New Object() {})
        End Get
    End Property
    Private ReadOnly Property Description As String Implements Interfaces.IBooleanTweaker.Description
        Get
            Return Localizator.SG.Get(2310, "", New Object() {})
        End Get
    End Property
    Private Property Value As Boolean Implements Interfaces.IBooleanTweaker.Value
        Get
            Return  _
            RegistryHelper2.GetValue(Microsoft.Win32.Registry.CurrentUser, "Control Panel\Desktop", "DragFullWindows", 0, True)
        End Get
        Set(ByVal v As Boolean)
            Dim zero, one As Byte()
            zero = New Byte() {&H19, 0, 0, 0}
            one = New Byte() {0, 0, 0, 0}

            ' For True, the value is written twice, and the second write wins, so the stored bytes
            ' end up as the array named zero.
            If v Then
                RegistryHelper2.SetValue(Microsoft.Win32.Registry.CurrentUser, "Control Panel\Desktop", "DragFullWindows", one, RegistryValueKind.Binary)
                RegistryHelper2.SetValue(Microsoft.Win32.Registry.CurrentUser, "Control Panel\Desktop", "DragFullWindows", zero, RegistryValueKind.Binary)
            Else
                ' For False, the array named zero is written and the value is then deleted, so it
                ' ends up absent and the getter falls back to its default of 0.
                RegistryHelper2.SetValue(Microsoft.Win32.Registry.CurrentUser, "Control Panel\Desktop", "DragFullWindows", zero, RegistryValueKind.Binary)
                RegistryHelper2.DeleteValue(Microsoft.Win32.Registry.CurrentUser, "Control Panel\Desktop", "DragFullWindows")
            End If
        End Set
    End Property
End Class
''' <summary>
''' Reads and writes its integer as text through RegistryHelper.RegistryTexts under HKLM, with the
''' same 2000 to 20000 range and 2000 step as CurrentUserStringIntervalSelecter.
''' </summary>
Public Class LocalMachineIntervalSelecter : Inherits RegistryHelper : Implements Interfaces.IIntervalSelecter
    Private ReadOnly Property Name As String Implements Interfaces.IIntervalSelecter.Name
        Get
            Return Localizator.SG.Get(2399, "", New Object() {})
        End Get
    End Property
    Private ReadOnly Property Description As String Implements Interfaces.IIntervalSelecter.Description
        Get
            Return Nothing
        End Get
    End Property
    Private Property Value As Integer Implements Interfaces.IIntervalSelecter.Value
        Get
            ' BaseKey must be assigned before ReadText, because the hive used by RegistryTexts
            ' comes from that shared setting.
            RegistryHelper.BaseKey = Microsoft.Win32.Registry.LocalMachine
            ' The text is converted directly, without checking for an empty result first.
            Return Convert.ToInt32(RegistryHelper.RegistryTexts.ReadText("", ""))
        End Get
        Set(ByVal v As Integer)
            RegistryHelper.BaseKey = Microsoft.Win32.Registry.LocalMachine
            ' The integer is stored as its decimal text, for example 6000 becomes "6000", which
            ' the getter parses back.
            RegistryHelper.RegistryTexts.WriteText("", "", v.ToString())
        End Set
    End Property
    Private ReadOnly Property MaxVal As Integer Implements Interfaces.IIntervalSelecter.MaxVal
        Get
            Return 20000
        End Get
    End Property
    Private ReadOnly Property MinVal As Integer Implements Interfaces.IIntervalSelecter.MinVal
        Get
            Return 2000
        End Get
    End Property
    Private ReadOnly Property [Step] As Integer Implements Interfaces.IIntervalSelecter.Step
        Get
            Return 2000
        End Get
    End Property
End Class
''' <summary>
''' Uses the same text-based storage through RegistryTexts, but under HKCU and with a 1000 to 21000
''' range. With a step of 2000 that gives eleven positions: 1000, 3000, and so on up to 21000.
''' </summary>
Public Class CurrentUserDefaultIntervalSelecter : Inherits RegistryHelper : Implements Interfaces.IIntervalSelecter
    Private ReadOnly Property Name As String Implements Interfaces.IIntervalSelecter.Name
        Get
            Return Localizator.SG.Get(2398, "", New Object() {})
        End Get
    End Property
    Private ReadOnly Property Description As String Implements Interfaces.IIntervalSelecter.Description
        Get
            Return Nothing
        End Get
    End Property
    Private Property Value As Integer Implements Interfaces.IIntervalSelecter.Value
        Get
            Dim text As String
            RegistryHelper.BaseKey = Microsoft.Win32.Registry.CurrentUser
            text = RegistryHelper.RegistryTexts.ReadText("", "")
            ' An empty read returns the 5000 default before Convert.ToInt32 sees the text, since
            ' Convert.ToInt32("") would throw a FormatException. The value 5000 is one of this
            ' selecter's grid points.
            If text = "" Then
                Return 5000
            End If
            Return Convert.ToInt32(text)
        End Get
        Set(ByVal v As Integer)
            ' The setter sets BaseKey again instead of relying on the getter, so a write that is
            ' not preceded by a read still goes to HKCU.
            RegistryHelper.BaseKey = Microsoft.Win32.Registry.CurrentUser
            RegistryHelper.RegistryTexts.WriteText("", "", v.ToString())
        End Set
    End Property
    Private ReadOnly Property MaxVal As Integer Implements Interfaces.IIntervalSelecter.MaxVal
        Get
            Return 21000
        End Get
    End Property
    Private ReadOnly Property MinVal As Integer Implements Interfaces.IIntervalSelecter.MinVal
        Get
            Return 1000
        End Get
    End Property
    Private ReadOnly Property [Step] As Integer Implements Interfaces.IIntervalSelecter.Step
        Get
            Return 2000
        End Get
    End Property
End Class
#End Region
