using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using GaldaLor.Synergy.BootStrap;
using GaldaLor.Synergy.Metrics;
using GaldaLor.Synergy.Program;

/// <summary>
/// What the test process needs to stand where the WPF program stands once App has run: its own
/// settings folder (below TempDir, trusting the stand-in servers' certificate as Mono's store here
/// does) and the framework that App hands to the bootstrap.
/// </summary>
static class Host
{
    public static readonly string TempDir = Path.Combine(Path.GetTempPath(), "WpfHost.Tests." + Process.GetCurrentProcess().Id);

    static Host()
    {
        Directory.CreateDirectory(TempDir);
        string mono = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), ".mono");
        foreach (string file in new[] { "certs", "new-certs" }.Where(d => Directory.Exists(Path.Combine(mono, d)))
                     .SelectMany(d => Directory.GetFiles(Path.Combine(mono, d), "*", SearchOption.AllDirectories)))
        {
            string copy = Path.Combine(TempDir, ".mono", file.Substring(mono.Length + 1));
            Directory.CreateDirectory(Path.GetDirectoryName(copy));
            File.Copy(file, copy);
        }
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", TempDir);
        foreach (string old in Directory.GetDirectories(Path.GetTempPath(), "WpfHost.Tests.*"))
        {
            if (!Process.GetProcesses().Any(p => old.EndsWith("." + p.Id)))
            {
                Directory.Delete(old, true);
            }
        }
        FrameworkUtil.Instance.Framework = new SynergyFramework();
    }

    public static void Init()
    {
    }

    /// <summary>
    /// Records of SynergyMetrics.dat: time, id, code, sub-code, data.
    /// </summary>
    public static string[][] MetricRecords()
    {
        string file = SynergyMetricsLog.Instance.FileName;
        return File.Exists(file) ? File.ReadAllLines(file).Select(l => l.Split('\t')).ToArray() : new string[0][];
    }
}
