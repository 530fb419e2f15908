/*
 * Looks up group-size bounds for a drive type and RAID type: a default, a preferred low, a
 * preferred high and a hard maximum. FromAggregateDetails dispatches on the RAID type to a
 * per-type table, and only the RAID-DP table consults the ONTAP version. Instances come only from
 * these tables, since both constructors are private and the properties have private setters.
 */
using System;

namespace GaldaLor.Synergy.CommonMath.RAID
{
    public class RAIDBounds
    {
        /// <summary>
        /// Any RAID type other than RAID_0, RAID_4 or RAID_DP throws ArgumentException. The
        /// per-type tables below throw the same exception for drive types they do not list.
        /// </summary>
        public static RAIDBounds FromAggregateDetails(DriveType driveType, RaidType raidType, OntapVersion ontapVersion)
        {
            switch (raidType)
            {
                case RaidType.RAID_0:
                    return GetBoundsForRAID0(driveType);

                case RaidType.RAID_4:
                    return GetBoundsForRAID4(driveType);

                case RaidType.RAID_DP:
                    return GetBoundsForRAIDDP(driveType, ontapVersion);

                default:
                    throw new ArgumentException("unexpected RAID type", "raidType");
            }
        }

        /// <summary>
        /// RAID_0 accepts only LUN drives. The error message names both the expected and the
        /// received drive type.
        /// </summary>
        private static RAIDBounds GetBoundsForRAID0(DriveType driveType)
        {
            switch (driveType)
            {
                case DriveType.LUN:
                    return new RAIDBounds(8, 8, 14, 14);

                default:
                    var message = string.Format("expect {0} drive type for {1}, not {2}", 
                        Enum.GetName(typeof(DriveType), DriveType.LUN),
                        Enum.GetName(typeof(RaidType), RaidType.RAID_0),
                        Enum.GetName(typeof(DriveType), driveType));

                    throw new ArgumentException(message, "driveType");
            }
        }

        private static RAIDBounds GetBoundsForRAID4(DriveType driveType)
        {
            switch (driveType)
            {
                case DriveType.FC_SAS:
                    return new RAIDBounds(8, 8, 8, 14);

                case DriveType.SATA:
                    return new RAIDBounds(7, 7, 7, 7);

                case DriveType.SSD:
                    return new RAIDBounds(8, 8, 8, 14);

                default:
                    var message = string.Format("unexpected drive type {0} for {1}", Enum.GetName(typeof(DriveType), driveType), Enum.GetName(typeof(RaidType), RaidType.RAID_4));

                    throw new ArgumentException(message, "driveType");
            }
        }

        private static RAIDBounds GetBoundsForRAIDDP(DriveType driveType, OntapVersion ontapVersion)
        {
            switch (driveType)
            {
                case DriveType.FC_SAS:
                    return new RAIDBounds(16, 12, 20, 28);

                case DriveType.SATA:
                    // For SATA, both the preferred high bound and the hard maximum rise from 16 to
                    // 20 for versions from 8.0.1 up to, but not including, 10.0. Example: 8.1
                    // gives 20, while 7.3.2 and 10.0 give 16. Both version strings are parsed
                    // again on every call.
                    if (ontapVersion >= (OntapVersion)"8.0.1" && ontapVersion < (OntapVersion)"10.0") return new RAIDBounds(14, 12, 20, 20);
                    return new RAIDBounds(14, 12, 16, 16);

                case DriveType.SSD:
                    return new RAIDBounds(23, 20, 28, 28);

                default:
                    var message = string.Format("unexpected drive type {0} for {1}", Enum.GetName(typeof(DriveType), driveType), Enum.GetName(typeof(RaidType), RaidType.RAID_DP));

                    throw new ArgumentException(message, "driveType");
            }
        }

        private RAIDBounds()
        {
        }

        /// <summary>
        /// Arguments run default, lowest preferred, highest preferred, hard maximum. Every table
        /// entry in this class satisfies lowest at most default, default at most highest, and
        /// highest at most hard maximum. The constructor does not check this.
        /// </summary>
        private RAIDBounds(int defaultSetting, int lowestPreferred, int highestPreferred, int hardMaximum)
        {
            this.DefaultSetting = defaultSetting;
            this.LowestPreferred = lowestPreferred;
            this.HighestPreferred = highestPreferred;
            this.HardMaximum = hardMaximum;
        }

        public int DefaultSetting { get; private set; }

        public int LowestPreferred { get; private set; }

        public int HighestPreferred { get; private set; }

        public int HardMaximum { get; private set; }
    }
}
