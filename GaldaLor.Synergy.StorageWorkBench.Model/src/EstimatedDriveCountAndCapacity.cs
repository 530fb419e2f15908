/*
 * Holds an estimated usable capacity in GiB together with a per-type drive count summary. The
 * class only stores these values and derives nothing.
 */
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.Units;
using static GaldaLor.Synergy.Data.DM;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.StorageWorkBench.Model
{
    public class EstimatedDriveCountAndCapacity
    {
        public GiB EstimatedUsableCapacity_GiB { get; set; }
        public DriveCountSummary DriveCountSummary { get; set; }
    }
    
}
