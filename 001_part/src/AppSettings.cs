/*
 * Holds process-wide settings for the application: feature flags, contact and download addresses,
 * version numbers, file extensions, the per-user data and backup folders, and a color palette that
 * controls such as the custom check box and the message dialog read directly. All values are
 * assigned once in the static constructor, which the runtime runs before the first access to any
 * member, so readers never see unset values. Readonly fields can change only there, while the
 * plain static strings and ints stay writable by other code at run time. The three path helpers
 * build file locations under the data folder on each call.
 */
using System;
using System.Windows.Forms;

public class AppSettings
{
	public static readonly bool IsTrialMode;

	public static readonly bool IsOffline;

	public static readonly bool IsDebugEnabled;

	public static readonly bool IsVerbose;

	public static string CompanyDomain;

	public static string WebsiteDomain;

	public static string SupportEmail;

	public static string BugReportEmail;

	public static string ContactEmail;

	/// <summary>
	/// Packs major, minor and patch digits into one integer; with 5, 0 and 1 the static constructor
	/// yields 5*100 + 0*10 + 1 = 501, so a part of 10 or more would overlap the next place.
	/// </summary>
	public static readonly int VersionCode;

	public static string OrderUrl;

	public static string DownloadsUrl;

	public static int MajorVersion;

	public static int MinorVersion;

	public static string Edition;

	public static string ProductName;

	public static string TempFileExtension;

	public static string BackupFileExtension;

	public static string AppTitle;

	/// <summary>
	/// Per-user root for logs, debug output and backups, built from the APPDATA environment
	/// variable; if that variable is unset, the null result concatenates as an empty string,
	/// leaving a path that starts with a backslash.
	/// </summary>
	public static readonly string DataFolder;

	public static string BackupFolder;

	public static string RegistryBackupFolder;

	public static string RegistryToolName;

	public static string DefaultValue;

	public static readonly Control NullControl;

	public static readonly System.Drawing.Color SuccessColor;

	public static readonly System.Drawing.Color WarningColor;

	public static readonly System.Drawing.Color ErrorColor;

	public static readonly System.Drawing.Color CautionColor;

	public static readonly System.Drawing.Color LinkColor;

	public static readonly System.Drawing.Color LightTextColor;

	public static readonly System.Drawing.Color ActiveTextColor;

	public static readonly System.Drawing.Color HighlightColor;

	public static readonly System.Drawing.Color DarkTextColor;

	public static readonly System.Drawing.Color TextColor;

	public static readonly System.Drawing.Color BackgroundColor;

	public static readonly System.Drawing.Color BorderColor;

	public static readonly System.Drawing.Color PanelColor;

	public static readonly System.Drawing.Color ShadowColor;

	public static readonly System.Drawing.Color FrameColor;

	public static readonly System.Drawing.Color AccentColor;

	public static readonly System.Drawing.Color MutedColor;

	public static readonly Guid ProductGuid;

	/// <summary>
	/// The path is rebuilt from DataFolder on each call, and none of these helpers creates the
	/// folder, so writers must make sure it exists first, as MessageForm.WriteLog does.
	/// </summary>
	public static string LogFilePath()
	{
		return DataFolder + "\\logs.txt";
	}

	public static string DebugFilePath()
	{
		return DataFolder + "\\debug.txt";
	}

	public static string HideMessageFilePath()
	{
		return DataFolder + "\\hidemes.hdm";
	}

	static AppSettings()
	{
		IsTrialMode = false;
		IsOffline = false;
		IsDebugEnabled = false;
		IsVerbose = false;
		CompanyDomain = "zalrozo.com";
		WebsiteDomain = "zalrozo.com";
		SupportEmail = "support@zalrozo.com";
		BugReportEmail = "bug_report@zalrozo.com";
		ContactEmail = "contact@zalrozo.com";
		VersionCode = int.Parse("5") * 100 + int.Parse("0") * 10 + int.Parse("1");
		OrderUrl = "http://zalrozo.com/order";
		DownloadsUrl = "http://zalrozo.com/downloads.html";
		MajorVersion = Convert.ToInt32("5");
		MinorVersion = Convert.ToInt32("0");
		Edition = "Pro";
		ProductName = "dtweak";
		TempFileExtension = ".tmp";
		BackupFileExtension = ".bkp";
		// The title embeds Edition, so Edition must be assigned before this line.
		AppTitle = "Zalrozo DTweak 5.0.1 " + Edition;
		DataFolder = Environment.GetEnvironmentVariable("APPDATA") + "\\Zalrozo\\DTweak";
		// Backup locations nest: the registry backup folder sits inside BackupFolder, which sits
		// inside DataFolder, so all three follow the data folder.
		BackupFolder = DataFolder + "\\Backups";
		RegistryBackupFolder = BackupFolder + "\\registry_backup";
		RegistryToolName = "reg";
		DefaultValue = "0";
		NullControl = new Control();
		SuccessColor = System.Drawing.Color.YellowGreen;
		WarningColor = System.Drawing.Color.FromArgb(238, 229, 89);
		ErrorColor = System.Drawing.Color.Red;
		CautionColor = System.Drawing.Color.DarkOrange;
		LinkColor = System.Drawing.Color.FromArgb(221, 221, 221);
		LightTextColor = System.Drawing.Color.White;
		ActiveTextColor = System.Drawing.Color.White;
		HighlightColor = System.Drawing.Color.FromArgb(238, 229, 89);
		DarkTextColor = System.Drawing.Color.Black;
		TextColor = System.Drawing.Color.Black;
		BackgroundColor = System.Drawing.Color.FromArgb(48, 60, 84);
		BorderColor = System.Drawing.Color.FromArgb(221, 221, 221);
		PanelColor = System.Drawing.Color.White;
		ShadowColor = System.Drawing.Color.Black;
		FrameColor = System.Drawing.Color.White;
		AccentColor = System.Drawing.Color.LightSteelBlue;
		MutedColor = System.Drawing.Color.FromArgb(100, 111, 131);
		ProductGuid = new Guid("{2420EF38-4A30-4085-980C-E06A0C1F3D9A}");
	}
}
