// Stand-in for System.Management (WMI): the root\cimv2 classes the program queries, answered from this machine,
// with only the properties and methods the program reads and calls (names ignore case, as in WMI).
//
// Win32_OperatingSystem  one instance: Caption (PRETTY_NAME of /etc/os-release), Manufacturer (its NAME),
//                        Description (PRETTY_HOSTNAME of /etc/machine-info, else ""), OSArchitecture (64-bit/32-bit),
//                        TotalVisibleMemorySize, FreePhysicalMemory (KB; MemTotal, MemAvailable of /proc/meminfo),
//                        MaxNumberOfProcesses (/proc/sys/kernel/pid_max).
// Win32_ComputerSystem   one instance: Model (/sys/class/dmi/id/product_name; null where there is no DMI).
// Win32_PhysicalMemory   one per filled memory slot of the SMBIOS type 17 records in /sys/firmware/dmi/entries:
//                        Manufacturer, Speed (MT/s), Model (null; SMBIOS has none). None where the records cannot be read.
// Win32_Process          one per /proc/<pid>: ProcessId, ParentProcessId, Name and Description (file name of the
//                        executable, else the kernel's name), ExecutablePath (/proc/<pid>/exe), CommandLine (cmdline,
//                        arguments holding spaces quoted), WorkingSetSize (bytes, VmRSS), Priority (Windows base
//                        priority of the class Mono reports from the nice value: 4, 6, 8, 10, 13, 24), CreationDate
//                        (CIM datetime of the start). Method GetOwner(User, Domain): the user of the real uid from
//                        /etc/passwd and this machine's name; returns 0, or 2 where the owner cannot be read.
// Win32_DiskDrive        one per /sys/block disk with a device behind it: Caption (model, else the kernel name),
//                        Model and Manufacturer (device/model, device/vendor; null where missing), DeviceID (/dev/<disk>).
//   GetRelated("Win32_DiskPartition"): its partitions (the disk itself where it has none): Name, DeviceID (/dev/<part>).
//   GetRelated("Win32_LogicalDisk") of a partition: where /proc/mounts mounts it first: Name, DeviceID (the mount
//                        point), Size (bytes, DriveInfo.TotalSize).
// Any other class has no instances here.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using System.Text.RegularExpressions;

namespace System.Management
{
    internal static class Cimv2
    {
        internal static List<ManagementBaseObject> Instances(string className)
        {
            var list = new List<ManagementBaseObject>();
            switch ((className ?? "").ToLowerInvariant())
            {
                case "win32_operatingsystem":
                    list.Add(OperatingSystem());
                    break;
                case "win32_computersystem":
                    var cs = new ManagementObject("Win32_ComputerSystem");
                    cs.Values["Model"] = ReadLine("/sys/class/dmi/id/product_name");
                    list.Add(cs);
                    break;
                case "win32_physicalmemory":
                    list.AddRange(PhysicalMemory());
                    break;
                case "win32_process":
                    foreach (string dir in Directory.GetDirectories("/proc"))
                    {
                        int pid;
                        if (!int.TryParse(Path.GetFileName(dir), out pid))
                            continue;
                        try
                        {
                            list.Add(Process(pid));
                        }
                        catch (Exception e) when (e is IOException || e is UnauthorizedAccessException)
                        {
                            // the process ended while being read, or /proc hides it
                        }
                    }
                    break;
                case "win32_diskdrive":
                    foreach (string dir in Directory.GetDirectories("/sys/block"))
                    {
                        if (!Directory.Exists(dir + "/device"))
                            continue;
                        var disk = new ManagementObject("Win32_DiskDrive");
                        string model = ReadLine(dir + "/device/model");
                        disk.Values["Caption"] = model ?? Path.GetFileName(dir);
                        disk.Values["Model"] = model;
                        disk.Values["Manufacturer"] = ReadLine(dir + "/device/vendor");
                        disk.Values["DeviceID"] = "/dev/" + Path.GetFileName(dir);
                        list.Add(disk);
                    }
                    break;
            }
            return list;
        }

