// Stand-in for the HDDObserver native defrag engine (HDDObserver.Implementation.DF: DefragWrapper, DefragData,
// DefragItem), which cannot be had here. Start walks the real files under the drive or folder it is given,
// reads where their clusters lie on the volume (Linux FIEMAP; a file whose place cannot be read is laid into
// free clusters of the model), reports them through the callbacks its inheritor overrides, "moves" clusters in
// its own model only (nothing on the disk changes) and returns early when Stop is called.
//
// Start's mode: 0 analyse; 1 analyse and defragment; 2 analyse, defragment and optimise free space;
// 3 analyse and optimise free space. step: 1 analysing, 2 defragmenting, 3 optimising.
// OnFragmentFound's kind: 0 free, 1 file in one piece, 2 fragmented file, 3 being moved.
// A cluster is 4096 bytes; ClustersCount spans the volume's block device (else the volume's size).
// Priority and weight are taken as given and not used by the model.
using System;
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;
using System.Text.RegularExpressions;
using System.Threading;

namespace HDDObserver.Implementation.DF
{
    /// <summary>A file of the walked drive and the cluster runs it holds in the model.</summary>
    public class DefragItem
    {
        internal readonly List<Run> Runs = new List<Run>();
        internal ulong Clusters;

        internal DefragItem(string path)
        {
            Path = path;
        }

        public string Path { get; }

        internal bool Fragmented => Runs.Count > 1;
    }

    internal class Run
    {
        public ulong Start;
        public ulong Length;
        public DefragItem Item;

        public Run(ulong start, ulong length, DefragItem item)
        {
            Start = start;
            Length = length;
            Item = item;
        }
    }

    /// <summary>The figures of one run of the engine, counted from the files walked.</summary>
    public class DefragData
    {
        internal DefragData(string path, ulong clustersCount)
        {
            Path = path;
            ClustersCount = clustersCount;
        }

        public string Path { get; }
        public ulong ClustersCount { get; }
        public int Files { get; private set; }
        public int Fragments { get; private set; }
        public int FragmentedFiles { get; private set; }
        public ulong FragmentedClusters { get; private set; }

        internal void Count(DefragItem item, int sign)
        {
            Files += sign;
            Fragments += sign * item.Runs.Count;
            if (!item.Fragmented) return;
            FragmentedFiles += sign;
            FragmentedClusters = sign > 0 ? FragmentedClusters + item.Clusters : FragmentedClusters - item.Clusters;
        }
    }

    public class DefragWrapper
    {
        private const ulong ClusterSize = 4096;

        private readonly ManualResetEvent idle = new ManualResetEvent(true);
        private volatile bool stopRequested;
        private Thread worker;
        private DefragData data;
        private List<Run> gaps;

        public bool ShowDebugMessages { get; set; }
        public int ShowDebugLevel { get; set; }
        public ulong ClustersCount => data == null ? 0 : data.ClustersCount;
        public ulong fragmentedClusters => data == null ? 0 : data.FragmentedClusters;
        public int step { get; private set; }
        public ulong stepDone { get; private set; }
        public ulong stepTodo { get; private set; }
        public string currentItem { get; private set; }
        public string currentDrive { get; private set; }

        /// <summary>Runs one job on the calling thread and returns when it is done or stopped.</summary>
        public void Start(string path, int mode, int priority, double weight)
        {
            // A stop asked for while no job runs has nothing to stop.
            stopRequested = false;
            idle.Reset();
            worker = Thread.CurrentThread;
            try
            {
                Run(path, mode);
            }
            finally
            {
                currentItem = null;
                worker = null;
                idle.Set();
            }
        }

        public void Stop(bool wait)
        {
            stopRequested = true;
            if (wait && worker != null && worker != Thread.CurrentThread) idle.WaitOne();
        }

        protected virtual void OnMessage(string message, object[] args) { }
        protected virtual void OnDataUpdated(DefragData data) { }
        protected virtual void OnItemProcessed(int index, DefragItem item, string detail, object[] args) { }
        protected virtual void OnFragmentFound(ulong start, ulong length, int kind) { }
        protected virtual void OnItemUpdated(DefragData data, DefragItem item) { }
        protected virtual void OnSpaceChanged(string path, ulong total, ulong free, ulong used, ulong reserved) { }

        private void Message(int level, string format, params object[] args)
        {
            if (level == 0 || (ShowDebugMessages && level <= ShowDebugLevel)) OnMessage(string.Format(format, args), args);
        }

