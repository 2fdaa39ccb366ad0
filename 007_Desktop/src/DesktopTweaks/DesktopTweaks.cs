using System.ComponentModel;
using System.Windows.Forms;

using INT;
using Interfaces;
using Localizator;

namespace DesktopTweaks
{
	// Value (reading and writing the setting each class is named for) is not written yet: issue 4.
	//------------------------------------------------------------------------//

	public class DisablePropertiesMyComputer : IBooleanTweaker
	{
		/// <summary>
		/// The number passed to SG.Get selects the localized entry and the English text is what is
		/// shown when no translation is available, so keep the number paired with its text when
		/// editing either one.
		/// </summary>
		public virtual string Name { get { return SG.Get(1958, "Hide properties menu on 'My Computer'"); } }
		/// <summary>
		/// An empty description is returned on purpose, so callers must handle an empty string
		/// rather than null.
		/// </summary>
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value { get { throw new System.NotImplementedException(); } set { throw new System.NotImplementedException(); } }
	}

	//------------------------------------------------------------------------//

	public class EnableRecycleBin : IBooleanTweaker
	{
		/// <summary>
		/// This name describes showing the item, so switching the option on displays the Recycle
		/// Bin; keep the wording in step with that direction.
		/// </summary>
		public virtual string Name { get { return SG.Get(1997, "Display 'Recycle Bin'"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value { get { throw new System.NotImplementedException(); } set { throw new System.NotImplementedException(); } }
	}

	//------------------------------------------------------------------------//

	public class HideAllItems : IBooleanTweaker
	{
		/// <summary>
		/// All virtual members here can be overridden, so a subclass can change the caption without
		/// touching this number.
		/// </summary>
		public virtual string Name { get { return SG.Get(2017, "Hide all desktop icons"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value { get { throw new System.NotImplementedException(); } set { throw new System.NotImplementedException(); } }
	}

	//------------------------------------------------------------------------//

	public class NoBandCustomize : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2085, "Prohibit changes to desktop toolbars"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value { get { throw new System.NotImplementedException(); } set { throw new System.NotImplementedException(); } }
	}

	//------------------------------------------------------------------------//

	public class NoPropertiesMyDocuments : IBooleanTweaker
	{
		/// <summary>
		/// The number 2086 is next to 2085 and 2087 in nearby classes; copying a class and keeping
		/// its number would show the wrong caption.
		/// </summary>
		public virtual string Name { get { return SG.Get(2086, "Disable 'My Documents' Properties menu"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value { get { throw new System.NotImplementedException(); } set { throw new System.NotImplementedException(); } }
	}

	//------------------------------------------------------------------------//

	public class NoPropertiesRecycleBin : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2087, "Disable 'Recycle Bin' Properties menu"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value { get { throw new System.NotImplementedException(); } set { throw new System.NotImplementedException(); } }
	}

	//------------------------------------------------------------------------//

	public class RemoveSharedDocuments : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2145, "Remove 'Shared Documents' folder"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value { get { throw new System.NotImplementedException(); } set { throw new System.NotImplementedException(); } }
	}

	//------------------------------------------------------------------------//

	public class RestoreMyDocuments : IBooleanTweaker
	{
		/// <summary>
		/// This "Restore" option is worded as display, so the on state shows My Documents rather
		/// than hiding it.
		/// </summary>
		public virtual string Name { get { return SG.Get(2153, "Display 'My Documents'"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value { get { throw new System.NotImplementedException(); } set { throw new System.NotImplementedException(); } }
	}

	//------------------------------------------------------------------------//

	public class RestoreMyNetworkPlaces : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2154, "Display 'My Network Places'"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value { get { throw new System.NotImplementedException(); } set { throw new System.NotImplementedException(); } }
	}

	//------------------------------------------------------------------------//

	public class ShowIEToDesktop : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2160, "Display 'Internet Explorer'"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value { get { throw new System.NotImplementedException(); } set { throw new System.NotImplementedException(); } }
	}

	//------------------------------------------------------------------------//

	public class ShowMyCompOnDesktop : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2161, "Show 'My Computer'"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value { get { throw new System.NotImplementedException(); } set { throw new System.NotImplementedException(); } }
	}

	//------------------------------------------------------------------------//

	public class DeActivateDesktopInfoTip : IBooleanTweaker
	{
		/// <summary>
		/// Numbers are not ordered by class position; each one only has to match its own entry in
		/// the localization table.
		/// </summary>
		public virtual string Name { get { return SG.Get(1909, "Deactivate desktop Quick Info Tips"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value { get { throw new System.NotImplementedException(); } set { throw new System.NotImplementedException(); } }
	}

	//------------------------------------------------------------------------//

	public class DisableDeskCleanUp : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(1934, "Disable 'Desktop Cleanup Wizard'"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value { get { throw new System.NotImplementedException(); } set { throw new System.NotImplementedException(); } }
	}

	//------------------------------------------------------------------------//

	public class MoveWindowsFiled : IBooleanTweaker
	{
		/// <summary>
		/// Despite the class name, this option governs showing window contents while dragging, and
		/// that is the caption users see.
		/// </summary>
		public virtual string Name { get { return SG.Get(2084, "Show window content while dragging"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value { get { throw new System.NotImplementedException(); } set { throw new System.NotImplementedException(); } }
	}

	//------------------------------------------------------------------------//

	public class NoRightClick : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2088, "Disable Right-Click menu on shortcuts"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value { get { throw new System.NotImplementedException(); } set { throw new System.NotImplementedException(); } }
	}

	//------------------------------------------------------------------------//

	public class RemoveArrowShortcut : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2135, "Remove arrows from shortcut icons"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value { get { throw new System.NotImplementedException(); } set { throw new System.NotImplementedException(); } }
	}

	//------------------------------------------------------------------------//

	public class RemovePrefixToShortcut : IBooleanTweaker
	{
		public virtual string Name { get { return SG.Get(2142, "Remove 'Shortcut to...' from shortcuts"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value { get { throw new System.NotImplementedException(); } set { throw new System.NotImplementedException(); } }
	}

	//------------------------------------------------------------------------//

	public class Window3dEffect : IBooleanTweaker
	{
		/// <summary>
		/// A caption that says "Inverse" means turning the option on flips the current 3D effect
		/// instead of enabling it.
		/// </summary>
		public virtual string Name { get { return SG.Get(2177, "Inverse windows 3D effect"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual bool Value { get { throw new System.NotImplementedException(); } set { throw new System.NotImplementedException(); } }
	}

	//------------------------------------------------------------------------//
}
