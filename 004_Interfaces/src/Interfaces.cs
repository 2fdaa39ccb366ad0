using System;
using System.Drawing;

namespace Interfaces
{
    /// <summary>A tweak that is on or off.</summary>
    public interface IBooleanTweaker
    {
        string Name { get; }
        string Description { get; }
        bool Value { get; set; }
    }

    /// <summary>A tweak whose value is a whole number between MinVal and MaxVal.</summary>
    public interface IIntervalSelecter
    {
        string Name { get; }
        string Description { get; }
        int Value { get; set; }
        int MinVal { get; }
        int MaxVal { get; }
        int Step { get; }
    }

    /// <summary>A tweak that offers several choices, each a boolean tweak.</summary>
    public interface ISelectTweaker
    {
        string Name { get; }
        string Description { get; }
        IBooleanTweaker[] Values { get; }
    }

    /// <summary>A tweak whose value is a folder path.</summary>
    public interface IFolderTweaker
    {
        string Name { get; }
        string Description { get; }
        string Value { get; set; }
    }

    public interface IProgramsLauncher
    {
        string Name { get; }
        string Description { get; }
        void Launch();
    }

    public interface IProgramsLauncherIcon : IProgramsLauncher
    {
        Icon Icon { get; }
    }

    public interface IRefreshable
    {
        void RefreshValue();
    }

    public interface IRestorable : IRefreshable
    {
        bool IsModified();
        void Restore();
    }

    public interface IRunable
    {
        void StartRun();
    }

    public interface ISaveable
    {
        void Save();
    }

    /// <summary>Marks a tweak or launcher that works on Vista and later only.</summary>
    [AttributeUsage(AttributeTargets.Class)]
    public class VistaOnlyAttribute : Attribute
    {
        public static bool IsOnVista { get; set; } = Environment.OSVersion.Platform != PlatformID.Win32NT || Environment.OSVersion.Version.Major >= 6;

        /// <summary>True when the object's class carries the attribute and the OS is older than Vista.</summary>
        public static bool IsVistaOnly(object obj)
        {
            return obj != null && !IsOnVista && IsDefined(obj.GetType(), typeof(VistaOnlyAttribute));
        }
    }

    /// <summary>Marks a screen that does not work on Windows 7.</summary>
    [AttributeUsage(AttributeTargets.Class)]
    public class NoWin7Support : Attribute
    {
    }

    /// <summary>Marks a launcher during whose run the wait form is shown.</summary>
    [AttributeUsage(AttributeTargets.Class)]
    public class WaitFormUser : Attribute
    {
    }
}
