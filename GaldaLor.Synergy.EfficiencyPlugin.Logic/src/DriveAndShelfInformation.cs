/*
 * Holds the drive summary, the shelf and slot counts and the shelf type for one pool's hardware.
 * TotalCount adds the internal and external shelf counts, so ShelfInformation must be set before
 * TotalCount is read.
 */
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.Data;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    public class DriveAndShelfInformation
    {
        /// <summary>
        /// Drive information on a type basis.
        /// </summary>
        public DriveSummary DriveCapacitySummary { get; set; }

        public ShelfAndPortCountSummary ShelfInformation { get; set; }

        /// <summary>
        /// The type of shelf. ShelfClass.None for internal drives.
        /// </summary>
        public ShelfClass ShelfType { get; set; }

        public int TotalCount
        {
            get
            {
                return this.ShelfInformation.InternalShelfCount + this.ShelfInformation.ExternalShelfCount;
            }
        }
    }
}
