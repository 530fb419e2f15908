/*
 * Holds one suggested system configuration as settable text properties, and the doc comments show
 * a sample value for each.
 */
namespace GaldaLor.Synergy.PerfTools
{
    /// <summary>
    /// Every figure, even disk counts and utilization, is stored as a string, so nothing here
    /// checks or parses values, and callers that compare or sum them must parse first, since text
    /// order puts "1165" before "21".
    /// </summary>
    public class CustomAppSuggestedConfig
    {
        /// <summary>
        /// "csi_121"
        /// </summary>
        public string ConfigId { get; set; }

        /// <summary>
        /// "FAS2240",
        /// </summary>
        public string PlatformName { get; set; }

        /// <summary>
        /// "2",
        /// </summary>
        public string NumberOfHeads { get; set; }

        /// <summary>
        /// "SAS"
        /// </summary>
        public string DriverType { get; set; }

        /// <summary>
        /// "1165"
        /// </summary>
        public string TotalDisksNeeded { get; set; }

        /// <summary>
        /// "21"
        /// </summary>
        public string TotalShelvesNeeded { get; set; }

        /// <summary>
        /// "1.2"
        /// </summary>
        public string DiskOpsPerHostOps { get; set; }

        /// <summary>
        /// "68.5"
        /// </summary>
        public string SystemUtilization { get; set; }

        /// <summary> 
        /// "Flash Cache 256GB (v1)"
        /// </summary>
        public string NumAcceleratorModules { get; set; }

        /// <summary>
        /// "Disk Operations"
        /// </summary>
        public string DiskDeterminedBy { get; set; }

        /// <summary>
        /// "823.6"
        /// </summary>
        public string PamCardCapacity { get; set; }
    }

}
