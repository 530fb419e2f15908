/*
 * Records what a candidate uses: drive counts, whole raw TB truncated from GB, and shelf and port
 * counts.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using GaldaLor.Synergy.CommonMath;

    public class DriveConsumptionInformation
    {
        public DriveCountSummary ConsumedDisks { get; set; }
        public int ConsumedRawTB { get; set; }
        public ShelfAndPortCountSummary ConsumedShelvesAndPorts { get; set; }
    }
}
