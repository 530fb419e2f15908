/*
 * Splits a drive count into RAID groups of a given size and records whether leftover drives stay
 * outside every group or form one more, partly filled group.
 */
using System;

namespace GaldaLor.Synergy.CommonMath
{
	public class RaidGroupRoundingDetail
	{
		public RaidGroupRoundingDetail(int driveCount, int raidSize, int parityPerGroup)
		{
			int drivesNotIncludedInAnyRAIDGroup;
			var raidGroups = Math.DivRem(driveCount, raidSize, out drivesNotIncludedInAnyRAIDGroup);

			// A remainder no larger than the parity count could hold no data, so it stays
			// unplaced; e.g. size 16 with parity 2: 34 drives gives 2 groups and 2 left out, while
			// 40 gives 3 groups with 16-2-8=6 Deficiencies.
			if (drivesNotIncludedInAnyRAIDGroup <= parityPerGroup)
			{
				this.DrivesNotIncluded = drivesNotIncludedInAnyRAIDGroup;
				drivesNotIncludedInAnyRAIDGroup = 0;
			}
			else
			{
				this.DrivesNotIncluded = 0;
			}

			if (drivesNotIncludedInAnyRAIDGroup > 0)
			{
				this.RaidGroups = raidGroups + 1;
				this.Deficiencies = raidSize - parityPerGroup - drivesNotIncludedInAnyRAIDGroup;
			}
			else
			{
				this.RaidGroups = raidGroups;
				this.Deficiencies = 0;
			}

			this.RaidSize = raidSize;
			this.DriveCount = driveCount;
		}

		public int RaidSize { get; private set; }

		public int DriveCount { get; private set; }

		public int RaidGroups { get; private set; }

		public int Deficiencies { get; private set; }

		public int DrivesNotIncluded { get; private set; }
	}
}
