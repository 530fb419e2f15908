using System;
using System.IO;

namespace AsupFetch.Tests
{
    /// <summary>
    /// The stand-in storage systems (stubs/servers, started by build.sh): their login and the files
    /// their commands answer with; and a fresh temporary folder per test.
    /// </summary>
    static class Device
    {
        public const string User = "root", Password = "filer-pw";

        public static readonly string Servers = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(typeof(Device).Assembly.Location), "../../../../stubs/servers"));
        static readonly string Temporary = Path.Combine(Path.GetTempPath(), "AsupFetch.Tests." + Guid.NewGuid().ToString("N"));

        static Device()
        {
            AppDomain.CurrentDomain.ProcessExit += (s, e) => Directory.Delete(Temporary, true);
        }

        /// <summary>What the device answers to a command, e.g. Output("filer01", "sysconfig -a").</summary>
        public static string Output(string host, string command)
        {
            return File.ReadAllText(Path.Combine(Servers, "device", host, command.Replace(' ', '_').Replace('/', '_')));
        }

        public static string NewFolder()
        {
            var folder = Path.Combine(Temporary, Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(folder);
            return folder;
        }
    }
}
