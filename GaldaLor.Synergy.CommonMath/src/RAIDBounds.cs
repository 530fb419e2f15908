/*
 * Maps a RAID level, drive type and OS release to four RAID group sizes: a default, a lowest and
 * highest preferred size, and a hard maximum. One public factory dispatches on RAID level to a
 * per-level table. Instances are built only through the private constructors and are read-only
 * afterwards.
 */
using System;

namespace GaldaLor.Synergy.CommonMath
{
	public class RAIDBounds
	{
		/// <summary>
		/// Any RAID level other than the three handled cases throws ArgumentException; the OS
		/// release matters only for RAID-DP.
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
		/// RAID0 never yields bounds: a LUN drive type throws NotImplementedException, and every
		/// other drive type throws ArgumentException naming LUN as the expected type.
		/// </summary>
		static RAIDBounds GetBoundsForRAID0(DriveType driveType)
		{
			switch (driveType)
			{
				case DriveType.LUN:
					throw new NotImplementedException("we have no idea");

				default:
					var message = string.Format(
						"expect {0} drive type for {1}, not {2}",
						Enum.GetName(typeof(DriveType), DriveType.LUN),
						Enum.GetName(typeof(RaidType), RaidType.RAID_0),
						Enum.GetName(typeof(DriveType), driveType)
						);
					throw new ArgumentException(message, "driveType");
			}
		}

		static RAIDBounds GetBoundsForRAIDDP(DriveType driveType, OntapVersion ontapVersion)
		{
			switch (driveType)
			{
				case DriveType.FC_SAS:
					return new RAIDBounds(
						defaultSetting: 16,
						lowestPreferred: 12,
						highestPreferred: 20,
						hardMaximum: 28
						);

				case DriveType.SATA:
					// The lower bound is inclusive and the upper bound exclusive, so releases from
					// 8.0.1 up to but not including 10.0 allow SATA RAID-DP groups of up to 20
					// drives; all other releases cap them at 16.
					if ((ontapVersion >= (OntapVersion)"8.0.1") && (ontapVersion < (OntapVersion)"10.0"))
					{
						return new RAIDBounds(
							defaultSetting: 14,
							lowestPreferred: 12,
							highestPreferred: 20,
							hardMaximum: 20
							);
					}
					else
					{
						return new RAIDBounds(
							defaultSetting: 14,
							lowestPreferred: 12,
							highestPreferred: 16,
							hardMaximum: 16
						);
					}

				case DriveType.SSD:
					return new RAIDBounds(
						defaultSetting: 23,
						lowestPreferred: 20,
						highestPreferred: 28,
						hardMaximum: 28
						);

				default:
					var message = string.Format(
							"unexpected drive type {0} for {1}",
							Enum.GetName(typeof(DriveType), driveType),
							Enum.GetName(typeof(RaidType), RaidType.RAID_DP)
						);
					throw new ArgumentException(message, "driveType");
			}
		}

		/// <summary>
		/// RAID4 sizes ignore the OS release; SATA is pinned at 7 for every setting, while FC_SAS
		/// and SSD prefer exactly 8 but allow up to 14.
		/// </summary>
		static RAIDBounds GetBoundsForRAID4(DriveType driveType)
		{
			switch (driveType)
			{
				case DriveType.FC_SAS:
					return new RAIDBounds(
						defaultSetting: 8,
						lowestPreferred: 8,
						highestPreferred: 8,
						hardMaximum: 14
						);

				case DriveType.SATA:
					return new RAIDBounds(
						defaultSetting: 7,
						lowestPreferred: 7,
						highestPreferred: 7,
						hardMaximum: 7
						);

				case DriveType.SSD:
					return new RAIDBounds(
						defaultSetting: 8,
						lowestPreferred: 8,
						highestPreferred: 8,
						hardMaximum: 14
						);

				default:
					var message = string.Format(
						"unexpected drive type {0} for {1}",
						Enum.GetName(typeof(DriveType), driveType),
						Enum.GetName(typeof(RaidType), RaidType.RAID_4)
						);
					throw new ArgumentException(message, "driveType");
			}
		}

		RAIDBounds()
		{
		}

		/// <summary>
		/// Values are stored as given, with no check that lowest &lt;= default &lt;= highest &lt;=
		/// maximum; every table above keeps that order.
		/// </summary>
		RAIDBounds(
						int defaultSetting,
						int lowestPreferred,
						int highestPreferred,
						int hardMaximum
					)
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
