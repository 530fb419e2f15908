/*
 * Lists the supported RAID levels with display names, and gives each level's parity drive count
 * and the role names of the first drives in a new group.
 */
using System.ComponentModel;

namespace GaldaLor.Synergy.CommonMath
{
	public enum RaidType
	{
		[Description("RAID4")]
		RAID_4,

		[Description("RAID-DP")]
		RAID_DP,

		[Description("RAID0")]
		// For now we're going to use RAID0 as though it were only an explanation of a LUN
		RAID_0
	}

	public static class ExtendsRaidType
	{
		/// <summary>
		/// Any value outside the three members throws ArgumentException; RAID0 has no parity.
		/// </summary>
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
					throw new System.ArgumentException(Properties.Resources.UnknownRAIDType, "raidType");
			}
		}

		/// <summary>
		/// Parity roles come first, as many as GetParityCountPerGroup gives, followed by one data
		/// role.
		/// </summary>
		public static string[] GetRolesForFirstDrivesOfNewRaidGroup(this RaidType raidType)
		{
			switch (raidType)
			{
				case RaidType.RAID_4:
					return new string[] { "parity", "data" };

				case RaidType.RAID_DP:
					return new string[] { "parity", "dparity", "data" };

				case RaidType.RAID_0:
					return new string[] { "data" };

				default:
					throw new System.ArgumentException(Properties.Resources.UnknownRAIDType, "raidType");
			}
		}
	}
}
