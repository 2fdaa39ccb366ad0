/*
 * Five launchers, each running a Windows command through Process.Start when Launch is called: lock
 * the workstation, log off, restart, shut down, or open System Properties. Each implements
 * IProgramsLauncher with a Name and an empty Description. Launch returns as soon as the process
 * has started and does not wait for it to finish.
 */
using System.ComponentModel;
using System.Diagnostics;
using System.Windows.Forms;

using Interfaces;
using Localizator;

namespace Desktop
{
	//------------------------------------------------------------------------//

	public class CreateLockComputer : IProgramsLauncher
	{
		public virtual string Name { get { return SG.Get(1904, "Lock Computer"); } }
		public virtual string Description { get { return string.Empty; } }
		/// <summary>
		/// Calls the LockWorkStation export of user32.dll through rundll32; nothing here catches a
		/// failed start, so an exception from Process.Start reaches the caller.
		/// </summary>
		public virtual void Launch() { Process.Start("rundll32.exe", "user32.dll,LockWorkStation"); }
	}

	//------------------------------------------------------------------------//

	public class CreateLogOff : IProgramsLauncher
	{
		public virtual string Name { get { return SG.Get(1905, "Log Off Computer"); } }
		public virtual string Description { get { return string.Empty; } }
		public virtual void Launch() { Process.Start("shutdown.exe", "/l"); }
	}

	//------------------------------------------------------------------------//

	public class CreateRestart : IProgramsLauncher
	{
		public virtual string Name { get { return SG.Get(1906, "Restart Computer"); } }
		public virtual string Description { get { return string.Empty; } }
		/// <summary>
		/// /t 0 sets the shutdown timeout to zero, so the restart begins at once instead of after
		/// the usual countdown.
		/// </summary>
		public virtual void Launch() { Process.Start("shutdown.exe", "/r /t 0"); }
	}

	//------------------------------------------------------------------------//

	public class CreateShutdown : IProgramsLauncher
	{
		public virtual string Name { get { return SG.Get(1907, "Turn Off Computer"); } }
		public virtual string Description { get { return string.Empty; } }
		/// <summary>
		/// Same zero timeout as the restart; /s powers the machine off instead of restarting it.
		/// </summary>
		public virtual void Launch() { Process.Start("shutdown.exe", "/s /t 0"); }
	}

	//------------------------------------------------------------------------//

	public class CreateSystemProperties : IProgramsLauncher
	{
		public virtual string Name { get { return SG.Get(1908, "System Properties"); } }
		public virtual string Description { get { return string.Empty; } }
		/// <summary>
		/// Passing sysdm.cpl to control.exe opens that Control Panel applet, the System Properties
		/// dialog.
		/// </summary>
		public virtual void Launch() { Process.Start("control.exe", "sysdm.cpl"); }
	}

	//------------------------------------------------------------------------//
}
