/*
 * Estimates RAID sizing from per-drive yield, which subtracts a fixed overhead and then keeps 0.9
 * of the rest. From that yield it derives the fewest data and parity drives for a capacity need,
 * the largest group an aggregate limit allows, and the capacity of an aggregate of a given size.
 * The OS release's aggregate limit type decides whether the group cap counts data drives only or
 * all drives, and each limit method throws for the other type.
 */
using System;
using GaldaLor.Synergy.CommonMath.Units;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.CommonMath
{
	/// <summary>
	/// Result of the drive-count estimates; the constructor leaves PolicyBasedSpareCount at zero,
	/// and both producers here also set it to zero explicitly.
	/// </summary>
	public class DriveCountSummary
	{
		public DriveCountSummary(int dataDriveCount, int parityDriveCount)
		{
			this.DataDriveCount = dataDriveCount;
			this.ParityDriveCount = parityDriveCount;
		}

		public int DataDriveCount { get; set; }
		public int ParityDriveCount { get; set; }
		public int PolicyBasedSpareCount { get; set; }
	}

	public class AggregateDriveCountAndCapacitySummary
	{
		public DriveCountSummary DriveCountSummary { get; set; }
		public GiB AggregateSize { get; set; }
		public GiB SnapReserveSize { get; set; }
	}


	public static class PerformsRAIDCalculations
	{
		#region Public Methods
		/// <summary>
		/// Drives over 2000 in raw marketing capacity get 11 whatever their type's default; the
		/// bounds lookup runs first, so a type with no RAID-DP bounds throws even then.
		/// </summary>
		public static int DefaultDoubleParityRaidGroupSizePerExpectedDisk(
			DriveSummary driveSummary,
			OntapVersion ontapVersion)
		{
			var expectedCapacity = (decimal)driveSummary.RawMarketingCapacity;

			var raidBoundaries = driveSummary.DriveType.GetRAIDBounds(RaidType.RAID_DP, ontapVersion);

			if (expectedCapacity > (decimal)2000)
			{
				return 11;
			}

			return raidBoundaries.DefaultSetting;
		}
		/// <summary>
		/// For RAID4, a raw capacity over 2000 throws NotImplementedException and a platform named
		/// FAS250 gets 7; the bounds lookup can throw before either check.
		/// </summary>
		public static int DefaultSingleParityRaidGroupSizePerExpectedDisk(
			DriveSummary driveSummary,
			PlatformModelRow platformModel, 
			OntapVersion ontapVersion)
		{
			var expectedCapacity = (decimal)driveSummary.RawMarketingCapacity;

			var raidBoundaries = driveSummary.DriveType.GetRAIDBounds(RaidType.RAID_4, ontapVersion);

			if (expectedCapacity > (decimal)2000)
			{
				throw new NotImplementedException();
			}

			if (platformModel.Name == "FAS250")
			{
				return 7;
			}

			return raidBoundaries.DefaultSetting;
		}

		public static DriveCountSummary FewestLiveDrivesSatisfyingCapacityRequirementWithRaidDP(
			DriveSummary driveSummary, 
			GiB totalNeeded, 
			BoundPlatformOSRow boundModel, 
			int minimumRaidGroupCount = 1)
		{
			return FewestLiveDrivesSatisfyingCapacityRequirementBasedOnRaidType(driveSummary, totalNeeded, boundModel, RaidType.RAID_DP, minimumRaidGroupCount);
		}

		public static DriveCountSummary FewestLiveDrivesSatisfyingCapacityRequirementWithRaid4(
			DriveSummary driveSummary, 
			GiB totalNeeded,
			BoundPlatformOSRow boundModel, 
			int minimumRaidGroupCount = 1)
		{
			return FewestLiveDrivesSatisfyingCapacityRequirementBasedOnRaidType(driveSummary, totalNeeded, boundModel, RaidType.RAID_4, minimumRaidGroupCount);
		}

		/// <summary>
		/// E.g. 1000 GiB needed at 400 GiB per drive is ceil(2.5)=3 data drives; under RAID-DP with
		/// an effective size of 16, that is ceil(3/14)=1 group and 2 parity drives.
		/// </summary>
		static DriveCountSummary FewestLiveDrivesSatisfyingCapacityRequirementBasedOnRaidType(
			DriveSummary driveSummary, 
			GiB totalNeeded,
			BoundPlatformOSRow boundModel, 
			RaidType raidType, 
			int minimumRaidGroupCount = 1)
		{
			var parityCountPerGroup = raidType.GetParityCountPerGroup();
			GiB postOverheadsCapacityPerDrive = PerDiskYieldAfterOverheads(driveSummary.RightSizedCapacity);


			var initialDataDriveCount = (int)Math.Ceiling(
				(decimal)totalNeeded /
				(decimal)postOverheadsCapacityPerDrive
				);

			// This keeps at least one data drive per required group, so a zero need still returns
			// minimumRaidGroupCount data drives.
			initialDataDriveCount = Math.Max(initialDataDriveCount, minimumRaidGroupCount);

			// Calculate the maximum size of RAID groups according to the rules of this disk on this software release.
			var aggregateBoundsCalculations = MaximumRaidSizeForThisDiskOnThisBoundModel(driveSummary, boundModel, raidType);
			var defaultAggregateMaximum = driveSummary.DriveType.GetRAIDBounds(raidType, (OntapVersion)boundModel.OperatingSystemReleaseRow).DefaultSetting;
			// The group size used is the smaller of the drive type's default and the
			// aggregate-derived maximum, so a tight aggregate limit shrinks groups below the
			// default.
			var effectiveRaidSize = Math.Min(defaultAggregateMaximum, aggregateBoundsCalculations);

			// Calculate actual RAID groups based on needed minimums and ideal maximums.
			var raidGroupCount = (int)Math.Ceiling((decimal)initialDataDriveCount / (effectiveRaidSize - parityCountPerGroup));
			var raidGroupCountAdjustedByMinimum = Math.Max(raidGroupCount, minimumRaidGroupCount);

			var parityDriveCount = raidGroupCountAdjustedByMinimum * parityCountPerGroup;

			// With this resource, we don't round up the count of disks to optimum ratio.

			return new DriveCountSummary(initialDataDriveCount, parityDriveCount){PolicyBasedSpareCount = 0};
		}

		[Obsolete("Call MaximumRaidSizeForThisDiskOnThisBoundModel with fdsd.DriveCapacitySummary and RaidType.RAID_DP")]
		public static int MaximumRaidDPSizeForThisDiskOnThisBoundModel(
			FuzzyDriveSizingDetails driveSizingDetails,
											BoundPlatformOSRow boundModel)
		{
			return MaximumRaidSizeForThisDiskOnThisBoundModel(driveSizingDetails.DriveCapacitySummary, boundModel, RaidType.RAID_DP);
		}

		[Obsolete("Call MaximumRaidSizeForThisDiskOnThisBoundModel with fdsd.DriveCapacitySummary and raidType")]
		static int MaximumRaidSizeForThisDiskOnThisBoundModel(
			FuzzyDriveSizingDetails driveSizingDetails,
			BoundPlatformOSRow boundModel,
			RaidType raidType)
		{
			return MaximumRaidSizeForThisDiskOnThisBoundModel(driveSizingDetails.DriveCapacitySummary, boundModel, raidType);
		}

		/// <summary>
		/// Under a data-drive limit, the largest group is that limit plus one group's parity; e.g.
		/// 16 data drives under RAID-DP gives 18. Otherwise it is the total drive limit.
		/// </summary>
		public static int MaximumRaidSizeForThisDiskOnThisBoundModel(
			DriveSummary capacitySummary,
			BoundPlatformOSRow boundModel,
			RaidType raidType)
		{
			if (boundModel.OperatingSystemReleaseRow.GetParsedOntapVersion().GetAggregateLimitType() == AggregateLimitType.ByDataDrives)
			{
				var maximumDataDrives = boundModel.GetMaxDataDrivesInAggregate(capacitySummary);
				var parity = raidType.GetParityCountPerGroup();
				return parity + maximumDataDrives;
			}
			else
			{
				return boundModel.GetMaxDrivesInAggregate(capacitySummary);
			}
		}

		/// <summary>
		/// Matches release strings by prefix, so any version starting with 7.3 or 8 counts,
		/// including every 8.x release.
		/// </summary>
		[Obsolete("Use GetAggregateLimitType extension method on the OntapVersion")]
		public static bool EnforcesAggregateLimitsByDataDiskPreWaflYield(
			this BoundPlatformOSRow boundModel)
		{
			return boundModel.OperatingSystemReleaseRow.Version.StartsWith("7.3") || 
							boundModel.OperatingSystemReleaseRow.Version.StartsWith("8");
		}

		/// <summary>
		/// Floors 16384 over the per-drive yield after fixed overheads only, without the 0.9
		/// factor; a yield of 1000 gives floor(16.384)=16 data drives. Releases limited by data and
		/// parity drives throw here.
		/// </summary>
		public static int GetMaxDataDrivesInAggregate(
			this BoundPlatformOSRow boundModel,
			DriveSummary capacitySummary)
		{
			if (boundModel.OperatingSystemReleaseRow.GetParsedOntapVersion().GetAggregateLimitType() == AggregateLimitType.ByDataAndParityDrives)
			{
				throw new ArgumentOutOfRangeException("boundModel");
			}

			decimal MAX_AGGR_SIZE = 16384;

			return (int)Math.Floor(MAX_AGGR_SIZE/(decimal)PerDiskYieldAfterFixedOverheads(capacitySummary.RightSizedCapacity));
		}

		/// <summary>
		/// Counterpart for releases limited by total drives: it divides by the drive's
		/// HighPhysCapacity instead of its yield, and throws for releases limited by data drives.
		/// </summary>
		public static int GetMaxDrivesInAggregate(
			this BoundPlatformOSRow boundModel,
			DriveSummary capacitySummary)
		{
			if (boundModel.OperatingSystemReleaseRow.GetParsedOntapVersion().GetAggregateLimitType() == AggregateLimitType.ByDataDrives)
			{
				throw new ArgumentOutOfRangeException("boundModel");
			}

			decimal MAX_AGGR_SIZE = 16384;

			return (int)Math.Floor(MAX_AGGR_SIZE / (decimal)capacitySummary.HighPhysCapacity);
		}


		/// <summary>
		/// Converts to MiB, subtracts a flat 20.5 MiB per drive, then converts back, so the result
		/// is rightSizedCapacity less that fixed overhead.
		/// </summary>
		public static GiB PerDiskYieldAfterFixedOverheads(GiB rightSizedCapacity)
		{
			MiB totalFixedOverheadsMiB = (MiB)20.5m;

			return (GiB)((MiB)rightSizedCapacity - totalFixedOverheadsMiB);
		}

		/// <summary>
		/// Applies the fixed overhead first and then keeps 90 percent, so a drive yielding 100 GiB
		/// after the fixed overhead ends at 90 GiB.
		/// </summary>
		public static GiB PerDiskYieldAfterOverheads(GiB rightSizedCapacity)
		{
			Proportion totalPercentageOverheads = (Proportion)0.9m;

			return PerDiskYieldAfterFixedOverheads(rightSizedCapacity) * (decimal)totalPercentageOverheads;
		}

		[Obsolete("Call with fuzzyDriveSizingDetails.rightSizedCapacity.")]
		public static GiB PerDiskYieldAfterFixedOverheads(FuzzyDriveSizingDetails driveSizingDetails)
		{
			return PerDiskYieldAfterFixedOverheads(driveSizingDetails.RightSizedCapacity);
		}

		[Obsolete("Call with fuzzyDriveSizingDetails.rightSizedCapacity.")]
		public static GiB PerDiskYieldAfterOverheads(FuzzyDriveSizingDetails driveSizingDetails)
		{
			Proportion totalPercentageOverheads = (Proportion)0.9m;

			return PerDiskYieldAfterFixedOverheads(driveSizingDetails) * (decimal)totalPercentageOverheads;
		}

		public static int MinDoubleParityRaidGroupSizePerExpectedDisk()
		{
			return 3;
		}

		public static int MinSingleParityRaidGroupSizePerExpectedDisk(FuzzyDriveSizingDetails driveSizingDetails, PlatformModelRow platformModel)
		{
			return 2;
		}

		[Obsolete("Use GetParityDriveCount extension method on RaidTypeClass.")]
		public static int GetParityDrivePerRaidGroup(RaidType raidtype)
		{
			return raidtype.GetParityCountPerGroup();
		}
		#endregion Public Methods


		[Obsolete("Use GetAggregateCapacityEstimate(x.DriveCapacitySummary, ...) instead.")]
		public static AggregateDriveCountAndCapacitySummary GetAggregateCapacity(
			FuzzyDriveSizingDetails driveSizingDetails, 
			RaidType raidType,
			int raidSize,
			int totalDrives, 
			Proportion snapReserved,
			bool isSyncMirrored)
		{
			return GetAggregateCapacityEstimate(driveSizingDetails.DriveCapacitySummary, raidType, raidSize, totalDrives, snapReserved, isSyncMirrored);
		}

		/// <summary>
		/// Data drives are the total less one parity set per group, and aggregate size is data
		/// drives times per-drive yield; a remainder of at least parity+1 forms one extra group.
		/// E.g. 40 drives, size 16, RAID-DP: remainder 8 makes 3 groups, 6 parity and 34 data
		/// drives.
		/// </summary>
		public static AggregateDriveCountAndCapacitySummary GetAggregateCapacityEstimate(
			DriveSummary driveCapacitySummary,
			RaidType raidType,
			int raidSize,
			int totalDrives,
			Proportion snapReserved,
			bool isSyncMirrored)
		{
			// An odd total throws; otherwise the total is halved, so every figure below, drive
			// counts included, covers one mirrored half.
			if ( isSyncMirrored)
			{
				if(0 != totalDrives % 2)
				{
					throw new ArgumentException("Invalid Value. totalDrives has be even number if SyncMirrored is enabled.");
				}
				totalDrives = totalDrives/2;
			}

			var parity = raidType.GetParityCountPerGroup();

			var minimumNumberOfDrives = parity + 1;
			// A group needs at least one data drive beyond its parity, so RAID0 needs only one
			// drive.
			if ( raidSize<minimumNumberOfDrives || totalDrives<minimumNumberOfDrives)
			{
				throw new ArgumentException("Invalid Value. totalDrives is smaller than minimum RaidGroup size.");
			}

			// A partial last group smaller than parity+1 is rejected rather than absorbed; e.g. 34
			// drives at size 16 under RAID-DP leaves 2 and throws.
			if ( 0!=totalDrives % raidSize && totalDrives % raidSize<minimumNumberOfDrives)
			{
				throw new ArgumentException("Invalid Value. The last raidgroup size is smaller than minimum RaidGroup size.");
			}

			var usableSizePerDisk = PerDiskYieldAfterOverheads(driveCapacitySummary.RightSizedCapacity);
			var raidGroupCount = totalDrives / raidSize;
			if(0 != totalDrives % raidSize && totalDrives % raidSize >= minimumNumberOfDrives)
			{
				raidGroupCount+=1;
			}

			var parityDriveNumber = raidGroupCount * parity;

			var driveCountSummary = new DriveCountSummary(totalDrives - parityDriveNumber, parityDriveNumber){PolicyBasedSpareCount = 0};

			var result = new AggregateDriveCountAndCapacitySummary()
			{
				DriveCountSummary = driveCountSummary,
				AggregateSize = (GiB)(decimal)(totalDrives - parityDriveNumber) * usableSizePerDisk.Value
			};
			// Snapshot reserve is the aggregate size times snapReserved, e.g. 0.2 of 3400 GiB
			// gives 680 GiB; AggregateSize itself is not reduced by it.
			result.SnapReserveSize = result.AggregateSize * (decimal) snapReserved;
			return result;
		}
	}
}