        private void Run(string path, int mode)
        {
            currentDrive = path;
            string root;
            DriveInfo drive;
            try
            {
                root = new DirectoryInfo(path).FullName;
                drive = new DriveInfo(root);
                if (!Directory.Exists(root)) throw new DirectoryNotFoundException(root);
            }
            catch (Exception e) when (e is IOException || e is ArgumentException || e is UnauthorizedAccessException)
            {
                Message(0, "Cannot open {0}: {1}", path, e.Message);
                return;
            }

            List<string[]> mounts = ReadMounts();
            string driveRoot = drive.RootDirectory.FullName.TrimEnd('/', '\\');
            ulong volumeBytes = (ulong)drive.TotalSize;
            foreach (string[] mount in mounts)
            {
                if (mount[1].TrimEnd('/') != driveRoot) continue;
                string size = ReadText("/sys/class/block/" + System.IO.Path.GetFileName(mount[0]) + "/size");
                if (ulong.TryParse(size, out ulong sectors) && sectors > 0) volumeBytes = sectors * 512;
            }
            data = new DefragData(path, volumeBytes / ClusterSize);

            ulong total = (ulong)drive.TotalSize / ClusterSize;
            ulong free = (ulong)drive.AvailableFreeSpace / ClusterSize;
            ulong unreserved = (ulong)drive.TotalFreeSpace / ClusterSize;
            OnSpaceChanged(path, total, free, total - unreserved, unreserved - free);

            Message(0, "Analysing {0}", path);
            step = 1;
            stepDone = 0;
            stepTodo = total - unreserved;
            var items = new List<DefragItem>();
            Walk(root, mounts, driveRoot, items);
            if (stopRequested) { Message(0, "Stopped {0}", path); return; }
            OnDataUpdated(data);
            Message(1, "{0}: {1} files, {2} fragments, {3} fragmented files", path, data.Files, data.Fragments, data.FragmentedFiles);

            if (mode == 1 || mode == 2) Defragment(items);
            if (stopRequested) { Message(0, "Stopped {0}", path); return; }
            if (mode >= 2) Optimise(items);
            if (stopRequested) { Message(0, "Stopped {0}", path); return; }
            Message(0, "Finished {0}", path);
        }

        private void Walk(string root, List<string[]> mounts, string driveRoot, List<DefragItem> items)
        {
            var otherMounts = new HashSet<string>();
            foreach (string[] mount in mounts)
                if (mount[1].TrimEnd('/') != driveRoot) otherMounts.Add(mount[1]);

            var unplaced = new List<DefragItem>();
            var dirs = new Stack<DirectoryInfo>();
            dirs.Push(new DirectoryInfo(root));
            while (dirs.Count > 0 && !stopRequested)
            {
                DirectoryInfo dir = dirs.Pop();
                FileSystemInfo[] entries;
                try
                {
                    entries = dir.GetFileSystemInfos();
                }
                catch (Exception e) when (e is IOException || e is UnauthorizedAccessException)
                {
                    Message(2, "Cannot read {0}: {1}", dir.FullName, e.Message);
                    continue;
                }

                foreach (FileSystemInfo entry in entries)
                {
                    if (stopRequested) return;
                    if ((entry.Attributes & FileAttributes.ReparsePoint) != 0) continue;
                    if (entry is DirectoryInfo sub)
                    {
                        if (!otherMounts.Contains(sub.FullName)) dirs.Push(sub);
                        continue;
                    }

                    var item = new DefragItem(entry.FullName);
                    currentItem = item.Path;
                    long length = ((FileInfo)entry).Length;
                    item.Clusters = (ulong)(length + (long)ClusterSize - 1) / ClusterSize;
                    if (length > 0 && !ReadRuns(item))
                    {
                        unplaced.Add(item);
                        continue;
                    }
                    Add(item, items);
                }
            }
            if (stopRequested) return;

            // Files whose place could not be read go into the model's free clusters, first fit.
            var taken = new List<Run>();
            foreach (DefragItem item in items) taken.AddRange(item.Runs);
            taken.Sort((a, b) => a.Start.CompareTo(b.Start));
            gaps = new List<Run>();
            ulong cursor = 0;
            foreach (Run run in taken)
            {
                if (run.Start > cursor) gaps.Add(new Run(cursor, run.Start - cursor, null));
                cursor = Math.Max(cursor, run.Start + run.Length);
            }
            if (cursor < data.ClustersCount) gaps.Add(new Run(cursor, data.ClustersCount - cursor, null));

            foreach (DefragItem item in unplaced)
            {
                if (stopRequested) return;
                currentItem = item.Path;
                ulong needed = item.Clusters;
                while (needed > 0 && gaps.Count > 0)
                {
                    Run gap = gaps[0];
                    ulong length = Math.Min(needed, gap.Length);
                    item.Runs.Add(new Run(gap.Start, length, item));
                    Take(0, length);
                    needed -= length;
                }
                item.Clusters -= needed;
                Add(item, items);
            }
        }

