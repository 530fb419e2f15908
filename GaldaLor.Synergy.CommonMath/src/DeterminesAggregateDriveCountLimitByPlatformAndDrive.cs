/*
 * Works out how many drives of one kind fit under a platform's aggregate size limit for its ONTAP
 * release. It also records how that release enforces the limit.
 */
using static GaldaLor.Synergy.Data.DM;
using System;
using GaldaLor.Synergy.CommonMath.Units;

namespace GaldaLor.Synergy.CommonMath
{
    public class DeterminesAggregateDriveCountLimitByPlatformAndDrive
    {
        public DeterminesAggregateDriveCountLimitByPlatformAndDrive(BoundPlatformOSRow boundPlatform, DriveSummary driveSummary, AggregateType aggregateType)
        {
            decimal limit = (decimal)boundPlatform.GetAggregateSizeLimitByType(aggregateType);
            OntapVersion ontapVersion = boundPlatform.OperatingSystemReleaseRow.GetParsedOntapVersion();
            decimal driveCapacity = (decimal)(TiB)driveSummary.GetCapacityForAggregateLimitingPurposes(ontapVersion);

            // Both sides are in TiB and the quotient is rounded down. Example: a 16 TiB limit and
            // a 500 GiB drive (0.48828125 TiB) give 32.768, so 32. A zero drive capacity throws
            // DivideByZeroException.
            DriveCount = (int)Math.Floor(limit / driveCapacity);
            LimitType = ontapVersion.GetAggregateLimitType();
        }

        public int DriveCount { get; private set; }

        public AggregateLimitType LimitType { get; private set; }
    }
}
