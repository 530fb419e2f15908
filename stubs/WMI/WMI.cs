// Stand-in for WMI / System.Management (a Windows host service Mono does not provide): answers the WQL
// queries 062 SystemInfo makes ("select A[,B] from Class", "select * from Class") from this Linux
// machine's /sys and /proc. A value that cannot be read is null, as WMI gives for an unset property.
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;

namespace System.Management
{
    // The real classes hold COM handles and are IDisposable; this stand-in holds none, so Dispose does nothing.
    public class ManagementObjectSearcher : IDisposable
    {
        private readonly string query;

        public void Dispose() { }

        public ManagementObjectSearcher(string queryString) { query = queryString; }

        public ManagementObjectCollection Get()
        {
            var m = Regex.Match(query, @"^\s*select\s+(.+?)\s+from\s+(\w+)\s*$", RegexOptions.IgnoreCase);
            // Only this select form is parsed, with no where clause. Here a rejected query throws
            // ArgumentException; WMI throws ManagementException.
            if (!m.Success) throw new ArgumentException("Invalid query: " + query);
            var names = m.Groups[1].Value.Split(',').Select(s => s.Trim()).ToArray();
            var result = new List<ManagementObject>();
            foreach (var instance in Instances(m.Groups[2].Value))
            {
                var props = new PropertyDataCollection();
                foreach (var name in names[0] == "*" ? instance.Keys.ToArray() : names)
                {
                    var key = instance.Keys.FirstOrDefault(k => string.Equals(k, name, StringComparison.OrdinalIgnoreCase));
                    if (key == null) throw new ArgumentException("Invalid query: " + query);
                    props.Add(key, instance[key]);
                }
                result.Add(new ManagementObject(props));
            }
            return new ManagementObjectCollection(result);
        }

        private static List<Dictionary<string, object>> Instances(string cls)
        {
            var list = new List<Dictionary<string, object>>();
            switch (cls.ToLowerInvariant())
            {
                case "win32_bios":
                    list.Add(new Dictionary<string, object> { { "SerialNumber", Read("/sys/class/dmi/id/product_serial") ?? Read("/sys/class/dmi/id/product_uuid") } });
                    break;
                case "win32_baseboard":
                    list.Add(new Dictionary<string, object> { { "SerialNumber", Read("/sys/class/dmi/id/board_serial") }, { "Product", Read("/sys/class/dmi/id/board_name") } });
                    break;
                case "win32_processor":
                    // One instance per physical processor (socket), as WMI lists them.
                    foreach (var cpu in CpuInfo().GroupBy(c => c.TryGetValue("physical id", out var id) ? id : "0").Select(g => g.First()))
                        list.Add(new Dictionary<string, object> { { "ProcessorId", ProcessorId(cpu) }, { "Name", cpu.TryGetValue("model name", out var name) ? name : null } });
                    break;
                case "win32_diskdrive":
                    var disks = Disks();
                    for (int n = 0; n < disks.Length; n++)
                    {
                        var dir = "/sys/block/" + disks[n];
                        var size = Read(dir + "/size");
                        // TotalSectors here is the sysfs size, which counts 512-byte units
                        // whatever the disk's sector size.
                        list.Add(new Dictionary<string, object> {
                            { "DeviceID", @"\\.\PHYSICALDRIVE" + n }, { "Model", Read(dir + "/device/model") },
                            { "SerialNumber", Read(dir + "/device/serial") ?? Read(dir + "/serial") },
                            { "TotalSectors", size == null ? (object)null : ulong.Parse(size) } });
                    }
                    break;
                case "win32_diskdrivetodiskpartition":
                    foreach (var p in Partitions())
                        list.Add(Association(string.Format(@"Win32_DiskDrive.DeviceID=""\\\\.\\PHYSICALDRIVE{0}""", p.Item1), PartitionPath(p)));
                    break;
                case "win32_logicaldisktopartition":
                    // C: is the partition holding "/" (the last mount on "/" in mountinfo).
                    var root = Lines("/proc/self/mountinfo").Select(l => l.Split(' ')).LastOrDefault(f => f.Length > 4 && f[4] == "/");
                    // Only the partition mounted on "/" gets a row, as C:; WMI lists one row for
                    // each lettered volume.
                    foreach (var p in Partitions().Where(p => root != null && p.Item3 == root[2]))
                        list.Add(Association(PartitionPath(p), @"Win32_LogicalDisk.DeviceID=""C:"""));
                    break;
                default:
                    // WMI answers an unknown class with a ManagementException (Invalid class), not
                    // an ArgumentException.
                    throw new ArgumentException("Invalid class: " + cls);
            }
            return list;
        }

        private static Dictionary<string, object> Association(string antecedent, string dependent)
        {
            var ns = @"\\" + Environment.MachineName + @"\root\cimv2:";
            return new Dictionary<string, object> { { "Antecedent", ns + antecedent }, { "Dependent", ns + dependent } };
        }

        private static string PartitionPath(Tuple<int, int, string> p)
        {
            return string.Format(@"Win32_DiskPartition.DeviceID=""Disk #{0}, Partition #{1}""", p.Item1, p.Item2);
        }

