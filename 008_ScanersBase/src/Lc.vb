''' <summary>
''' The texts ScanSetup names. The attribute names are the FileAttributes values its checks look for
''' and TempEnv the temp folder's environment variable; the option names, list and formats are not in
''' the parts and stay blank, as the hidden strings do.
''' </summary>
Friend Module Lc

	Public Const DirHidden As String = "Hidden"
	Public Const FileHidden As String = "Hidden"
	Public Const FileEncrypted As String = "Encrypted"
	Public Const TempEnv As String = "TEMP"

	Public Const RegExeName As String = ""
	Public Const UserClearSettings As String = ""
	Public Const SecureErase As String = ""
	Public Const UsedSpace As String = ""
	Public Const TempFiles As String = ""
	Public Const Drives As String = ""
	Public Const RecycleBin As String = ""
	Public Const PrivacyCleaner As String = ""
	Public Const PrivacyCleanerItems As String = ""
	Public Const Splitter As String = ""
	Public Const SizeFormat As String = ""

End Module
