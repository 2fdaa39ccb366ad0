/*
 * Boolean desktop and Explorer tweaks, each an IBooleanTweaker whose Value getter reads the
 * current state from the registry and whose setter writes it back. Eight tweaks go through
 * DesktopRegistry.ReadFlag and WriteFlag with a key path and a value name, and five icon tweaks
 * pass a class id to IsIconShown and ShowIcon. The remaining five read and write raw values
 * themselves, because the stored form differs in each case: an inverted DWord, a "0"/"1" string, a
 * value whose mere presence counts, a zeroed binary counter, and a pair of colors that are
 * swapped. No tweak keeps state of its own, so every read of Value goes to the registry.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

using Microsoft.Win32;

using INT;
using Interfaces;
using Localizator;

namespace DesktopTweaks
{
	//------------------------------------------------------------------------//

	public class DisablePropertiesMyComputer : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(1958, "Hide properties menu on 'My Computer'"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value
		{
			// Getter and setter each spell out the value name; change both together, or the tweak
			// will read one value and write another.
			get { return DesktopRegistry.ReadFlag(DesktopRegistry.ExplorerPolicies, "NoPropertiesMyComputer"); }
			set { DesktopRegistry.WriteFlag(DesktopRegistry.ExplorerPolicies, "NoPropertiesMyComputer", value); }
		}
	}

	//------------------------------------------------------------------------//

	public class EnableRecycleBin : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(1997, "Display 'Recycle Bin'"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value
		{
			// The class id is repeated in getter and setter, and the second argument here is true,
			// while the other icon tweaks pass false.
			get { return DesktopRegistry.IsIconShown("{645FF040-5081-101B-9F08-00AA002F954E}", true); }
			set { DesktopRegistry.ShowIcon("{645FF040-5081-101B-9F08-00AA002F954E}", value); }
		}
	}

	//------------------------------------------------------------------------//

	public class HideAllItems : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2017, "Hide all desktop icons"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value
		{
			// Unlike the per-icon tweaks below, this acts on the whole desktop through a single
			// policy flag.
			get { return DesktopRegistry.ReadFlag(DesktopRegistry.ExplorerPolicies, "NoDesktop"); }
			set { DesktopRegistry.WriteFlag(DesktopRegistry.ExplorerPolicies, "NoDesktop", value); }
		}
	}

	//------------------------------------------------------------------------//

	public class NoBandCustomize : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2085, "Prohibit changes to desktop toolbars"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value
		{
			// The value name matches the class name; the other policy tweaks use the same key
			// through DesktopRegistry.ExplorerPolicies.
			get { return DesktopRegistry.ReadFlag(DesktopRegistry.ExplorerPolicies, "NoBandCustomize"); }
			set { DesktopRegistry.WriteFlag(DesktopRegistry.ExplorerPolicies, "NoBandCustomize", value); }
		}
	}

	//------------------------------------------------------------------------//

	public class NoPropertiesMyDocuments : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2086, "Disable 'My Documents' Properties menu"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value
		{
			get { return DesktopRegistry.ReadFlag(DesktopRegistry.ExplorerPolicies, "NoPropertiesMyDocuments"); }
			set { DesktopRegistry.WriteFlag(DesktopRegistry.ExplorerPolicies, "NoPropertiesMyDocuments", value); }
		}
	}

	//------------------------------------------------------------------------//

	public class NoPropertiesRecycleBin : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2087, "Disable 'Recycle Bin' Properties menu"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value
		{
			// Same pattern as the My Documents flag above, with only the value name changed.
			get { return DesktopRegistry.ReadFlag(DesktopRegistry.ExplorerPolicies, "NoPropertiesRecycleBin"); }
			set { DesktopRegistry.WriteFlag(DesktopRegistry.ExplorerPolicies, "NoPropertiesRecycleBin", value); }
		}
	}

	//------------------------------------------------------------------------//

	public class RemoveSharedDocuments : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2145, "Remove 'Shared Documents' folder"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value
		{
			// The value name NoSharedDocuments differs from the class name, so search for the
			// value name when tracing where it is used.
			get { return DesktopRegistry.ReadFlag(DesktopRegistry.ExplorerPolicies, "NoSharedDocuments"); }
			set { DesktopRegistry.WriteFlag(DesktopRegistry.ExplorerPolicies, "NoSharedDocuments", value); }
		}
	}

	//------------------------------------------------------------------------//

	public class RestoreMyDocuments : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2153, "Display 'My Documents'"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value
		{
			// Same call pattern as EnableRecycleBin, but with false as the second argument.
			get { return DesktopRegistry.IsIconShown("{450D8FBA-AD25-11D0-98A8-0800361B1103}", false); }
			set { DesktopRegistry.ShowIcon("{450D8FBA-AD25-11D0-98A8-0800361B1103}", value); }
		}
	}

	//------------------------------------------------------------------------//

	public class RestoreMyNetworkPlaces : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2154, "Display 'My Network Places'"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value
		{
			// Getter and setter must name the same class id.
			get { return DesktopRegistry.IsIconShown("{208D2C60-3AEA-1069-A2D7-08002B30309D}", false); }
			set { DesktopRegistry.ShowIcon("{208D2C60-3AEA-1069-A2D7-08002B30309D}", value); }
		}
	}

	//------------------------------------------------------------------------//

	public class ShowIEToDesktop : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2160, "Display 'Internet Explorer'"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value
		{
			get { return DesktopRegistry.IsIconShown("{871C5380-42A0-1069-A2EA-08002B30309D}", false); }
			set { DesktopRegistry.ShowIcon("{871C5380-42A0-1069-A2EA-08002B30309D}", value); }
		}
	}

	//------------------------------------------------------------------------//

	public class ShowMyCompOnDesktop : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2161, "Show 'My Computer'"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value
		{
			// The class id differs from the Network Places one only in a few digits, so copy it
			// exactly when editing.
			get { return DesktopRegistry.IsIconShown("{20D04FE0-3AEA-1069-A2D8-08002B30309D}", false); }
			set { DesktopRegistry.ShowIcon("{20D04FE0-3AEA-1069-A2D8-08002B30309D}", value); }
		}
	}

	//------------------------------------------------------------------------//

	public class DeActivateDesktopInfoTip : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(1909, "Deactivate desktop Quick Info Tips"); } }
		public virtual string Description { get { return string.Empty; } }
		/// <summary>
		/// Explorer shows the tips while ShowInfoTip is anything but 0, so the option is on at 0.
		/// </summary>
		public virtual bool Value
		{
			// 1 is passed to Read as the fallback, so an absent value counts as tips shown and the
			// option reads off. Convert.ToInt32 throws if the stored value is text that is not a
			// number.
			get { return Convert.ToInt32(DesktopRegistry.Read(Registry.CurrentUser, DesktopRegistry.ExplorerAdvanced, "ShowInfoTip", 1)) == 0; }
			// true writes 0 and false writes 1; the value is never deleted, and it is stored as a
			// DWord.
			set { DesktopRegistry.Write(Registry.CurrentUser, DesktopRegistry.ExplorerAdvanced, "ShowInfoTip", value ? 0 : 1, RegistryValueKind.DWord); }
		}
	}

	//------------------------------------------------------------------------//

	public class DisableDeskCleanUp : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(1934, "Disable 'Desktop Cleanup Wizard'"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value
		{
			// This flag sits under the CleanupWiz key rather than
			// DesktopRegistry.ExplorerPolicies, so the full path is written out in both accessors.
			get { return DesktopRegistry.ReadFlag(@"Software\Microsoft\Windows\CurrentVersion\Explorer\Desktop\CleanupWiz", "NoRun"); }
			set { DesktopRegistry.WriteFlag(@"Software\Microsoft\Windows\CurrentVersion\Explorer\Desktop\CleanupWiz", "NoRun", value); }
		}
	}

	//------------------------------------------------------------------------//

	public class MoveWindowsFiled : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2084, "Show window content while dragging"); } }
		public virtual string Description { get { return string.Empty; } }
		/// <summary>
		/// DragFullWindows is kept as text: "1" shows the content, "0" only the frame.
		/// </summary>
		public virtual bool Value
		{
			// The comparison is by exact text, so any stored value other than "1" reads as off.
			// The "0" fallback also makes an absent value read as off.
			get { return Convert.ToString(DesktopRegistry.Read(Registry.CurrentUser, DesktopRegistry.ControlPanelDesktop, "DragFullWindows", "0")) == "1"; }
			set { DesktopRegistry.Write(Registry.CurrentUser, DesktopRegistry.ControlPanelDesktop, "DragFullWindows", value ? "1" : "0", RegistryValueKind.String); }
		}
	}

	//------------------------------------------------------------------------//

	public class NoRightClick : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2088, "Disable Right-Click menu on shortcuts"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value
		{
			// The value name NoViewContextMenu is shared by getter and setter.
			get { return DesktopRegistry.ReadFlag(DesktopRegistry.ExplorerPolicies, "NoViewContextMenu"); }
			set { DesktopRegistry.WriteFlag(DesktopRegistry.ExplorerPolicies, "NoViewContextMenu", value); }
		}
	}

	//------------------------------------------------------------------------//

	public class RemoveArrowShortcut : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2135, "Remove arrows from shortcut icons"); } }
		public virtual string Description { get { return string.Empty; } }
		/// <summary>
		/// Explorer draws the arrow on a shortcut whose file type carries an IsShortcut value; the option
		/// is on while lnkfile has none.
		/// </summary>
		public virtual bool Value
		{
			// Read gets null as its fallback, so only a missing value returns true. An IsShortcut
			// holding empty text still counts as present, and the arrow option reads off.
			get { return DesktopRegistry.Read(Registry.ClassesRoot, "lnkfile", "IsShortcut", null) == null; }
			set
			{
				// Turning the option on deletes the value. Turning it off recreates it as an empty
				// string, since only its presence is tested.
				if (value)
					DesktopRegistry.Delete(Registry.ClassesRoot, "lnkfile", "IsShortcut");
				else
					DesktopRegistry.Write(Registry.ClassesRoot, "lnkfile", "IsShortcut", "", RegistryValueKind.String);
			}
		}
	}

	//------------------------------------------------------------------------//

	public class RemovePrefixToShortcut : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2142, "Remove 'Shortcut to...' from shortcuts"); } }
		public virtual string Description { get { return string.Empty; } }
		/// <summary>
		/// The "link" value counts the shortcuts made; while its four bytes are 0 new shortcuts get no
		/// "Shortcut to" prefix. Without the value Explorer adds the prefix again.
		/// </summary>
		public virtual bool Value
		{
			get
			{
				// "as byte[]" yields null when the value is missing or stored as another type, and
				// both cases read as off. Array.TrueForAll is true for an empty array, so a
				// zero-length binary value reads as on.
				byte[] link = DesktopRegistry.Read(Registry.CurrentUser, DesktopRegistry.Explorer, "link", null) as byte[];
				return link != null && Array.TrueForAll(link, b => b == 0);
			}
			set
			{
				// Turning the option on writes the counter as four zero bytes. Turning it off
				// deletes the value rather than writing a nonzero count.
				if (value)
					DesktopRegistry.Write(Registry.CurrentUser, DesktopRegistry.Explorer, "link", new byte[] { 0, 0, 0, 0 }, RegistryValueKind.Binary);
				else
					DesktopRegistry.Delete(Registry.CurrentUser, DesktopRegistry.Explorer, "link");
			}
		}
	}

	//------------------------------------------------------------------------//

	public class Window3dEffect : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2177, "Inverse windows 3D effect"); } }
		public virtual string Description { get { return string.Empty; } }
		/// <summary>
		/// Window edges are drawn light above and dark below (ButtonHilight, ButtonShadow); the effect is
		/// inverse while the highlight is the darker of the two, and switching swaps the two colors.
		/// </summary>
		public virtual bool Value
		{
			// Brightness is applied to each color text and the results are compared. With both
			// fallbacks, "255 255 255" against "128 128 128", the highlight is brighter, so Value
			// is false. Equal brightness also reads as false.
			get { return DesktopRegistry.Brightness(Hilight) < DesktopRegistry.Brightness(Shadow); }
			set
			{
				// Without this check, setting the current state would still swap the colors and so
				// flip the result.
				if (value == Value)
					return;
				// Both colors are read before either write; reading Shadow after ButtonHilight was
				// written would return the new value. For example, "255 255 255" and "128 128 128"
				// end up as ButtonHilight "128 128 128" and ButtonShadow "255 255 255", and Value
				// then reads true.
				string hilight = Hilight, shadow = Shadow;
				DesktopRegistry.Write(Registry.CurrentUser, Colors, "ButtonHilight", shadow, RegistryValueKind.String);
				DesktopRegistry.Write(Registry.CurrentUser, Colors, "ButtonShadow", hilight, RegistryValueKind.String);
			}
		}

		private const string Colors = @"Control Panel\Colors";
		/// <summary>
		/// If only one color value is missing, its fallback text is written into the other value on
		/// the next swap.
		/// </summary>
		private string Hilight { get { return Convert.ToString(DesktopRegistry.Read(Registry.CurrentUser, Colors, "ButtonHilight", "255 255 255")); } }
		private string Shadow { get { return Convert.ToString(DesktopRegistry.Read(Registry.CurrentUser, Colors, "ButtonShadow", "128 128 128")); } }
	}

	//------------------------------------------------------------------------//
}
