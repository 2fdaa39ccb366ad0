Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' The cleaner page's launchers: each clears one history - a program's recent list kept under
''' HKEY_CURRENT_USER, or the files of a folder.
''' </summary>
Namespace RecentCleaner

    ''' <summary>A cleaner's button: its name and description.</summary>
    Public MustInherit Class HistoryCleaner
        Implements Interfaces.IProgramsLauncher

        Private ReadOnly m_name, m_description As String

        Protected Sub New(ByVal name As String, ByVal description As String)
            m_name = name
            m_description = description
        End Sub

        Public ReadOnly Property Name() As String Implements Interfaces.IProgramsLauncher.Name
            Get
                Return m_name
            End Get
        End Property

        Public ReadOnly Property Description() As String Implements Interfaces.IProgramsLauncher.Description
            Get
                Return m_description
            End Get
        End Property

        Public MustOverride Sub Launch() Implements Interfaces.IProgramsLauncher.Launch

    End Class

    ''' <summary>
    ''' Clears a recent list kept as the values and subkeys of one key under HKEY_CURRENT_USER: those
    ''' whose names start with the prefix given (all of them when it is empty). The key itself stays.
    ''' </summary>
    Public MustInherit Class RegistryListCleaner
        Inherits HistoryCleaner

        Private ReadOnly m_keyName, m_prefix As String

        Protected Sub New(ByVal name As String, ByVal description As String, ByVal keyName As String, Optional ByVal prefix As String = "")
            MyBase.New(name, description)
            m_keyName = keyName
            m_prefix = prefix
        End Sub

        Public Overrides Sub Launch()
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(m_keyName, True)
                If key Is Nothing Then Return
                For Each valueName As String In key.GetValueNames()
                    If valueName.StartsWith(m_prefix, StringComparison.OrdinalIgnoreCase) Then key.DeleteValue(valueName)
                Next
                For Each subKeyName As String In key.GetSubKeyNames()
                    If subKeyName.StartsWith(m_prefix, StringComparison.OrdinalIgnoreCase) Then key.DeleteSubKeyTree(subKeyName)
                Next
            End Using
        End Sub

    End Class

    ''' <summary>
    ''' Deletes the files and folders inside the folders it is given; the folders stay. An entry that
    ''' cannot be deleted (in use, no access) is logged and left.
    ''' </summary>
    Public MustInherit Class FolderCleaner
        Inherits HistoryCleaner

        Protected Sub New(ByVal name As String, ByVal description As String)
            MyBase.New(name, description)
        End Sub

        Protected MustOverride Function GetFolders() As String()

        Public NotOverridable Overrides Sub Launch()
            For Each folder As String In GetFolders()
                ClearFolder(folder)
            Next
        End Sub

        Friend Shared Sub ClearFolder(ByVal folder As String)
            If String.IsNullOrEmpty(folder) OrElse Not Directory.Exists(folder) Then Return
            For Each file As String In Directory.GetFiles(folder)
                Try
                    IO.File.Delete(file)
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            Next
            For Each subFolder As String In Directory.GetDirectories(folder)
                Try
                    Directory.Delete(subFolder, True)
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            Next
        End Sub

    End Class

    Public Class CleanRealPlayerFileMenu
        Inherits RegistryListCleaner
        Public Sub New()
            MyBase.New("RealPlayer file menu", "Clears the list of clips recently played in RealPlayer.", "Software\RealNetworks\RealPlayer\6.0\Preferences", "MostRecentClips")
        End Sub
    End Class

    ''' <summary>The recent documents list of the Start menu: its registry list and the Recent folder's shortcuts.</summary>
    Public Class CleanRecentDocumentList
        Inherits RegistryListCleaner
        Public Sub New()
            MyBase.New("Recent documents list", "Clears the list of recently opened documents.", "Software\Microsoft\Windows\CurrentVersion\Explorer\RecentDocs")
        End Sub
        Public Overrides Sub Launch()
            MyBase.Launch()
            FolderCleaner.ClearFolder(Environment.GetFolderPath(Environment.SpecialFolder.Recent))
        End Sub
    End Class

    ''' <summary>The temporary files of the user: the folder named by %TEMP%.</summary>
    Public Class CleanTempFileMenu
        Inherits FolderCleaner
        Public Sub New()
            MyBase.New("Temporary files", "Deletes the files in the temporary folder.")
        End Sub
        Protected Overrides Function GetFolders() As String()
            Return New String() {Environment.GetEnvironmentVariable("TEMP")}
        End Function
    End Class

    Public Class CleanWinZipFileMenu
        Inherits RegistryListCleaner
        Public Sub New()
            MyBase.New("WinZip file menu", "Clears the list of archives recently opened in WinZip.", "Software\Nico Mak Computing\WinZip\filemenu")
        End Sub
    End Class

    ''' <summary>The Recycle Bin folders ($Recycle.Bin, RECYCLER) at the root of each fixed drive.</summary>
    Public Class CleanRecycleBin
        Inherits FolderCleaner
        Public Sub New()
            MyBase.New("Recycle Bin", "Empties the Recycle Bin.")
        End Sub
        Protected Overrides Function GetFolders() As String()
            Dim folders As New List(Of String)
            For Each drive As DriveInfo In DriveInfo.GetDrives()
                If drive.DriveType = DriveType.Fixed AndAlso drive.IsReady Then
                    folders.Add(Path.Combine(drive.RootDirectory.FullName, "$Recycle.Bin"))
                    folders.Add(Path.Combine(drive.RootDirectory.FullName, "RECYCLER"))
                End If
            Next
            Return folders.ToArray()
        End Function
    End Class

    Public Class CleanDAFileMenu
        Inherits RegistryListCleaner
        Public Sub New()
            MyBase.New("Download Accelerator file menu", "Clears the list of files recently downloaded with Download Accelerator.", "Software\SpeedBit\Download Accelerator\FileMenu")
        End Sub
    End Class

    Public Class CleanIEWebAddresses
        Inherits RegistryListCleaner
        Public Sub New()
            MyBase.New("Internet Explorer web addresses", "Clears the web addresses typed in Internet Explorer.", "Software\Microsoft\Internet Explorer\TypedURLs")
        End Sub
    End Class

    Public Class CleanMPFileMenu
        Inherits RegistryListCleaner
        Public Sub New()
            MyBase.New("Media Player file menu", "Clears the list of files recently played in Windows Media Player.", "Software\Microsoft\MediaPlayer\Player\RecentFileList")
        End Sub
    End Class

    Public Class CleanRunMenuItems
        Inherits RegistryListCleaner
        Public Sub New()
            MyBase.New("Run menu items", "Clears the commands recently typed in the Run dialog.", "Software\Microsoft\Windows\CurrentVersion\Explorer\RunMRU")
        End Sub
    End Class

    Public Class CleanWinZipSendTo
        Inherits RegistryListCleaner
        Public Sub New()
            MyBase.New("WinZip Send To", "Clears WinZip's Send To list.", "Software\Nico Mak Computing\WinZip\SendTo")
        End Sub
    End Class

    Public Class CleanWordPadFileMenu
        Inherits RegistryListCleaner
        Public Sub New()
            MyBase.New("WordPad file menu", "Clears the list of files recently opened in WordPad.", "Software\Microsoft\Windows\CurrentVersion\Applets\Wordpad\Recent File List")
        End Sub
    End Class

End Namespace
