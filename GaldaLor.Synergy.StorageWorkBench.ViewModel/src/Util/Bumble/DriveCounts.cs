/*
 * An aggregate's sizes as the workbench's aggregate rows show them: the model's drive count and
 * capacity summary of an aggregate (Aggregate.SummarizeDriveCountsAndCapacities) becomes a
 * DriveCounts where a row asks for one, its usable size (GiB, net of snap reserve) as a plain
 * number.
 */
using GaldaLor.Synergy.CommonMath;

namespace GaldaLor.Synergy.StorageWorkBench.Util.Bumble
{
    public class DriveCounts
    {
        public decimal UsableSize { get; private set; }

        public static implicit operator DriveCounts(AggregateDriveCountAndCapacitySummary summary)
        {
            return new DriveCounts { UsableSize = (decimal)summary.UsableSize };
        }
    }
}
