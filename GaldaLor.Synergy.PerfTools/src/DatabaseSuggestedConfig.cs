/*
 * Holds one suggested configuration as plain string properties, with no validation or conversion.
 * Callers set and read the values directly, so counts such as disks or clusters stay as text until
 * someone parses them.
 */
namespace GaldaLor.Synergy.PerfTools
{
    /// <summary>
    /// Object holds values from the Database Sizer's Suggested Configurations tab
    /// Used by both Sizing and Rightsizing.
    /// </summary>
    public class DatabaseSuggestedConfig
    {
        /// <summary>
        /// Nothing here enforces that ConfigId is unique or set.
        /// </summary>
        public string ConfigId { get; set; }
        public string PlatformName { get; set; }
        public string NumberOfHeads { get; set; }
        public string DriverType { get; set; }
        public string TotalDisksNeeded { get; set; }
        public string DiskOpsPerHostOps { get; set; }
        public string SystemUtilization { get; set; }
        public string CapacityUtilization { get; set; }
        public string DisksDeterminedBy { get; set; }
        public string Layout { get; set; }
        public string NumAcceleratorModules { get; set; }
        public string PamCardCapacity { get; set; }

        //Total Clusters
        public string NumClusters { get; set; }
    }
}
