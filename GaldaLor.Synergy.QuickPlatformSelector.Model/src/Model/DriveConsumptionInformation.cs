/*
 * Records what one candidate uses: drive counts, raw capacity in whole TB truncated by integer
 * division, and shelf and port counts.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.Model
{
    using GaldaLor.Synergy.CommonMath;

    public class DriveConsumptionInformation
    {
        public DriveCountSummary ConsumedDisks { get; set; }
        public int ConsumedRawTB { get; set; }
        public ShelfAndPortCountSummary ConsumedShelvesAndPorts { get; set; }
    }
}
