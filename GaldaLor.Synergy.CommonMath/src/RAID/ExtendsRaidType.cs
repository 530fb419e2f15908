/*
 * Maps each RAID type to its parity count per group and to the role names of the first drives of a
 * new raid group. Both methods throw ArgumentException for any other value.
 */
using GaldaLor.Synergy.CommonMath.Properties;
using System;

namespace GaldaLor.Synergy.CommonMath.RAID
{
    public static class ExtendsRaidType
    {
        /// <summary>
        /// Determine the number of parity drives per raid group
        /// </summary>
        /// <param name="raidType">the raid type we wish to return the parity count for</param>
        /// <returns>the raid group parity count</returns>
        public static int GetParityCountPerGroup(this RaidType raidType)
        {
            switch (raidType)
            {
                case RaidType.RAID_DP:
                    return 2;
                case RaidType.RAID_4:
                    return 1;
                case RaidType.RAID_0:
                    return 0;
                default:
                    throw new ArgumentException(Resources.UnknownRAIDType, "raidType");
            }
        }

        /// <summary>
        /// Returns the parity roles followed by one data role, so the array length is always
        /// GetParityCountPerGroup plus one: 2 for RAID_4, 3 for RAID_DP, 1 for RAID_0. A new array
        /// is made on each call.
        /// </summary>
        public static string[] GetRolesForFirstDrivesOfNewRaidGroup(this RaidType raidType)
        {
            // RAID_DP has 2 parity drives per raid-group, so the first two drives of the new raid group should have
            // different roles ...
            switch (raidType)
            {
                case RaidType.RAID_4:
                    return new[] { "parity", "data" };
                case RaidType.RAID_DP:
                    return new[] { "parity", "dparity", "data" };
                case RaidType.RAID_0:
                    return new[] { "data" };
                default:
                    throw new ArgumentException(Resources.UnknownRAIDType, "raidType");
            }
        }
    }
}
