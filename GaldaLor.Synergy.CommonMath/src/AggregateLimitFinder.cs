/*
 * Works out the largest and best-practice RAID layouts for one aggregate on a given platform and
 * drive type. The constructor fixes the platform, ONTAP version, drive summary and allowed
 * aggregate and RAID types. Each setter recomputes everything below it in one chain: a RAID type
 * or aggregate type change rebuilds parity, bounds and the drive-count limit. That leads to the
 * largest drive count, which leads to the best-practice group size, which leads to the group,
 * data-drive and deficiency figures. Later steps read properties set by earlier ones, so the order
 * of calls inside the setters matters.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.CommonMath.RAID;
using GaldaLor.Synergy.Core.Interfaces;

namespace GaldaLor.Synergy.CommonMath
{
	[AutoNotifyPropertyChanged]
	public class AggregateLimitFinder
	{
		#region objects and values that can affect result (no knobs or properties)

		/// <summary>
		/// Set once in the constructor and never reassigned.
		/// </summary>
		readonly Data.DM.BoundPlatformOSRow boundPlatform;
		readonly OntapVersion ontapVersion;
		readonly DriveSummary driveSummary;
		readonly AggregateType[] supportedAggregateTypes;
		readonly RaidType[] validRaidTypes;

		#endregion objects and values that can affect result (no knobs or properties)

		AggregateType aggregateType;
		RaidType raidType;
		int raidSize;
		int driveCount;
		/// <summary>
		/// Starts at int.MaxValue so that the policy adds no cap until RaidSizePolicyMaximum is
		/// set.
		/// </summary>
		int raidSizePolicyMaximum;

		public AggregateLimitFinder(Data.DM.BoundPlatformOSRow boundPlatform, DriveSummary driveSummary)
		{
			this.boundPlatform = boundPlatform;
			ontapVersion = boundPlatform.OperatingSystemReleaseRow.GetParsedOntapVersion();
			this.driveSummary = driveSummary;
			// Must be set before SelectedRaidType runs, because RaidSizeMaximum and the
			// feasibility range both read it.
			raidSizePolicyMaximum = int.MaxValue;
			supportedAggregateTypes = boundPlatform.OperatingSystemReleaseRow.GetSupportedAggregateTypes().ToArray();
			// Assigned to the field, not the property, because the property setter would rebuild
			// the limits before any RAID type has been chosen. First throws if the release
			// supports no aggregate types.
			aggregateType = supportedAggregateTypes.First();
			validRaidTypes = driveSummary.DriveType.GetSupportedRaidTypes().ToArray();
			// Setting the property, not the field, runs the whole recalculation chain once, so
			// every output property holds a value when construction ends.
			SelectedRaidType = validRaidTypes.First();
		}

		void ContractInvariantMethod()
		{
		}

		#region knobs and properties

		public IEnumerable<AggregateType> ValidAggregateTypes { get { return supportedAggregateTypes.AsEnumerable(); } }

		[AutoNotifyProperty]
		public AggregateType SelectedAggregateType
		{
			get { return aggregateType; }
			set
			{
				if (! ValidAggregateTypes.Contains(value))
				{
					throw new ArgumentOutOfRangeException("value");
				}

				aggregateType = value;

				// Reapplies the current RAID type because the DriveCountLimit it rebuilds depends
				// on the new aggregateType.
				AdjustHardLimitsToNewRaidType(SelectedRaidType);

				SetDriveCountProperties();
			}
		}

		public IEnumerable<RaidType> ValidRaidTypes { get { return validRaidTypes.AsEnumerable(); } }

		[AutoNotifyProperty, AlsoNotifyForDerivedProperties(@"RaidSizeMaximum")]
		public RaidType SelectedRaidType
		{
			get { return raidType; }
			set
			{
				if (! validRaidTypes.Contains(value))
				{
					throw new ArgumentOutOfRangeException("value");
				}

				AdjustHardLimitsToNewRaidType(value);

				SetDriveCountProperties();
			}
		}

		[AutoNotifyProperty]
		public int LargestDeficiencyFreeDriveCount { get; private set; }

		void SetDriveCountProperties()
		{
			// LargestPossibleDriveCount must be set first, because the SelectedDriveCount setter
			// rejects values above it.
			LargestPossibleDriveCount = DetermineLargestPossibleDriveCount();
			LargestDeficiencyFreeDriveCount = DeterminesLargestDriveCountWithBestPracticeBalance.Given(LargestPossibleDriveCount, raidType, RAIDBounds, RaidSizePolicyMaximum);
			SelectedDriveCount = LargestPossibleDriveCount;
		}

		int DetermineBestPracticeRaidSize(int driveCount)
		{
			// If all drives fit in one preferred-size group, one group of all of them is best
			// practice. For example, 14 drives with HighestPreferred 16 gives 14.
			if (driveCount <= RAIDBounds.HighestPreferred && driveCount <= RaidSizePolicyMaximum)
			{
				return driveCount;
			}

			if (RaidSizeMaximumByAggregateSizeLimit < RAIDBounds.HighestPreferred && RaidSizeMaximumByAggregateSizeLimit <= RaidSizePolicyMaximum)
			{
				return RaidSizeMaximumByAggregateSizeLimit;
			}

			return DeterminesBestPracticeRaidSize.Given(driveCount, SelectedRaidType, RAIDBounds, RaidSizePolicyMaximum);
		}

		int DetermineLargestPossibleDriveCount()
		{
			// When the limit already counts parity drives, the limit itself is the largest count.
			if (DriveCountLimit.LimitType == AggregateLimitType.ByDataAndParityDrives)
			{
				return DriveCountLimit.DriveCount;
			}

			// if the limit if hit before we have two raid groups, which is unlikely, we have to special case
			if (RaidSizeMaximumByAggregateSizeLimit < RAIDBounds.HighestPreferred)
			{
				return RaidSizeMaximumByAggregateSizeLimit;
			}

			// Every feasible group size gives a pair of group count and drive count. The pairs
			// with the fewest groups are kept, and the most drives among them is returned. First
			// throws if no size passes the filter.
			return DetermineRaidSizeFeasibilityRange()
				.Select(DetermineGroupCountAndLargestPossibleDriveCountGivenRaidGroupSize)
					.GroupBy(groupCountAndDriveCount => groupCountAndDriveCount.Item1)
						.OrderBy(group => group.Key)
							.First()
								.Select(group => group.Item2)
									.Max();
		}

		IEnumerable<int> DetermineRaidSizeFeasibilityRange()
		{
			// Takes sizes from RaidSizeMinimum to HardMaximum inclusive (for example 3..28 is 26
			// values), then keeps only those inside the preferred band and under both caps.
			return Enumerable.Range(RaidSizeMinimum, RAIDBounds.HardMaximum - RaidSizeMinimum + 1)
				.Where(
					size => size >= RAIDBounds.LowestPreferred
						&& size <= RAIDBounds.HighestPreferred
						&& size <= RaidSizePolicyMaximum
						&& ! (size > RaidSizeMaximumByAggregateSizeLimit)
				);
		}

		public Tuple<int, int> DetermineGroupCountAndLargestPossibleDriveCountGivenRaidGroupSize(int raidSize)
		{
			var driveCount = DriveCountLimit.DriveCount;
			var remainder = 0;
			var raidGroupCount = 0;

			// The size must leave at least one data drive and stay within the hardware maximum.
			if (raidSize < RaidSizeMinimum || raidSize > RAIDBounds.HardMaximum)
			{
				throw new ArgumentOutOfRangeException("raidSize");
			}

			switch (DriveCountLimit.LimitType)
			{
				case AggregateLimitType.ByDataAndParityDrives:
					raidGroupCount = Math.DivRem(driveCount, raidSize, out remainder);

					// A remainder too small to form a valid group is dropped. For example, limit
					// 98, size 16, parity 2 gives 6 rem 2, and 2 is below the minimum of 3, so the
					// result is (6, 96). With limit 100 the remainder 4 is kept, giving (7, 100).
					if (remainder < RaidSizeMinimum)
					{
						remainder = 0;
					}

					return new Tuple<int, int>(raidGroupCount + (remainder > 0 ? 1 : 0), (raidGroupCount * raidSize) + remainder);

				case AggregateLimitType.ByDataDrives:
					// Divides by data drives per group. For example, 20 data drives at size 14
					// with parity 2 gives 20/12 = 1 rem 8. That yields (2, 14 + 8 + 2 = 24): the
					// partial group gets its own parity.
					raidGroupCount = Math.DivRem(driveCount, raidSize - ParityCountPerRaidGroup, out remainder);

					if (remainder == 0)
					{
						return new Tuple<int, int>(raidGroupCount, (raidGroupCount * raidSize));
					}

					return new Tuple<int, int>(raidGroupCount + 1, (raidGroupCount * raidSize) + remainder + ParityCountPerRaidGroup);

				default:
					throw new NotImplementedException("unknown AggregateLimitType");
			}
		}

		/// <summary>
		/// Uses decimal ceiling division so that a partial group still counts as a group.
		/// </summary>
		static int DetermineRaidGroupCountByAggregateDriveCountLimitAndRaidSize(DeterminesAggregateDriveCountLimitByPlatformAndDrive driveCountLimit, int raidSize, int parityCount)
		{
			switch (driveCountLimit.LimitType)
			{
				case AggregateLimitType.ByDataAndParityDrives:
					return (int)Math.Ceiling(driveCountLimit.DriveCount / (decimal)raidSize);

				case AggregateLimitType.ByDataDrives:
					// For example, 20 data drives at size 12 with parity 2 gives ceil(20/10) = 2.
					return (int)Math.Ceiling(driveCountLimit.DriveCount / (decimal)(raidSize - parityCount));

				default:
					throw new NotImplementedException("raidType");
			}
		}

		[AutoNotifyProperty]
		public RAIDBounds RAIDBounds { get; private set; }

		void AdjustHardLimitsToNewRaidType(RaidType raidType)
		{
			this.raidType = raidType;
			ParityCountPerRaidGroup = raidType.GetParityCountPerGroup();
			RaidSizeMinimum = ParityCountPerRaidGroup + 1;
			SmallestPossibleDriveCount = RaidSizeMinimum;
			// RAIDBounds and DriveCountLimit must both be set before SelectedRaidSize, because its
			// range check reads RaidSizeMaximum, which reads both.
			RAIDBounds = driveSummary.DriveType.GetRAIDBounds(this.raidType, (OntapVersion)boundPlatform.OperatingSystemReleaseRow);
			DriveCountLimit = new DeterminesAggregateDriveCountLimitByPlatformAndDrive(boundPlatform, driveSummary, aggregateType);

			// The figures this step leaves are recomputed by the SetDriveCountProperties call that
			// follows in both setters.
			SelectedRaidSize = RaidSizeMinimum;
		}

		[AutoNotifyProperty, AlsoNotifyForDerivedProperties(@"RaidSizeMaximum", "RaidSizeMaximumByAggregateSizeLimit")]
		public DeterminesAggregateDriveCountLimitByPlatformAndDrive DriveCountLimit { get; private set; }

		[AutoNotifyProperty]
		public int ParityCountPerRaidGroup { get; private set; }

		[AutoNotifyProperty]
		public int RaidSizeMinimum { get; private set; }

		[AutoNotifyProperty, AlsoNotifyForDerivedProperties(@"RaidMaximum")]
		public int RaidSizePolicyMaximum
		{
			get { return raidSizePolicyMaximum; }
			set
			{
				raidSizePolicyMaximum = value;
				// Clamps the field directly, bypassing the SelectedRaidSize range check. It
				// refreshes only the deficiency figures, not the drive counts.
				raidSize = Math.Min(raidSize, value);

				AdjustDeficiencies();
			}
		}

		[AutoNotifyProperty]
		public int RaidSizeBestPractice { get; private set; }

		[AutoNotifyProperty, AlsoNotifyForDerivedProperties("LargestPossibleDriveCount")]
		public int SelectedRaidSize
		{
			get { return raidSize; }
			set
			{
				// I think this will be an issue if supported sizes are not contigguous
				if (value < RaidSizeMinimum || value > RaidSizeMaximum)
				{
					throw new ArgumentOutOfRangeException("value");
				}

				raidSize = value;

				AdjustDeficiencies();
			}
		}

		[AutoNotifyProperty]
		public int RaidGroupsAtSelectedRaidSize { get; private set; }

		[AutoNotifyProperty]
		public int DataDrivesAtSelectedRaidSize { get; private set; }

		void AdjustDeficiencies()
		{
			var roundingDetail = new RaidGroupRoundingDetail(driveCount, raidSize, ParityCountPerRaidGroup);

			DeficienciesAtSelectedRaidSize = roundingDetail.Deficiencies;
			RaidGroupsAtSelectedRaidSize = roundingDetail.RaidGroups;
			// Data drives are the selected count less one parity set per group. For example, 24
			// drives in 2 groups with parity 2 gives 20.
			DataDrivesAtSelectedRaidSize = driveCount - (roundingDetail.ParityPerGroup * roundingDetail.RaidGroups);
		}

		[AutoNotifyProperty]
		public int DeficienciesAtSelectedRaidSize { get; private set; }
	
		public int SelectAsCloseAsPossibleToThisDataDriveCount(int dataDriveCountTarget)
		{
			// Each assignment to SelectedDriveCount recomputes the best-practice size and the
			// data-drive count read below.
			SelectedDriveCount = LargestPossibleDriveCount;

			// we check for not more before decrementing because some aggregate / platform combos
			// don't require all drives be assigned (only some unsharedd may not make the cut)
			if (DataDrivesAtSelectedRaidSize > dataDriveCountTarget)
			{
				// Walks down one drive at a time until the data-drive count equals the target. The
				// first count that undershoots is undone, which leaves the smallest count still
				// above the target. Going below SmallestPossibleDriveCount throws from the setter.
				do
				{
					--SelectedDriveCount;

					if (DataDrivesAtSelectedRaidSize < dataDriveCountTarget)
					{
						// this is the first one that allowed us to drop below target, so done
						++SelectedDriveCount;

						break;
					}
				}
				while(DataDrivesAtSelectedRaidSize != dataDriveCountTarget);
			}

			return SelectedDriveCount;
		}

		// no AutoNotifyProperty
		public int RaidSizeMaximumByAggregateSizeLimit
		{
			get
			{
				switch (DriveCountLimit.LimitType)
				{
					case AggregateLimitType.ByDataAndParityDrives:
						return DriveCountLimit.DriveCount;

					case AggregateLimitType.ByDataDrives:
						// A single group could hold the whole data-drive limit plus its own
						// parity. For example, limit 20 and parity 2 gives 22.
						return DriveCountLimit.DriveCount + ParityCountPerRaidGroup;

					default:
						throw new NotImplementedException("unknown AggregateLimitType");
				}
			}
		}

		// no AutoNotifyProperty
		public int RaidSizeMaximum
		{
			get
			{
				// For example, aggregate limit 22, HardMaximum 28 and policy 16 gives 16.
				var max = Math.Min(RaidSizeMaximumByAggregateSizeLimit, RAIDBounds.HardMaximum);
				return Math.Min(RaidSizePolicyMaximum, max);
			}
		}

		[AutoNotifyProperty]
		public int SmallestPossibleDriveCount { get; private set; }

		[AutoNotifyProperty]
		public int LargestPossibleDriveCount { get; private set; }

		[AutoNotifyProperty]
		public int SelectedDriveCount
		{
			get { return driveCount; }
			set
			{
				if (value < SmallestPossibleDriveCount || value > LargestPossibleDriveCount)
				{
					throw new ArgumentOutOfRangeException("value");
				}

				driveCount = value;

				// The best-practice size becomes the selected size, which then passes the
				// RaidSizeMaximum range check and recomputes deficiencies for this drive count.
				RaidSizeBestPractice = DetermineBestPracticeRaidSize(value);

				SelectedRaidSize = RaidSizeBestPractice;
			}
		}

		#endregion knobs and properties
	}
}
