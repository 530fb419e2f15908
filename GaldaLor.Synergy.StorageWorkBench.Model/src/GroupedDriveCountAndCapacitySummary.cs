/*
 * Puts a description on a drive count and capacity summary and exposes its disk count and its
 * capacities in TB and TiB. Every derived property reads DriveCountAndCapacitySummary, so it must
 * be assigned first.
 */
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.Units;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.StorageWorkBench.Model
{
    public class GroupedDriveCountAndCapacitySummary
    {
        public string DriveDescription { get; set; }

        public DriveCountAndCapacitySummary DriveCountAndCapacitySummary { get; set; }

        public int NumberOfDisks{
            get { return this.DriveCountAndCapacitySummary.DriveCountSummary.TotalCount; }
        }
        public decimal MarketedCapacity_TB 
        {
            get {
                // A null marketing capacity is reported as 0 instead of being cast.
                if (this.DriveCountAndCapacitySummary.MarketingCapacity_GB != null)
                    return (decimal)(TB)this.DriveCountAndCapacitySummary.MarketingCapacity_GB;
                else
                    return 0;
            }
        }
        public decimal EstimatedUsableCapacity_TiB 
        { 
            get
            {
                // A null usable capacity is likewise reported as 0.
                if (this.DriveCountAndCapacitySummary.UsableCapacity_GiB != null)
                    return (decimal)(TiB)this.DriveCountAndCapacitySummary.UsableCapacity_GiB;
                else
                    return 0;
            }
        }
    }
     
}
