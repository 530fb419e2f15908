/*
 * The reference data snapshots that ResourceLoader reads: gzip-compressed DataSet XML, built from
 * the plain XML files beside this one (see the .csproj) and embedded in this assembly.
 */
using System.IO;

namespace SESDatabaseResource
{
    internal static class SESDatabaseResources
    {
        internal static byte[] wbs { get { return Get("WBS"); } }
        internal static byte[] Solutions { get { return Get("Solutions"); } }
        internal static byte[] zone { get { return Get("Zone"); } }
        internal static byte[] seeddata { get { return Get("SeedData"); } }
        internal static byte[] exclusion { get { return Get("Exclusion"); } }
        internal static byte[] assumption { get { return Get("Assumption"); } }

        private static byte[] Get(string name)
        {
            using (Stream stream = typeof(SESDatabaseResources).Assembly.GetManifestResourceStream("SESDatabaseResource." + name + ".xml.gz"))
            using (MemoryStream bytes = new MemoryStream())
            {
                stream.CopyTo(bytes);
                return bytes.ToArray();
            }
        }
    }
}
