''' <summary>
''' The program's colours and the facts about this machine and build that the screens pick them by.
''' </summary>
Public Module Theme

    Public ReadOnly IsWin7 As Boolean = Environment.OSVersion.Platform = PlatformID.Win32NT AndAlso Environment.OSVersion.Version >= New Version(6, 1)
    Public ReadOnly IS_64_BIT_OS As Boolean = Environment.Is64BitOperatingSystem
    ''' <summary>Windows XP (or Server 2003).</summary>
    Public ReadOnly b As Boolean = Environment.OSVersion.Platform = PlatformID.Win32NT AndAlso Environment.OSVersion.Version.Major = 5
    ''' <summary>Windows Vista or later.</summary>
    Public ReadOnly c As Boolean = Environment.OSVersion.Platform = PlatformID.Win32NT AndAlso Environment.OSVersion.Version.Major >= 6
    ''' <summary>The system and the build, as the usage report sends them.</summary>
    Public ReadOnly r As String = Environment.OSVersion.VersionString

    ''' <summary>The screens show a language other than English, so some texts are translated.</summary>
    Public ReadOnly Property d As Boolean
        Get
            Return Localizator.Localizator.CurrentLanguage <> "English"
        End Get
    End Property

    Public ReadOnly ProductVersion As String = Application.ProductVersion
    Public ReadOnly ProductBuild As String = GetType(Theme).Assembly.GetName().Version.ToString()
    Public ReadOnly x As String = ProductBuild
    ''' <summary>The version and the name of the product, as the support links send them.</summary>
    Public ReadOnly y As String = ProductVersion
    Public ReadOnly z As String = Application.ProductName
    Public Const IsOemBuild As Boolean = False
    Public Const ShowEditionInfo As Boolean = True
    Public Const HideLicenseOwner As Boolean = False

    Public ReadOnly DefaultBackColor As Color = Color.White
    Public ReadOnly BackgroundColor As Color = Color.White
    Public ReadOnly HeaderColorDefault As Color = Color.FromArgb(221, 231, 245)
    Public ReadOnly HeaderColorHot As Color = Color.FromArgb(196, 214, 240)
    Public ReadOnly HeaderColorPressed As Color = Color.FromArgb(168, 194, 232)
    Public ReadOnly HeaderTextColor As Color = Color.FromArgb(21, 66, 139)
    Public ReadOnly HeaderColor As Color = HeaderTextColor
    Public ReadOnly PanelTitleBackColor As Color = HeaderColorDefault
    Public ReadOnly PanelTitleForeColor As Color = HeaderTextColor
    Public ReadOnly LightGrayDark As Color = Color.FromArgb(160, 160, 160)
    Public ReadOnly OptionColor As Color = Color.Black
    Public ReadOnly ActiveColor As Color = Color.FromArgb(0, 102, 204)
    Public ReadOnly InactiveColor As Color = Color.Black
    Public ReadOnly AccentColor As Color = ActiveColor
    Public ReadOnly LabelForeground As Color = HeaderTextColor
    Public ReadOnly TypeLink As Color = ActiveColor

    ''' <summary>Text colour of a ticked tweak.</summary>
    Public ReadOnly i As Color = ActiveColor
    ''' <summary>Text colour of a tweak and the blue of the panels.</summary>
    Public ReadOnly j As Color = HeaderTextColor
    ''' <summary>Colour of the links.</summary>
    Public ReadOnly k As Color = ActiveColor
    ''' <summary>Back colour of the panels' controls.</summary>
    Public ReadOnly l As Color = Color.White
    ''' <summary>Fore colour of the panels' controls.</summary>
    Public ReadOnly o As Color = Color.Black
    ''' <summary>Colour of the cluster map's grid lines.</summary>
    Public ReadOnly BorderColor As Color = LightGrayDark
    ''' <summary>The skin the dialogs' buttons keep (the blank default skin).</summary>
    Public ReadOnly LockedSkinName As String = ""
    ''' <summary>Colour of a link (the same as k).</summary>
    Public ReadOnly LinkColor As Color = k
    ''' <summary>Back colour of a check box on a panel (the same as l).</summary>
    Public ReadOnly CheckBackColor As Color = l


End Module