        internal static List<ManagementBaseObject> Related(ManagementObject source, string relatedClass)
        {
            var list = new List<ManagementBaseObject>();
            string from = source.ClassName.ToLowerInvariant(), to = (relatedClass ?? "").ToLowerInvariant();
            object device;
            source.Values.TryGetValue("DeviceID", out device);
            if (from == "win32_diskdrive" && to == "win32_diskpartition")
            {
                string disk = Path.GetFileName(Convert.ToString(device));
                var parts = Directory.GetDirectories("/sys/block/" + disk).Where(d => File.Exists(d + "/partition"))
                    .Select(Path.GetFileName).OrderBy(n => n, StringComparer.Ordinal).ToList();
                if (parts.Count == 0)
                    parts.Add(disk);
                foreach (string part in parts)
                {
                    var p = new ManagementObject("Win32_DiskPartition");
                    p.Values["Name"] = p.Values["DeviceID"] = "/dev/" + part;
                    list.Add(p);
                }
            }
            else if (from == "win32_diskpartition" && to == "win32_logicaldisk")
            {
                foreach (string line in File.ReadAllLines("/proc/mounts"))
                {
                    string[] f = line.Split(' ');
                    if (f.Length < 2 || !f[0].StartsWith("/dev/", StringComparison.Ordinal))
                        continue;
                    string source2 = ReadLink(f[0]);
                    source2 = source2 == null ? f[0] : "/dev/" + Path.GetFileName(source2);
                    if (source2 != Convert.ToString(device))
                        continue;
                    string mount = Regex.Replace(f[1], @"\\([0-7]{3})", m => ((char)Convert.ToInt32(m.Groups[1].Value, 8)).ToString());
                    var l = new ManagementObject("Win32_LogicalDisk");
                    l.Values["Name"] = l.Values["DeviceID"] = mount;
                    l.Values["Size"] = (ulong)new DriveInfo(mount).TotalSize;
                    list.Add(l);
                    break;
                }
            }
            return list;
        }

        internal static object Invoke(ManagementObject target, string methodName, object[] args)
        {
            if (target.ClassName.Equals("Win32_Process", StringComparison.OrdinalIgnoreCase) &&
                string.Equals(methodName, "GetOwner", StringComparison.OrdinalIgnoreCase))
            {
                string user = null;
                try
                {
                    string uid = ReadField("/proc/" + target.Values["ProcessId"] + "/status", "Uid:").Split('\t')[0];
                    user = File.ReadAllLines("/etc/passwd").Select(l => l.Split(':'))
                        .Where(f => f.Length > 2 && f[2] == uid).Select(f => f[0]).FirstOrDefault();
                }
                catch (IOException)
                {
                }
                if (user == null)
                    return 2u;
                if (args != null && args.Length > 1)
                {
                    args[0] = user;
                    args[1] = Environment.MachineName;
                }
                return 0u;
            }
            throw new ManagementException("Method not found");
        }

        private static ManagementObject OperatingSystem()
        {
            var release = ReadKeyValues("/etc/os-release");
            var machine = ReadKeyValues("/etc/machine-info");
            string value;
            var os = new ManagementObject("Win32_OperatingSystem");
            os.Values["Caption"] = release.TryGetValue("PRETTY_NAME", out value) ? value : null;
            os.Values["Manufacturer"] = release.TryGetValue("NAME", out value) ? value : null;
            os.Values["Description"] = machine.TryGetValue("PRETTY_HOSTNAME", out value) ? value : "";
            os.Values["OSArchitecture"] = Environment.Is64BitOperatingSystem ? "64-bit" : "32-bit";
            os.Values["TotalVisibleMemorySize"] = Kilobytes(ReadField("/proc/meminfo", "MemTotal:"));
            os.Values["FreePhysicalMemory"] = Kilobytes(ReadField("/proc/meminfo", "MemAvailable:") ?? ReadField("/proc/meminfo", "MemFree:"));
            os.Values["MaxNumberOfProcesses"] = uint.Parse(ReadLine("/proc/sys/kernel/pid_max"), CultureInfo.InvariantCulture);
            return os;
        }

        private static IEnumerable<ManagementBaseObject> PhysicalMemory()
        {
            const string entries = "/sys/firmware/dmi/entries";
            if (!Directory.Exists(entries))
                yield break;
            foreach (string dir in Directory.GetDirectories(entries, "17-*").OrderBy(d => d, StringComparer.Ordinal))
            {
                byte[] raw;
                try
                {
                    raw = File.ReadAllBytes(dir + "/raw");
                }
                catch (Exception e) when (e is IOException || e is UnauthorizedAccessException)
                {
                    continue;
                }
                int length = raw.Length > 1 ? raw[1] : 0;
                if (length < 0x1B || raw.Length < length || (raw[0x0C] | raw[0x0D] << 8) == 0)
                    continue; // older record without speed and maker, or an empty slot
                string[] strings = Encoding.ASCII.GetString(raw, length, raw.Length - length).Split('\0');
                int maker = raw[0x17];
                var m = new ManagementObject("Win32_PhysicalMemory");
                m.Values["Manufacturer"] = maker > 0 && maker <= strings.Length ? strings[maker - 1].Trim() : null;
                m.Values["Speed"] = (uint)(raw[0x15] | raw[0x16] << 8);
                m.Values["Model"] = null;
                yield return m;
            }
        }

