/*
 * Holds one recommended configuration as plain string properties, including counts and utilization
 * figures, with no parsing, validation or derived values.
 */
namespace GaldaLor.Synergy.PerfTools
{
    public class CIFSRecommendedConfig
    {
        public string ConfigId { get; set; }
        public string PlatformName { get; set; }
        public string NumberOfHeads { get; set; }
        public string DriverType { get; set; }
        public string TotalDisksNeeded { get; set; }
        public string TotalShelvesNeeded { get; set; }
        public string DiskOpsPerHostOps { get; set; }
        public string SystemUtilization { get; set; }
        public string DisksDeterminedBy { get; set; }
        public string PamCardCapacity { get; set; }
        public string NumAcceleratorModules { get; set; }
        public string NumClusters { get; set; }

        /// <summary>
        /// The empty constructor sets nothing, so every property stays null until assigned, and
        /// readers must handle null before parsing any count.
        /// </summary>
        public CIFSRecommendedConfig()
        {

        }
    }
}