        private void Add(DefragItem item, List<DefragItem> items)
        {
            items.Add(item);
            data.Count(item, 1);
            stepDone = Math.Min(stepTodo, stepDone + item.Clusters);
            OnItemUpdated(data, item);
            foreach (Run run in item.Runs) OnFragmentFound(run.Start, run.Length, item.Fragmented ? 2 : 1);
        }

        private void Defragment(List<DefragItem> items)
        {
            var fragmented = items.FindAll(i => i.Fragmented);
            fragmented.Sort((a, b) => a.Runs[0].Start.CompareTo(b.Runs[0].Start));
            Message(1, "Defragmenting {0}: {1} fragmented files", data.Path, fragmented.Count);
            step = 2;
            stepDone = 0;
            stepTodo = data.FragmentedClusters;
            foreach (DefragItem item in fragmented)
            {
                if (stopRequested) return;
                currentItem = item.Path;
                int gapIndex = gaps.FindIndex(g => g.Length >= item.Clusters);
                if (gapIndex < 0)
                {
                    Message(2, "No free run of {0} clusters for {1}", item.Clusters, item.Path);
                    continue;
                }

                OnItemProcessed(step, item, string.Format("{0} fragments, {1} clusters", item.Runs.Count, item.Clusters), new object[] { item.Runs.Count, item.Clusters });
                var moved = new Run(gaps[gapIndex].Start, item.Clusters, item);
                Take(gapIndex, item.Clusters);
                OnFragmentFound(moved.Start, moved.Length, 3);
                data.Count(item, -1);
                foreach (Run old in item.Runs)
                {
                    Release(old.Start, old.Length);
                    OnFragmentFound(old.Start, old.Length, 0);
                }
                item.Runs.Clear();
                item.Runs.Add(moved);
                data.Count(item, 1);
                OnFragmentFound(moved.Start, moved.Length, 1);
                stepDone += item.Clusters;
                OnItemUpdated(data, item);
            }
            OnDataUpdated(data);
        }

        /// <summary>Slides every run, in the order of the volume, down to the first free cluster.</summary>
        private void Optimise(List<DefragItem> items)
        {
            var runs = new List<Run>();
            foreach (DefragItem item in items) runs.AddRange(item.Runs);
            runs.Sort((a, b) => a.Start.CompareTo(b.Start));
            ulong cursor = 0;
            stepTodo = 0;
            foreach (Run run in runs)
            {
                if (run.Start != cursor) stepTodo += run.Length;
                cursor += run.Length;
            }
            Message(1, "Optimising {0}: {1} clusters to move", data.Path, stepTodo);
            step = 3;
            stepDone = 0;

            cursor = 0;
            DefragItem last = null;
            foreach (Run run in runs)
            {
                if (stopRequested) return;
                if (run.Start != cursor)
                {
                    currentItem = run.Item.Path;
                    if (run.Item != last) OnItemProcessed(step, run.Item, string.Format("{0} clusters", run.Length), new object[] { run.Length });
                    last = run.Item;
                    OnFragmentFound(cursor, run.Length, 3);
                    OnFragmentFound(run.Start, run.Length, 0);
                    run.Start = cursor;
                    OnFragmentFound(run.Start, run.Length, run.Item.Fragmented ? 2 : 1);
                    stepDone += run.Length;
                }
                cursor += run.Length;
            }
            gaps = new List<Run>();
            if (cursor < data.ClustersCount) gaps.Add(new Run(cursor, data.ClustersCount - cursor, null));

            // Pieces of a file that now lie one after another are one piece.
            foreach (DefragItem item in items)
            {
                if (!item.Fragmented) continue;
                data.Count(item, -1);
                for (int i = item.Runs.Count - 1; i > 0; i--)
                {
                    Run before = item.Runs[i - 1];
                    if (before.Start + before.Length != item.Runs[i].Start) continue;
                    before.Length += item.Runs[i].Length;
                    item.Runs.RemoveAt(i);
                }
                data.Count(item, 1);
                if (!item.Fragmented)
                {
                    OnFragmentFound(item.Runs[0].Start, item.Runs[0].Length, 1);
                    OnItemUpdated(data, item);
                }
            }
            OnDataUpdated(data);
        }

        private void Take(int gapIndex, ulong length)
        {
            Run gap = gaps[gapIndex];
            gap.Start += length;
            gap.Length -= length;
            if (gap.Length == 0) gaps.RemoveAt(gapIndex);
        }

