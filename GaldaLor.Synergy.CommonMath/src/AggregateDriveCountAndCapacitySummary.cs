/*
 * Pairs an aggregate's drive counts with its total and snap-reserve sizes in GiB. Usable size is
 * their difference, recomputed on every read.
 */
using GaldaLor.Synergy.CommonMath.Units;

namespace GaldaLor.Synergy.CommonMath
{
    public class AggregateDriveCountAndCapacitySummary
    {
        public DriveCountSummary DriveCountSummary { get; set; }
        public GiB AggregateSize { get; set; }
        public GiB SnapReserveSize { get; set; }
        public GiB UsableSize { get { return AggregateSize - SnapReserveSize; } }
    }
}
