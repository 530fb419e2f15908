/*
 * Describes one planned aggregate: its RAID type and group size, drive counts, aggregate type,
 * mirroring and whether it is dedicated root. Its own properties have private setters.
 * AsDedicatedRoot is the only way to get a variant, and it returns a copy flagged as dedicated
 * root.
 */
namespace GaldaLor.Synergy.CommonMath.RAID
{
    public class SingleAggregateCreationInformation
    {
        public SingleAggregateCreationInformation(RaidType raidType, int raidSize, DriveCountSummary driveCountSummary, bool isDedicatedRoot, AggregateType aggrType, bool isMirrored)
        {
            RaidType = raidType;
            RaidSize = raidSize;
            DriveCountSummary = driveCountSummary;
            IsDedicatedRoot = isDedicatedRoot;
            AggrType = aggrType;
            IsMirrored = isMirrored;
        }

        public RaidType RaidType { get; private set; }

        public bool IsMirrored { get; private set; }

        public int RaidSize { get; private set; }

        public DriveCountSummary DriveCountSummary { get; private set; }

        public bool IsDedicatedRoot { get; private set; }

        public AggregateType AggrType { get; private set; }

        /// <summary>
        /// Copies every field into a new instance with IsDedicatedRoot forced to true, leaving this
        /// one unchanged. DriveCountSummary is a class, so both instances hold the same summary
        /// object. Changing its settable counts through one instance shows through the other.
        /// </summary>
        public SingleAggregateCreationInformation AsDedicatedRoot()
        {
            var isDedicatedRoot = true;
            var raidType = RaidType;
            var raidSize = RaidSize;
            var driveCountSummary = DriveCountSummary;
            var aggrType = AggrType;
            var isMirrored = IsMirrored;

            return new SingleAggregateCreationInformation(raidType, raidSize, driveCountSummary, isDedicatedRoot, aggrType, isMirrored);
        }
    }
}
