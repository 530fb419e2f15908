/*
 * Holds a decimal estimate of random reads per second served from disk for one sized system.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.Model
{
    public class RoughPerformanceInformation
    {
        public decimal RoughlyEstimatedRandomReadsFromDisk_IOPS { get; set; }
    }
}