        private void Release(ulong start, ulong length)
        {
            int index = gaps.FindIndex(g => g.Start > start);
            if (index < 0) index = gaps.Count;
            gaps.Insert(index, new Run(start, length, null));
            if (index + 1 < gaps.Count && start + length == gaps[index + 1].Start)
            {
                gaps[index].Length += gaps[index + 1].Length;
                gaps.RemoveAt(index + 1);
            }
            if (index > 0 && gaps[index - 1].Start + gaps[index - 1].Length == start)
            {
                gaps[index - 1].Length += gaps[index].Length;
                gaps.RemoveAt(index);
            }
        }

        // ---- where a file's clusters lie: the FIEMAP ioctl of Linux ----

        [DllImport("libc", SetLastError = true)]
        private static extern int open(string path, int flags);

        [DllImport("libc")]
        private static extern int close(int fd);

        [DllImport("libc", SetLastError = true)]
        private static extern int ioctl(int fd, UIntPtr request, byte[] arg);

        private const int OpenReadNonBlocking = 0x800;
        private const uint FsIocFiemap = 0xC020660B;
        private const uint FiemapFlagSync = 1;
        private const uint ExtentLast = 0x1;
        private const uint ExtentNoPlace = 0x2 | 0x4 | 0x100 | 0x200; // unknown, delayed, not aligned, inline
        private const int ExtentsPerCall = 64;

        /// <summary>Fills item.Runs from the file's extents; false when they cannot be read.</summary>
        private bool ReadRuns(DefragItem item)
        {
            int fd;
            try
            {
                fd = open(item.Path, OpenReadNonBlocking);
            }
            catch (Exception e) when (e is DllNotFoundException || e is EntryPointNotFoundException)
            {
                return false;
            }
            if (fd < 0) return false;

            try
            {
                var buffer = new byte[32 + 56 * ExtentsPerCall];
                ulong logical = 0;
                while (true)
                {
                    Array.Clear(buffer, 0, buffer.Length);
                    BitConverter.GetBytes(logical).CopyTo(buffer, 0);
                    BitConverter.GetBytes(ulong.MaxValue - logical).CopyTo(buffer, 8);
                    BitConverter.GetBytes(FiemapFlagSync).CopyTo(buffer, 16);
                    BitConverter.GetBytes((uint)ExtentsPerCall).CopyTo(buffer, 24);
                    if (ioctl(fd, new UIntPtr(FsIocFiemap), buffer) != 0) break;
                    uint mapped = BitConverter.ToUInt32(buffer, 20);
                    bool last = mapped == 0;
                    for (int i = 0; i < mapped; i++)
                    {
                        int offset = 32 + 56 * i;
                        ulong physical = BitConverter.ToUInt64(buffer, offset + 8);
                        ulong length = BitConverter.ToUInt64(buffer, offset + 16);
                        uint flags = BitConverter.ToUInt32(buffer, offset + 40);
                        logical = BitConverter.ToUInt64(buffer, offset) + length;
                        if ((flags & ExtentLast) != 0) last = true;
                        if ((flags & ExtentNoPlace) != 0 || length == 0) continue;
                        ulong start = physical / ClusterSize;
                        ulong count = (physical + length + ClusterSize - 1) / ClusterSize - start;
                        Run previous = item.Runs.Count == 0 ? null : item.Runs[item.Runs.Count - 1];
                        if (previous != null && previous.Start + previous.Length == start) previous.Length += count;
                        else item.Runs.Add(new Run(start, count, item));
                    }
                    if (last || mapped < ExtentsPerCall) break;
                }
            }
            finally
            {
                close(fd);
            }

            ulong clusters = 0;
            foreach (Run run in item.Runs)
            {
                if (run.Start + run.Length > data.ClustersCount) { item.Runs.Clear(); return false; }
                clusters += run.Length;
            }
            if (item.Runs.Count == 0) return false;
            item.Clusters = clusters;
            return true;
        }

        // ---- mount table: source and mount point of each mounted file system ----

        internal static List<string[]> ReadMounts()
        {
            var mounts = new List<string[]>();
            string text = ReadText("/proc/mounts");
            foreach (string line in text.Split('\n'))
            {
                string[] fields = line.Split(' ');
                if (fields.Length < 2) continue;
                mounts.Add(new[] { Unescape(fields[0]), Unescape(fields[1]) });
            }
            return mounts;
        }

        private static string Unescape(string field)
        {
            return Regex.Replace(field, @"\\([0-7]{3})", m => ((char)Convert.ToInt32(m.Groups[1].Value, 8)).ToString());
        }

        internal static string ReadText(string path)
        {
            try
            {
                return File.Exists(path) ? File.ReadAllText(path).Trim() : "";
            }
            catch (Exception e) when (e is IOException || e is UnauthorizedAccessException)
            {
                return "";
            }
        }
    }
}
