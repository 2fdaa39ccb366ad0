// Stand-in for the Windows DOS-device table and the kernel32 functions that read and change it
// (DefineDosDevice, QueryDosDevice, GetLogicalDrives, and the drive list Environment.GetLogicalDrives gives on
// Windows), which this machine lacks: P/Invoke into kernel32 fails under Mono.
//
// The table is the file "table" in the folder the environment variable DOS_DEVICES_DIR names (else
// "dosdevices" in the user's local application data folder): one definition a line, "<device name><TAB><target>",
// oldest first. As on Windows, a device may hold several definitions; the newest one is in force.
// DefineDosDevice adds a definition ("\??\" before the target unless DDD_RAW_TARGET_PATH), or with
// DDD_REMOVE_DEFINITION removes the newest one of the name (with a target: the newest one of that target).
// Names compare ignoring case.
// Nothing but the table is touched: a defined drive letter is not a path this machine's files can be reached by.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;

namespace DosDevices
{
    public static class Kernel32
    {
        public const int DDD_RAW_TARGET_PATH = 1;
        public const int DDD_REMOVE_DEFINITION = 2;

        private static string TableFile
        {
            get
            {
                string folder = Environment.GetEnvironmentVariable("DOS_DEVICES_DIR");
                if (string.IsNullOrEmpty(folder))
                    folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "dosdevices");
                return Path.Combine(folder, "table");
            }
        }

        private static List<KeyValuePair<string, string>> Read()
        {
            var table = new List<KeyValuePair<string, string>>();
            if (!File.Exists(TableFile)) return table;
            foreach (string line in File.ReadAllLines(TableFile))
            {
                int tab = line.IndexOf('\t');
                if (tab > 0) table.Add(new KeyValuePair<string, string>(line.Substring(0, tab), line.Substring(tab + 1)));
            }
            return table;
        }

        private static void Write(List<KeyValuePair<string, string>> table)
        {
            Directory.CreateDirectory(Path.GetDirectoryName(TableFile));
            File.WriteAllLines(TableFile, table.Select(d => d.Key + "\t" + d.Value).ToArray());
        }

        /// <summary>The targets of a device, newest first; none where it is not defined.</summary>
        private static string[] Targets(string deviceName)
        {
            return Read().Where(d => string.Equals(d.Key, deviceName, StringComparison.OrdinalIgnoreCase))
                         .Select(d => d.Value).Reverse().ToArray();
        }

        /// <summary>Defines, redefines or removes a DOS device name; false where there is nothing to remove.</summary>
        public static bool DefineDosDevice(int dwFlags, string lpDeviceName, string lpTargetPath)
        {
            var table = Read();
            if ((dwFlags & DDD_REMOVE_DEFINITION) == 0)
            {
                string target = (dwFlags & DDD_RAW_TARGET_PATH) != 0 ? lpTargetPath : @"\??\" + lpTargetPath;
                table.Add(new KeyValuePair<string, string>(lpDeviceName, target));
            }
            else
            {
                int index = table.FindLastIndex(d => string.Equals(d.Key, lpDeviceName, StringComparison.OrdinalIgnoreCase)
                    && (lpTargetPath == null || d.Value == lpTargetPath));
                if (index < 0) return false;
                table.RemoveAt(index);
            }
            Write(table);
            return true;
        }

        /// <summary>QueryDosDevice into a StringBuilder: its first (newest) target, as the marshaller hands it back;
        /// returns the characters the whole list takes (targets, each NUL-ended, and a closing NUL), 0 where the
        /// name is not defined or the list does not fit ucchMax.</summary>
        public static uint QueryDosDevice(string lpDeviceName, StringBuilder lpTargetPath, int ucchMax)
        {
            string list = TargetList(lpDeviceName, ucchMax);
            if (list == null) return 0;
            lpTargetPath.Length = 0;
            lpTargetPath.Append(list.Substring(0, list.IndexOf('\0')));
            return (uint)list.Length;
        }

        /// <summary>QueryDosDevice into a string buffer: the buffer receives the whole list (targets, each NUL-ended,
        /// and a closing NUL) over its start; returns the characters written, 0 as above.</summary>
        public static int QueryDosDeviceW(string lpDeviceName, ref string lpTargetPath, int ucchMax)
        {
            string list = TargetList(lpDeviceName, ucchMax);
            if (list == null) return 0;
            lpTargetPath = list + (lpTargetPath.Length > list.Length ? lpTargetPath.Substring(list.Length) : "");
            return list.Length;
        }

        private static string TargetList(string deviceName, int max)
        {
            string[] targets = Targets(deviceName);
            if (targets.Length == 0) return null;
            string list = string.Join("\0", targets) + "\0\0";
            return list.Length > max ? null : list;
        }

        /// <summary>GetLogicalDrives: bit 0 is A, bit 1 is B, ... set for each drive letter ("X:") the table defines.</summary>
        public static uint GetLogicalDrives()
        {
            uint mask = 0;
            foreach (var d in Read())
                if (d.Key.Length == 2 && d.Key[1] == ':' && char.IsLetter(d.Key[0]))
                    mask |= 1u << (char.ToUpperInvariant(d.Key[0]) - 'A');
            return mask;
        }

        /// <summary>The drives as Environment.GetLogicalDrives gives them on Windows: "A:\", "B:\", ...</summary>
        public static string[] GetLogicalDriveStrings()
        {
            uint mask = GetLogicalDrives();
            return Enumerable.Range(0, 26).Where(i => (mask & (1u << i)) != 0).Select(i => (char)('A' + i) + @":\").ToArray();
        }
    }
}