        private static ManagementObject Process(int pid)
        {
            string dir = "/proc/" + pid + "/";
            string stat = File.ReadAllText(dir + "stat");
            int open = stat.IndexOf('('), close = stat.LastIndexOf(')');
            string[] fields = stat.Substring(close + 2).Split(' ');
            string exe = ReadLink(dir + "exe");
            string name = exe != null ? Path.GetFileName(exe) : stat.Substring(open + 1, close - open - 1);
            var args = File.ReadAllText(dir + "cmdline").Split('\0').ToList();
            if (args.Count > 0 && args[args.Count - 1] == "")
                args.RemoveAt(args.Count - 1);
            string rss = ReadField(dir + "status", "VmRSS:");

            var p = new ManagementObject("Win32_Process");
            p.Values["ProcessId"] = (uint)pid;
            p.Values["ParentProcessId"] = uint.Parse(fields[1], CultureInfo.InvariantCulture);
            p.Values["Name"] = p.Values["Description"] = name;
            p.Values["ExecutablePath"] = exe;
            p.Values["CommandLine"] = args.Count == 0 ? null : string.Join(" ", args.Select(a => a.Contains(" ") ? "\"" + a + "\"" : a));
            p.Values["WorkingSetSize"] = rss == null ? 0UL : Kilobytes(rss) * 1024UL;
            p.Values["Priority"] = null;
            p.Values["CreationDate"] = null;
            try
            {
                using (var process = System.Diagnostics.Process.GetProcessById(pid))
                {
                    p.Values["Priority"] = BasePriority(process.PriorityClass);
                    p.Values["CreationDate"] = ManagementDateTimeConverter.ToDmtfDateTime(process.StartTime);
                }
            }
            catch (Exception e) when (e is ArgumentException || e is InvalidOperationException || e is System.ComponentModel.Win32Exception)
            {
                // ended meanwhile, or not readable: left null as WMI leaves them
            }
            return p;
        }

        private static uint BasePriority(ProcessPriorityClass priorityClass)
        {
            switch (priorityClass)
            {
                case ProcessPriorityClass.Idle: return 4;
                case ProcessPriorityClass.BelowNormal: return 6;
                case ProcessPriorityClass.AboveNormal: return 10;
                case ProcessPriorityClass.High: return 13;
                case ProcessPriorityClass.RealTime: return 24;
                default: return 8;
            }
        }

        private static ulong Kilobytes(string field)
        {
            return ulong.Parse(field.Split(' ')[0], CultureInfo.InvariantCulture);
        }

        /// <summary>The rest of the first line of a /proc file starting with key, trimmed; null when none.</summary>
        private static string ReadField(string path, string key)
        {
            foreach (string line in File.ReadLines(path))
                if (line.StartsWith(key, StringComparison.Ordinal))
                    return line.Substring(key.Length).Trim();
            return null;
        }

        private static string ReadLine(string path)
        {
            try
            {
                string text = File.ReadAllText(path).Trim();
                return text.Length == 0 ? null : text;
            }
            catch (Exception e) when (e is IOException || e is UnauthorizedAccessException)
            {
                return null;
            }
        }

        /// <summary>KEY=value lines (value optionally quoted) of a file like /etc/os-release; empty when it is missing.</summary>
        private static Dictionary<string, string> ReadKeyValues(string path)
        {
            var values = new Dictionary<string, string>();
            if (!File.Exists(path))
                return values;
            foreach (string line in File.ReadAllLines(path))
            {
                int eq = line.IndexOf('=');
                if (eq <= 0 || line.TrimStart().StartsWith("#", StringComparison.Ordinal))
                    continue;
                values[line.Substring(0, eq).Trim()] = line.Substring(eq + 1).Trim().Trim('"', '\'');
            }
            return values;
        }

        [DllImport("libc", SetLastError = true)]
        private static extern IntPtr readlink(string path, byte[] buffer, IntPtr size);

        /// <summary>Target of a symbolic link; null when path is no link or cannot be read.</summary>
        private static string ReadLink(string path)
        {
            var buffer = new byte[4096];
            long n = readlink(path, buffer, (IntPtr)buffer.Length).ToInt64();
            return n <= 0 ? null : Encoding.UTF8.GetString(buffer, 0, (int)n);
        }
    }
}
