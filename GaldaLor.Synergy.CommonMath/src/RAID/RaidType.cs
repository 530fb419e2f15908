/*
 * Lists the RAID protection types, each with a Description attribute holding its display name.
 */
using System.ComponentModel;

namespace GaldaLor.Synergy.CommonMath.RAID
{
    public enum RaidType
    {
        [Description("RAID4")]
        RAID_4,

        [Description("RAID-DP")]
        RAID_DP,

        [Description("RAID0")]
        RAID_0,

        // Other names callers use for the same types.
        Raid4 = RAID_4, RaidDP = RAID_DP, RaidDp = RAID_DP, Raid0 = RAID_0
    }
}
