// Stand-in for the HDDObserver SMART reader (HDDObserver.Implementation: SmartReader, DetailedSmartInfo), which
// cannot be had here. It lists this machine's disks from /sys/block (entries with a device behind them and a
// size), and reads model, serial, firmware, size, interface, mount points and features from sysfs and
// /proc/mounts. SMART attributes cannot be read here; they come from a table file per disk:
//
//     $HDDOBSERVER_SMART_DIR/<disk>.txt      (disk = the kernel name, e.g. sda, vda, nvme0n1)
//
// one attribute a line: "id value worst threshold raw [name]" (decimal numbers, raw may be 0x hex; other lines
// are skipped). Without the setting or the file a disk has no attributes and SupportsSmart is false. The temperature is read from the disk's hwmon sensor when it has one, else from
// attribute 194 (or 190) of the table.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using HDDObserver.Implementation.DF;

namespace HDDObserver.Implementation
{
    public class DetailedSmartInfo
    {
        public int ID { get; internal set; }
        public string Name { get; internal set; }
        public int Value { get; internal set; }
        /// <summary>The highest Value this reader has read for the attribute.</summary>
        public int MaxValue { get; internal set; }
        public int WorstValue { get; internal set; }
        public int Threshold { get; internal set; }
        internal long Raw;
    }

    public class SmartReader
    {
        private const string SettingName = "HDDOBSERVER_SMART_DIR";
        private static readonly int[] PerformanceIds = { 2, 3, 8 };

        private readonly List<string> disks = new List<string>();
        private readonly Dictionary<string, int> highestValues = new Dictionary<string, int>();

        public int HddCount => disks.Count;
        public string HddName { get; private set; }
        public string Model { get; private set; }
        public string Capacity { get; private set; }
        public string Firmware { get; private set; }
        public string SerialNumber { get; private set; }
        public string TransferMode { get; private set; }
        public string DriveLettersStr { get; private set; }
        public string AtaAtapiVersion { get; private set; } = "";
        public bool IsBufferSizeSupported => false;
        public string BufferSize => "";
        public string WorkTimeReadable { get; private set; }
        public string Features { get; private set; }
        public float Performance { get; private set; }
        public float Reliability { get; private set; }
        public int Temperature { get; private set; }

        public void Init()
        {
            disks.Clear();
            if (!Directory.Exists("/sys/block")) return;
            var names = new List<string>();
            foreach (string dir in Directory.GetDirectories("/sys/block"))
            {
                if (!Directory.Exists(Path.Combine(dir, "device"))) continue;
                if (!ulong.TryParse(Sys(dir, "size"), out ulong sectors) || sectors == 0) continue;
                names.Add(Path.GetFileName(dir));
            }
            names.Sort(StringComparer.Ordinal);
            disks.AddRange(names);
        }

        public bool SupportsSmart(int index)
        {
            return GetAttributes(index).Count > 0;
        }

        /// <summary>Reads the identity of the disk at index into the reader's properties.</summary>
        public void Refresh(int index)
        {
            string name = disks[index];
            string dir = "/sys/block/" + name;
            string vendor = Sys(dir, "device/vendor");
            Model = Sys(dir, "device/model");
            HddName = (vendor + " " + (Model.Length > 0 ? Model : name)).Trim();
            ulong.TryParse(Sys(dir, "size"), out ulong sectors);
            Capacity = string.Format(CultureInfo.CurrentCulture, "{0:0.00} GB", sectors * 512 / 1e9);
            Firmware = First(Sys(dir, "device/rev"), Sys(dir, "device/firmware_rev"));
            SerialNumber = First(Sys(dir, "device/serial"), Sys(dir, "serial"));

            string device = DevicePath(dir);
            TransferMode = device.Contains("/usb") ? "USB" : device.Contains("/nvme") ? "NVMe" : device.Contains("/ata") ? "ATA"
                : device.Contains("/virtio") ? "Virtio" : device.Contains("/mmc") ? "MMC" : device.Contains("/host") ? "SCSI" : "";

            var parts = new List<string> { "/dev/" + name };
            foreach (string sub in Directory.GetDirectories(dir))
                if (File.Exists(Path.Combine(sub, "partition"))) parts.Add("/dev/" + Path.GetFileName(sub));
            var mountPoints = new List<string>();
            foreach (string[] mount in DefragWrapper.ReadMounts())
                if (parts.Contains(mount[0]) && !mountPoints.Contains(mount[1])) mountPoints.Add(mount[1]);
            DriveLettersStr = string.Join(", ", mountPoints);

            List<DetailedSmartInfo> attributes = GetAttributes(index);
            DetailedSmartInfo hours = attributes.Find(a => a.ID == 9);
            WorkTimeReadable = hours == null ? "" : string.Format("{0} h", hours.Raw & 0xFFFFFFFF);

            var features = new List<string>();
            if (attributes.Count > 0) features.Add("SMART");
            if (ulong.TryParse(Sys(dir, "queue/discard_max_bytes"), out ulong discard) && discard > 0) features.Add("TRIM");
            if (Sys(dir, "queue/write_cache") == "write back") features.Add("Write cache");
            if (int.TryParse(Sys(dir, "device/queue_depth"), out int depth) && depth > 1) features.Add("NCQ");
            Features = string.Join(", ", features);
        }

