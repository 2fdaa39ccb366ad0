using System.ComponentModel;
using System.Windows.Forms;

using Interfaces;
using Localizator;

namespace Desktop
{
	// Launch (running the action each class is named for) is not written yet: issue 5.
	//------------------------------------------------------------------------//

	public class CreateLockComputer : IProgramsLauncher
	{
		/// <summary>
		/// These launchers use numbers 1904 to 1908 for their names, and each must keep its own
		/// number so the captions match the right action.
		/// </summary>
		public virtual string Name { get { return SG.Get(1904, "Lock Computer"); } }
		/// <summary>
		/// Description is left empty, so any display code must not assume a launcher comes with
		/// explanatory text.
		/// </summary>
		public virtual string Description { get { return string.Empty; } }
		public virtual void Launch() { throw new System.NotImplementedException(); }
	}

	//------------------------------------------------------------------------//

	public class CreateLogOff : IProgramsLauncher
	{
		public virtual string Name { get { return SG.Get(1905, "Log Off Computer"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual void Launch() { throw new System.NotImplementedException(); }
	}

	//------------------------------------------------------------------------//

	public class CreateRestart : IProgramsLauncher
	{
		public virtual string Name { get { return SG.Get(1906, "Restart Computer"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual void Launch() { throw new System.NotImplementedException(); }
	}

	//------------------------------------------------------------------------//

	public class CreateShutdown : IProgramsLauncher
	{
		/// <summary>
		/// The caption reads "Turn Off" even though the class is called CreateShutdown; what the
		/// user sees is the text here, not the class name.
		/// </summary>
		public virtual string Name { get { return SG.Get(1907, "Turn Off Computer"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual void Launch() { throw new System.NotImplementedException(); }
	}

	//------------------------------------------------------------------------//

	public class CreateSystemProperties : IProgramsLauncher
	{
		public virtual string Name { get { return SG.Get(1908, "System Properties"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual void Launch() { throw new System.NotImplementedException(); }
	}

	//------------------------------------------------------------------------//
}
