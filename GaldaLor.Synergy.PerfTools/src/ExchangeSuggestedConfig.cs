/*
 * Holds one suggested configuration from the Exchange sizer's results as plain strings; the
 * three arrays hold the database value at index 0 and the logs value at index 1.
 */
namespace GaldaLor.Synergy.PerfTools
{
    public class ExchangeSuggestedConfig
    {
        public string ConfigId { get; set; }
        public string PlatformName { get; set; }
        public string NumberOfHAPairs { get; set; }
        public string DriverType { get; set; }
        public string SystemUtilization { get; set; }
        public string DiskOpsPerHostOps { get; set; }
        public string NumAcceleratorModules { get; set; }
        public string PamCardCapacity { get; set; }
        public string[] TotalDisksNeededArray { get; set; }
        public string[] InitialShelvesEstimateArray { get; set; }
        public string[] DisksDeterminedByArray { get; set; }
    }
}