        /// <summary>The attributes of the disk at index, read from its table file.</summary>
        public List<DetailedSmartInfo> GetAttributes(int index)
        {
            var attributes = new List<DetailedSmartInfo>();
            string folder = Environment.GetEnvironmentVariable(SettingName);
            if (string.IsNullOrEmpty(folder)) return attributes;
            string file = Path.Combine(folder, disks[index] + ".txt");
            if (!File.Exists(file)) return attributes;

            foreach (string line in File.ReadAllLines(file))
            {
                string[] fields = line.Split(new[] { ' ', '\t' }, 6, StringSplitOptions.RemoveEmptyEntries);
                if (fields.Length < 5 || !int.TryParse(fields[0], out int id) || !int.TryParse(fields[1], out int value)
                    || !int.TryParse(fields[2], out int worst) || !int.TryParse(fields[3], out int threshold)) continue;
                bool hex = fields[4].StartsWith("0x", StringComparison.OrdinalIgnoreCase);
                if (!long.TryParse(hex ? fields[4].Substring(2) : fields[4], hex ? NumberStyles.HexNumber : NumberStyles.Integer,
                    CultureInfo.InvariantCulture, out long raw)) continue;
                var attribute = new DetailedSmartInfo
                {
                    ID = id,
                    Value = value,
                    WorstValue = worst,
                    Threshold = threshold,
                    Raw = raw,
                    Name = fields.Length > 5 ? fields[5].Trim() : ""
                };
                string key = disks[index] + "/" + id;
                highestValues.TryGetValue(key, out int highest);
                highestValues[key] = attribute.MaxValue = Math.Max(highest, attribute.Value);
                attributes.Add(attribute);
            }
            return attributes;
        }

        /// <summary>Sets Performance, Reliability (lowest normalized value, 100 at most, 0 once a threshold is
        /// reached) and Temperature of the disk at index.</summary>
        public void ReadHealthStatus(int index)
        {
            List<DetailedSmartInfo> attributes = GetAttributes(index);
            List<DetailedSmartInfo> performance = attributes.FindAll(a => Array.IndexOf(PerformanceIds, a.ID) >= 0);
            Performance = Health(performance.Count > 0 ? performance : attributes);
            Reliability = Health(attributes.FindAll(a => a.Threshold > 0));

            Temperature = 0;
            string device = "/sys/block/" + disks[index] + "/device";
            foreach (string hwmon in new[] { device, device + "/hwmon" })
            {
                if (!Directory.Exists(hwmon)) continue;
                foreach (string sensor in Directory.GetDirectories(hwmon, "hwmon*"))
                    if (int.TryParse(DefragWrapper.ReadText(Path.Combine(sensor, "temp1_input")), out int milli)) Temperature = milli / 1000;
            }
            if (Temperature != 0) return;
            DetailedSmartInfo temperature = attributes.Find(a => a.ID == 194) ?? attributes.Find(a => a.ID == 190);
            if (temperature != null) Temperature = (int)(temperature.Raw & 0xFF);
        }

        private static float Health(List<DetailedSmartInfo> attributes)
        {
            if (attributes.Count == 0) return 0;
            int lowest = 100;
            foreach (DetailedSmartInfo attribute in attributes)
            {
                if (attribute.Threshold > 0 && attribute.Value <= attribute.Threshold) return 0;
                lowest = Math.Min(lowest, attribute.Value);
            }
            return lowest;
        }

        /// <summary>The target of the /sys/block link, a path into /sys/devices that names the bus of the disk.</summary>
        private static string DevicePath(string dir)
        {
            var buffer = new byte[4096];
            try
            {
                int length = readlink(dir, buffer, buffer.Length);
                return length > 0 ? Encoding.UTF8.GetString(buffer, 0, length) : "";
            }
            catch (Exception e) when (e is DllNotFoundException || e is EntryPointNotFoundException)
            {
                return "";
            }
        }

        [DllImport("libc")]
        private static extern int readlink(string path, byte[] buffer, int size);

        private static string Sys(string dir, string file)
        {
            return DefragWrapper.ReadText(Path.Combine(dir, file));
        }

        private static string First(string a, string b)
        {
            return a.Length > 0 ? a : b;
        }
    }
}

namespace HDDObserver.Implementation
{
    /// <summary>
    /// Loads the device layer before the disks are read. The real layer loads its native driver here;
    /// this stand-in reads /sys and /proc directly and has nothing to load.
    /// </summary>
    public static class HardwareInfo
    {
        public static void Load()
        {
        }
    }
}
