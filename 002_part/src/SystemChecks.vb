Imports System.Security.Principal
Imports Microsoft.Win32

''' <summary>What the notices ask of the Windows version and of the rights the program runs with.</summary>
Public Module SystemChecks

    ''' <summary>The name and version of the system.</summary>
    Public Function a() As String
        Return Environment.OSVersion.VersionString
    End Function

    ''' <summary>Windows XP x64 or Server 2003 (version 5.2), which have the Vista-era settings.</summary>
    Public Function b() As Boolean
        Return Environment.OSVersion.Platform = PlatformID.Win32NT AndAlso Environment.OSVersion.Version >= New Version(5, 2)
    End Function

    ''' <summary>User Account Control is switched off, so the program has full rights.</summary>
    Public Function c() As Boolean
        Return CInt(Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Policies\System", "EnableLUA", 1)) = 0
    End Function

    ''' <summary>The program runs as an administrator.</summary>
    Public Function d() As Boolean
        Return New WindowsPrincipal(WindowsIdentity.GetCurrent()).IsInRole(WindowsBuiltInRole.Administrator)
    End Function

    ''' <summary>Windows Vista or later.</summary>
    Public Function e() As Boolean
        Return Environment.OSVersion.Platform = PlatformID.Win32NT AndAlso Environment.OSVersion.Version.Major >= 6
    End Function

End Module
