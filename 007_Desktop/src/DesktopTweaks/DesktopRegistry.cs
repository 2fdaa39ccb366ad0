using System;

using Microsoft.Win32;

namespace DesktopTweaks
{
	/// <summary>
	/// The registry reads and writes the desktop tweaks share: a missing key or value gives the
	/// default, a write creates the key it needs.
	/// </summary>
	internal static class DesktopRegistry
	{
		internal const string Explorer = @"Software\Microsoft\Windows\CurrentVersion\Explorer";
		internal const string ExplorerAdvanced = @"Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced";
		internal const string ExplorerPolicies = @"Software\Microsoft\Windows\CurrentVersion\Policies\Explorer";
		internal const string ControlPanelDesktop = @"Control Panel\Desktop";
		/// <summary>
		/// One DWORD per desktop icon, named by the icon's class id: 0 shows the icon, 1 hides it.
		/// </summary>
		internal const string DesktopIcons = @"Software\Microsoft\Windows\CurrentVersion\Explorer\HideDesktopIcons\NewStartPanel";

		internal static object Read(RegistryKey root, string path, string name, object defaultValue)
		{
			using (RegistryKey key = root.OpenSubKey(path))
			{
				return key == null ? defaultValue : key.GetValue(name, defaultValue);
			}
		}

		internal static void Write(RegistryKey root, string path, string name, object value, RegistryValueKind kind)
		{
			using (RegistryKey key = root.CreateSubKey(path))
			{
				key.SetValue(name, value, kind);
			}
		}

		internal static void Delete(RegistryKey root, string path, string name)
		{
			using (RegistryKey key = root.OpenSubKey(path, true))
			{
				if (key != null)
					key.DeleteValue(name, false);
			}
		}

		/// <summary>A current user's policy switch: on while the DWORD is 1; off writes 0.</summary>
		internal static bool ReadFlag(string path, string name)
		{
			return Convert.ToInt32(Read(Registry.CurrentUser, path, name, 0)) == 1;
		}

		internal static void WriteFlag(string path, string name, bool value)
		{
			Write(Registry.CurrentUser, path, name, value ? 1 : 0, RegistryValueKind.DWord);
		}

		internal static bool IsIconShown(string classId, bool shownByDefault)
		{
			return Convert.ToInt32(Read(Registry.CurrentUser, DesktopIcons, classId, shownByDefault ? 0 : 1)) == 0;
		}

		internal static void ShowIcon(string classId, bool shown)
		{
			Write(Registry.CurrentUser, DesktopIcons, classId, shown ? 0 : 1, RegistryValueKind.DWord);
		}

		/// <summary>The sum of a color kept as "red green blue" text.</summary>
		internal static int Brightness(string color)
		{
			int sum = 0;
			foreach (string part in color.Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries))
				sum += Convert.ToInt32(part);
			return sum;
		}
	}
}
