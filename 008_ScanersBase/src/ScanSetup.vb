' Holds shared scan options, filled from configuration when the class is first used and again
' whenever Initialize is called. Initialize maps configuration keys to scan flags. It fills
' ExcludedNames from a splitter-separated list only when its key is set, and it puts the system
' directory and a temp path into SystemPaths. The nested FileSystemHelper answers size,
' access-time and attribute questions as strings or Booleans. Its methods reuse shared
' DirectoryInfo and FileInfo fields.
Imports System.IO

Public NotInheritable Class ScanSetup

	Public Shared Options As ScanOptions

	''' <summary>
	''' Runs before any shared member is first used, so Options is filled before it is first read.
	''' </summary>
	Shared Sub New()
		Initialize()
	End Sub

	Public Shared Sub Initialize()
		' The whole structure is replaced, so fields not set below, such as ScanRegistry or
		' SkippedPaths, go back to False or Nothing.
		Options = New ScanOptions()
		Options.ScanSystemFiles = ConfigReader.GetKey(Lc.UserClearSettings)
		Options.ScanDownloads = ConfigReader.GetKey(Lc.SecureErase)
		Options.ScanLogs = ConfigReader.GetKey(Lc.UsedSpace)
		Options.ScanTempFiles = ConfigReader.GetKey(Lc.TempFiles)
		Options.ScanDrives = ConfigReader.GetKey(Lc.Drives)
		Options.ScanRecycleBin = ConfigReader.GetKey(Lc.RecycleBin)

		Options.ExcludedNames = New ArrayList
		If ConfigReader.GetKey(Lc.PrivacyCleaner) Then
			LoadSharing()
		End If
		Options.SystemPaths = New ArrayList
		LoadSystemFolders()

		Options.IsInitialized = True
	End Sub

	Private Shared Sub LoadSharing()
		Dim len As String()
		Dim Token As String() = New String() {Lc.Splitter}
		' Empty pieces are dropped; with a splitter of ";", the text "a;;b" gives two names.
		len = Lc.PrivacyCleanerItems.Split(Token, StringSplitOptions.RemoveEmptyEntries)
		Options.ExcludedNames.AddRange(len)
	End Sub

	Private Shared Sub LoadSystemFolders()
		Options.SystemPaths.Add(System.Environment.SystemDirectory)
		' If the environment variable is unset, GetEnvironmentVariable returns Nothing, and that
		' is added to the list as it is.
		Options.SystemPaths.Add(System.Environment.GetEnvironmentVariable(Lc.TempEnv))
	End Sub

	Public Shared Function FormatGigabytes(ByVal Size As Long) As String
		' Divides by 1024 three times, so 1610612736 bytes becomes 1.5 before formatting.
		Return Format(Size / 1024 / 1024 / 1024, Lc.SizeFormat)
	End Function


	Public Class FileSystemHelper
		Private Shared dirinfo As System.IO.DirectoryInfo
		Private Shared fileinfo As System.IO.FileInfo

		''' <summary>
		''' Sums file lengths recursively; an exception from any folder it cannot read ends the
		''' whole call.
		''' </summary>
		Private Shared Function CalculateFolderSize(ByVal folder As System.IO.DirectoryInfo) As Long

			Dim total As Long = 0

			Dim fs As System.IO.FileInfo
			For Each fs In folder.GetFiles()
				total += fs.Length
			Next

			Dim subdir As System.IO.DirectoryInfo
			For Each subdir In folder.GetDirectories()
				total += CalculateFolderSize(subdir)
			Next

			Return total
		End Function

		Public Shared Function GetFolderSizeText(ByVal path As String) As String
			dirinfo = New System.IO.DirectoryInfo(path)
			Return CalculateFolderSize(dirinfo).ToString()
		End Function

		Public Shared Function GetLastAccessText(ByVal path As String) As String
			fileinfo = New System.IO.FileInfo(path)
			' The Date is turned into text in the current culture's format.
			Return CStr(fileinfo.LastAccessTime)

		End Function

		Public Shared Function GetFileSizeText(ByVal path As String) As String
			fileinfo = New System.IO.FileInfo(path)
			Return fileinfo.Length.ToString()
		End Function

		Public Shared Function IsDirectoryHidden(ByVal path As String) As Boolean
			dirinfo = New System.IO.DirectoryInfo(path)
			' The attribute flags' ToString text, such as "Hidden, Directory", is searched
			' case-insensitively for the name held in Lc.DirHidden.
			If InStr(dirinfo.Attributes.ToString(), Lc.DirHidden, CompareMethod.Text) = 0 Then
				Return False
			End If
			Return True
		End Function


		Public Shared Function IsFileHidden(ByVal path As String) As Boolean
			If InStr(File.GetAttributes(path).ToString(), Lc.FileHidden, CompareMethod.Text) = 0 Then
				Return False
			End If
			Return True
		End Function

		Public Shared Function IsExcludedPath(ByVal fullPath As String) As Boolean
			' A lower-cased file name matching the Like pattern returns False before any
			' attributes are read.
			If Path.GetFileName(fullPath).ToLower() Like Lc.RegExeName Then
				Return False
			End If
			If Path.GetFileName(fullPath).ToLower() Like Lc.RegExeName Then
				Return False
			End If
			dirinfo = New System.IO.DirectoryInfo(fullPath)
			If InStr(dirinfo.Attributes.ToString(), Lc.DirHidden, CompareMethod.Text) <> 0 Then
				Return True
			End If
			Return False
		End Function

		Public Shared Function IsFileReadOnly(ByVal path As String) As Boolean
			' This tests the attribute text for the name held in Lc.FileEncrypted, not for
			' ReadOnly.
			If InStr(File.GetAttributes(path).ToString(), Lc.FileEncrypted, CompareMethod.Text) = 0 Then
				Return False
			End If
			Return True
		End Function
	End Class

	''' <summary>
	''' Only Initialize sets the flags here; ProfilePath and ComputerName are never set in this
	''' class.
	''' </summary>
	Public Structure ScanOptions
		Public ScanRegistry As Boolean
		Public ScanFiles As Boolean
		Public ScanFolders As Boolean
		Public ProfilePath As String
		Public ExcludedNames As ArrayList
		Public ComputerName As String
		Public ScanSystemFiles As Boolean
		Public ScanTempFiles As Boolean
		Public ScanCache As Boolean
		Public ScanLogs As Boolean
		Public ScanRecycleBin As Boolean
		Public ScanDownloads As Boolean
		Public ScanNetwork As Boolean
		Public ScanDrives As Boolean
		Public SkippedPaths As ArrayList
		Public SystemPaths As ArrayList
		Public ShowWarnings As Boolean
		Public IsInitialized As Boolean
	End Structure

End Class