        // Physical disks: block devices backed by a device (no loop, zram, ...), numbered in name order.
        private static string[] Disks()
        {
            if (!Directory.Exists("/sys/block")) return new string[0];
            return Directory.GetDirectories("/sys/block").Where(d => Directory.Exists(d + "/device"))
                .Select(Path.GetFileName).OrderBy(d => d, StringComparer.Ordinal).ToArray();
        }

        // (disk number, partition number from 0, "major:minor"); a disk without partitions is its own partition #0.
        private static List<Tuple<int, int, string>> Partitions()
        {
            var list = new List<Tuple<int, int, string>>();
            var disks = Disks();
            for (int n = 0; n < disks.Length; n++)
            {
                var dir = "/sys/block/" + disks[n];
                var parts = Directory.GetDirectories(dir).Where(d => File.Exists(d + "/partition")).ToList();
                if (parts.Count == 0) list.Add(Tuple.Create(n, 0, Read(dir + "/dev")));
                foreach (var part in parts)
                    list.Add(Tuple.Create(n, int.Parse(Read(part + "/partition")) - 1, Read(part + "/dev")));
            }
            return list;
        }

        private static List<Dictionary<string, string>> CpuInfo()
        {
            var cpus = new List<Dictionary<string, string>>();
            var cpu = new Dictionary<string, string>();
            foreach (var line in Lines("/proc/cpuinfo").Concat(new[] { "" }))
            {
                int colon = line.IndexOf(':');
                if (colon > 0) cpu[line.Substring(0, colon).Trim()] = line.Substring(colon + 1).Trim();
                else if (cpu.Count > 0) { cpus.Add(cpu); cpu = new Dictionary<string, string>(); }
            }
            return cpus;
        }

        // CPUID leaf 1 as WMI shows it: EDX feature bits (from the flags) then EAX signature, in hex.
        private static readonly string[] EdxFlags = { "fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce", "cx8", "apic", "", "sep",
            "mtrr", "pge", "mca", "cmov", "pat", "pse36", "pn", "clflush", "", "dts", "acpi", "mmx", "fxsr", "sse", "sse2", "ss",
            "ht", "tm", "ia64", "pbe" };

        private static string ProcessorId(Dictionary<string, string> cpu)
        {
            string family, model, stepping, flags;
            if (!cpu.TryGetValue("cpu family", out family) || !cpu.TryGetValue("model", out model) ||
                !cpu.TryGetValue("stepping", out stepping) || !cpu.TryGetValue("flags", out flags)) return null;
            int f = int.Parse(family), m = int.Parse(model), s = int.Parse(stepping);
            // WMI reads CPUID from the processor; here it is rebuilt from /proc/cpuinfo. For
            // example, family 6, model 158, stepping 10 gives 0<<20 | 9<<16 | 6<<8 | 14<<4 | 10,
            // which is EAX 000906EA.
            uint eax = (uint)((f > 15 ? f - 15 : 0) << 20 | (m >> 4) << 16 | Math.Min(f, 15) << 8 | (m & 15) << 4 | s);
            var set = new HashSet<string>(flags.Split(' '));
            uint edx = 0;
            for (int bit = 0; bit < 32; bit++)
                if (set.Contains(EdxFlags[bit])) edx |= 1u << bit;
            return edx.ToString("X8") + eax.ToString("X8");
        }

        private static string Read(string path)
        {
            try
            {
                var text = File.ReadAllText(path).Trim();
                return text.Length > 0 ? text : null;
            }
            catch (Exception) { return null; }
        }

        private static IEnumerable<string> Lines(string path)
        {
            try { return File.ReadAllLines(path); }
            catch (Exception) { return new string[0]; }
        }
    }

    /// <summary>
    /// Unlike WMI's collection, this one has no Count.
    /// </summary>
    public class ManagementObjectCollection : IEnumerable, IDisposable
    {
        public void Dispose() { }
        private readonly List<ManagementObject> items;
        internal ManagementObjectCollection(List<ManagementObject> items) { this.items = items; }
        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
    }

    /// <summary>
    /// There is no indexer by property name here, unlike WMI's object; values are read through
    /// Properties.
    /// </summary>
    public class ManagementObject : IDisposable
    {
        public void Dispose() { }
        internal ManagementObject(PropertyDataCollection properties) { Properties = properties; }
        public PropertyDataCollection Properties { get; private set; }
    }

    public class PropertyDataCollection : IEnumerable
    {
        private readonly List<KeyValuePair<string, PropertyData>> items = new List<KeyValuePair<string, PropertyData>>();

        internal void Add(string name, object value) { items.Add(new KeyValuePair<string, PropertyData>(name, new PropertyData(value))); }

        // Like WMI, a name the object does not have throws ("Not found").
        public PropertyData this[string propertyName]
        {
            get
            {
                foreach (var item in items)
                    if (string.Equals(item.Key, propertyName, StringComparison.OrdinalIgnoreCase)) return item.Value;
                // WMI throws a ManagementException (Not found) here, not an ArgumentException.
                throw new ArgumentException("Not found: " + propertyName);
            }
        }

        public IEnumerator GetEnumerator() { return items.Select(i => i.Value).GetEnumerator(); }
    }

    /// <summary>
    /// Only the value is kept; WMI's PropertyData also gives Name, Type and Origin.
    /// </summary>
    public class PropertyData
    {
        internal PropertyData(object value) { Value = value; }
        public object Value { get; private set; }
    }
}
