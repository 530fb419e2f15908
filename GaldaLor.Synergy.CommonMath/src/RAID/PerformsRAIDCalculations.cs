/*
 * Works out RAID group sizes, drive counts and aggregate capacities from a drive's right-sized
 * capacity and the platform's OS release. Per-disk yield is the right-sized capacity less a fixed
 * 20.5 MiB, then cut to 90 percent, and every drive-count and capacity figure is built on that
 * yield. GetDetailsOfAggregatesRequiredToSatisfyCapacityRequirement produces aggregates one at a
 * time by steering a stateful AggregateLimitFinder until the capacity is covered, and
 * FewestLiveDrivesSatisfyingCapacityRequirementBasedOnRaidType sums them. The aggregate limit type
 * parsed from the OS release decides whether the per-aggregate ceiling counts data drives only or
 * all drives. The Obsolete members only forward to the newer overloads.
 */
using System;
using System.Collections.Generic;
using System.Linq;

using GaldaLor.Synergy.CommonMath.Units;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.CommonMath.RAID
{
	public static class PerformsRAIDCalculations
	{
		[Obsolete("Call FewestLiveDrivesSatisfyingCapacityRequirementBasedOnRaidType")]
		public static DriveCountSummary FewestLiveDrivesSatisfyingCapacityRequirementWithRaidDP(DriveSummary driveSummary, GiB totalNeeded, BoundPlatformOSRow boundModel, int minimumRaidGroupCount = 1 )
		{
			return FewestLiveDrivesSatisfyingCapacityRequirementBasedOnRaidType( driveSummary, totalNeeded, boundModel, RaidType.RAID_DP, minimumRaidGroupCount );
		}

		[Obsolete( "Call FewestLiveDrivesSatisfyingCapacityRequirementBasedOnRaidType" )]
		public static DriveCountSummary FewestLiveDrivesSatisfyingCapacityRequirementWithRaid4( DriveSummary driveSummary, GiB totalNeeded, BoundPlatformOSRow boundModel, int minimumRaidGroupCount = 1 )
		{
			return FewestLiveDrivesSatisfyingCapacityRequirementBasedOnRaidType(driveSummary, totalNeeded, boundModel, RaidType.RAID_4, minimumRaidGroupCount);
		}

		/// <summary>
		/// Unwraps the DriveCapacitySummary and asks for the maximum with RAID_DP fixed.
		/// </summary>
		[Obsolete( "Call MaximumRaidSizeForThisDiskOnThisBoundModel with fdsd.DriveCapacitySummary and RaidType.RAID_DP" )]
		public static int MaximumRaidDPSizeForThisDiskOnThisBoundModel( FuzzyDriveSizingDetails driveSizingDetails, BoundPlatformOSRow boundModel )
		{
			return MaximumRaidSizeForThisDiskOnThisBoundModel( driveSizingDetails.DriveCapacitySummary, boundModel, RaidType.RAID_DP );
		}

		[Obsolete( "Call MaximumRaidSizeForThisDiskOnThisBoundModel with fdsd.DriveCapacitySummary and raidType" )]
		private static int MaximumRaidSizeForThisDiskOnThisBoundModel(FuzzyDriveSizingDetails driveSizingDetails, BoundPlatformOSRow boundModel, RaidType raidType)
		{
			return MaximumRaidSizeForThisDiskOnThisBoundModel( driveSizingDetails.DriveCapacitySummary, boundModel, raidType );
		}

		[Obsolete( "Use GetAggregateLimitType extension method on the OntapVersion" )]
		public static bool EnforcesAggregateLimitsByDataDiskPreWaflYield(this BoundPlatformOSRow boundModel)
		{
			return boundModel.OperatingSystemReleaseRow.Version.StartsWith("7.3") ||
				   boundModel.OperatingSystemReleaseRow.Version.StartsWith("8");
		}

		[Obsolete( "Call with fuzzyDriveSizingDetails.rightSizedCapacity." )]
		public static GiB PerDiskYieldAfterFixedOverheads(FuzzyDriveSizingDetails driveSizingDetails)
		{
			return PerDiskYieldAfterFixedOverheads( driveSizingDetails.RightSizedCapacity );
		}

		[Obsolete( "Call with fuzzyDriveSizingDetails.rightSizedCapacity." )]
		public static GiB PerDiskYieldAfterOverheads(FuzzyDriveSizingDetails driveSizingDetails)
		{
			// Applies the same 90 percent reduction as the GiB overload below to the yield after
			// fixed overheads.
			Proportion overheadReserved = (Proportion)0.90M;
			return PerDiskYieldAfterFixedOverheads( driveSizingDetails ) * (decimal)overheadReserved;
		}

		[Obsolete("Use GetParityDriveCount extension method on RaidTypeClass.")]
		public static int GetParityDrivePerRaidGroup( RaidType raidtype )
		{
			return raidtype.GetParityCountPerGroup();
		}

		[Obsolete( "Use GetAggregateCapacityEstimate(x.DriveCapacitySummary, ...) instead." )]
		public static AggregateDriveCountAndCapacitySummary GetAggregateCapacity(FuzzyDriveSizingDetails driveSizingDetails, RaidType raidType,
																							int raidSize, int totalDrives, Proportion snapReserved, bool isSyncMirrored)
		{
			return GetAggregateCapacityEstimate( driveSizingDetails.DriveCapacitySummary, raidType, raidSize, totalDrives, snapReserved, isSyncMirrored );
		}

		public static int DefaultDoubleParityRaidGroupSizePerExpectedDisk(DriveSummary driveSummary, OntapVersion ontapVersion)
		{
			decimal RawMarketingCapacityAsDecimal = (decimal)driveSummary.RawMarketingCapacity;
			var raidTypeBound = driveSummary.DriveType.GetRAIDBounds( RaidType.RAID_DP, ontapVersion );

			// Drives above 2000 in raw marketing capacity get a fixed RAID_DP group size of 11
			// instead of the drive type's default, even though the bounds were already looked up.
			if (RawMarketingCapacityAsDecimal > 2000)
				return 11;
			return raidTypeBound.DefaultSetting;
		}

		public static int DefaultSingleParityRaidGroupSizePerExpectedDisk(DriveSummary driveSummary, PlatformModelRow platformModel, OntapVersion ontapVersion)
		{
			decimal RawMarketingCapacityAsDecimal = (decimal)driveSummary.RawMarketingCapacity;
			var raidTypeBound = driveSummary.DriveType.GetRAIDBounds( RaidType.RAID_4, ontapVersion );


			if ( RawMarketingCapacityAsDecimal > 2000 )
				throw new NotImplementedException();
			// One platform name, matched exactly, gets a group size of 7; every other platform
			// takes the RAID_4 default from the drive type's bounds.
			if (platformModel.Name =="FAS250")
				return 7;
			return raidTypeBound.DefaultSetting;
		}

		public static DriveCountSummary FewestLiveDrivesSatisfyingCapacityRequirementBasedOnRaidType( DriveSummary driveSummary, GiB totalNeeded, BoundPlatformOSRow boundModel, RaidType raidType, int minimumRaidGroupCount = 1)
		{
			// Enforcing positivity here since unit tests occasionally pass 0. Currently this is allowed and returns 0 drives, but that can lead to strange behavior in the UI.
			totalNeeded = (GiB)(Math.Max(1.0M, totalNeeded.Value));

			// This handles the minimumRaidGroupCount - the true configuration will be double the calculation since the calculation fits within one aggregate.
			List<SingleAggregateCreationInformation> aggregatesToCreate = GetDetailsOfAggregatesRequiredToSatisfyCapacityRequirement(driveSummary, totalNeeded, boundModel, raidType).ToList();

			// When one pass yields fewer aggregates than minimumRaidGroupCount, the plan is
			// rebuilt for half the capacity and the list is appended to itself, so every aggregate
			// appears twice. Example: 1000 GiB that fits in one aggregate, with a minimum of 2,
			// becomes a plan for 500 GiB that is then duplicated into two equal aggregates.
			if (minimumRaidGroupCount > aggregatesToCreate.Count)
			{
				aggregatesToCreate = GetDetailsOfAggregatesRequiredToSatisfyCapacityRequirement(driveSummary, totalNeeded / 2, boundModel, raidType).ToList();
				aggregatesToCreate.AddRange(aggregatesToCreate);
			}

			// Summation starts from zero data and zero parity drives, and DriveCountSummary's +
			// operator accumulates each aggregate's counts.
			DriveCountSummary drivesNecessary = new DriveCountSummary(0, 0);

			foreach (var agg in aggregatesToCreate)
			{
				drivesNecessary += agg.DriveCountSummary;
			}

			return drivesNecessary;
		}

		public static IEnumerable<SingleAggregateCreationInformation> GetDetailsOfAggregatesRequiredToSatisfyCapacityRequirement(this DriveSummary driveSummary, GiB totalNeeded, BoundPlatformOSRow boundModel, RaidType raidType, bool isMirrored=false)
		{
			// Enforcing positivity here since unit tests occasionally pass 0. Currently this is allowed and returns 0 drives, but that can lead to strange behavior in the UI.
			decimal totalNeeded_GiB = Math.Max( 1.0M, totalNeeded.Value );

			raidType.GetParityCountPerGroup();
			boundModel.OperatingSystemReleaseRow.GetParsedOntapVersion();
			// This is the usable GiB per data drive after fixed overheads and the 90 percent cut,
			// and it is the divisor for the remaining requirement below.
			decimal driveYield_GiB = PerDiskYieldAfterOverheads(driveSummary.RightSizedCapacity).Value;

			// The finder holds a selected drive count, and DataDrivesAtSelectedRaidSize,
			// RaidGroupsAtSelectedRaidSize and SelectedRaidSize are read after each selection, so
			// each value must be read before the selection changes again.
			AggregateLimitFinder findsAggregateLimits = new AggregateLimitFinder(boundModel, driveSummary);
			findsAggregateLimits.SelectedRaidType = raidType;
			// Two selections are probed up front, the largest possible drive count and the largest
			// deficiency-free count, and the data drives each gives are kept for the loop's
			// comparisons.
			findsAggregateLimits.SelectedDriveCount = findsAggregateLimits.LargestPossibleDriveCount;
			int dataDrivesInLargestAggregate = findsAggregateLimits.DataDrivesAtSelectedRaidSize;
			findsAggregateLimits.SelectedDriveCount = findsAggregateLimits.LargestDeficiencyFreeDriveCount;
			int dataDrivesInLargestBalancedAggregate = findsAggregateLimits.DataDrivesAtSelectedRaidSize;

			decimal remainingRequirement_GiB = totalNeeded_GiB;
			// Each pass builds one aggregate and subtracts its yield. Because the method uses
			// yield return, aggregates are produced only as the caller enumerates them. The loop
			// stops once the remainder is zero or below, so the last aggregate can overshoot.
			while (remainingRequirement_GiB > 0)
			{
				// Example: 10000 GiB remaining at 900 GiB per drive gives ceil(11.11) = 12 data
				// drives.
				int dataDrivesRequiredToMeet = (int)Math.Ceiling(remainingRequirement_GiB / driveYield_GiB);

				// A need beyond the largest aggregate's data drives takes one of the two probed
				// full-size selections, chosen by comparing against the balanced count; a need
				// that fits takes the nearest achievable data-drive count.
				if (dataDrivesRequiredToMeet > dataDrivesInLargestAggregate)
				{
					if (dataDrivesRequiredToMeet <= dataDrivesInLargestBalancedAggregate)
					{
						findsAggregateLimits.SelectedDriveCount = findsAggregateLimits.LargestPossibleDriveCount;
					}
					else
					{
						findsAggregateLimits.SelectedDriveCount = findsAggregateLimits.LargestDeficiencyFreeDriveCount;
					}
				}
				else
				{
					findsAggregateLimits.SelectAsCloseAsPossibleToThisDataDriveCount(dataDrivesRequiredToMeet);
				}

				// Only data drives add capacity; parity drives contribute nothing here.
				decimal aggregateYield_GiB = (findsAggregateLimits.DataDrivesAtSelectedRaidSize * driveYield_GiB);
				remainingRequirement_GiB -= aggregateYield_GiB;

				var aggrType = boundModel.Version.StartsWith("8.") ? AggregateType.Raid4 : AggregateType.Raid4Classic;
				var dataDriveCount = findsAggregateLimits.DataDrivesAtSelectedRaidSize;
				// Parity drives are raid groups times per-group parity, e.g. 3 groups with 2
				// parity each give 6.
				var parityCount = findsAggregateLimits.RaidGroupsAtSelectedRaidSize * findsAggregateLimits.ParityCountPerRaidGroup;
				var driveCountSummary = new DriveCountSummary( dataDriveCount, parityCount );
				//if the aggregate is sync mirrored, the mirror count has to be specially set for correct totals.
				if(isMirrored)
					driveCountSummary.MirrorCount = driveCountSummary.LiveCount;

				// The RAID size and counts come from the finder's current selection for this pass.
				yield return new SingleAggregateCreationInformation( raidType, findsAggregateLimits.SelectedRaidSize,
																  driveCountSummary, false,
																  aggrType,isMirrored);
			}
		}

		public static int MaximumRaidSizeForThisDiskOnThisBoundModel( DriveSummary capacitySummary, BoundPlatformOSRow boundModel, RaidType raidType)
		{
			// The aggregate limit type of the parsed release picks which ceiling applies.
			var parsedVer = boundModel.OperatingSystemReleaseRow.GetParsedOntapVersion();

			if(parsedVer.GetAggregateLimitType() == AggregateLimitType.ByDataDrives)
			{
				// Under data-drive limits the size is the data-drive ceiling plus one group's
				// parity; e.g. 32 data drives with 2 parity per group gives 34.
				return raidType.GetParityCountPerGroup() + boundModel.GetMaxDataDrivesInAggregate(capacitySummary);
			}
			
			return boundModel.GetMaxDrivesInAggregate( capacitySummary );
		}

		public static int GetMaxDataDrivesInAggregate(this BoundPlatformOSRow boundModel, DriveSummary capacitySummary )
		{
			var parsedVer = boundModel.OperatingSystemReleaseRow.GetParsedOntapVersion();
			// Only releases limited by data drives are accepted; one limited by data and parity
			// drives throws.
			if (parsedVer.GetAggregateLimitType() == AggregateLimitType.ByDataAndParityDrives)
			{
				throw new System.ArgumentOutOfRangeException(nameof(boundModel));
			}
			// The ceiling is 16384 GiB of yield after fixed overheads, without the 90 percent cut;
			// e.g. 500 GiB per drive gives floor(32.768) = 32 data drives.
			decimal limit = (decimal)(16 * 1024);
			var yield = (decimal)PerDiskYieldAfterFixedOverheads(capacitySummary.RightSizedCapacity);
			return (int)Math.Floor(limit / yield);
		}


		public static int GetMaxDrivesInAggregate(this BoundPlatformOSRow boundModel, DriveSummary capacitySummary)
		{
			var parsedVer = boundModel.OperatingSystemReleaseRow.GetParsedOntapVersion();
			// Only releases limited by data and parity drives are accepted; one limited by data
			// drives throws.
			if(parsedVer.GetAggregateLimitType()==AggregateLimitType.ByDataDrives)
			{
				throw new System.ArgumentOutOfRangeException(nameof(boundModel));
			}
			// Divides the same 16384 by the drive's HighPhysCapacity and floors the result, so a
			// partial drive is dropped.
			decimal limit = (decimal)(16 * 1024);
			var denom = (decimal)capacitySummary.HighPhysCapacity;
			return (int)Math.Floor(limit / denom);
		}

		public static GiB PerDiskYieldAfterFixedOverheads(GiB rightSizedCapacity)
		{
			// Example: 100 GiB right-sized is 102400 MiB; less 20.5 MiB leaves 102379.5 MiB, about
			// 99.98 GiB.
			return (GiB)((MiB)rightSizedCapacity - ImportantConstants.PerDiskOperatingSystemReservation);
		}

		public static GiB PerDiskYieldAfterOverheads( GiB rightSizedCapacity )
		{
			// Keeps 90 percent of the fixed-overhead yield; e.g. 99.98 GiB becomes about 89.98
			// GiB.
			Proportion overheadReserved = (Proportion)0.90M;
			return PerDiskYieldAfterFixedOverheads( rightSizedCapacity ) * (decimal)overheadReserved;
		}

		public static int MinDoubleParityRaidGroupSizePerExpectedDisk()
		{
			return 3;
		}

		public static int MinSingleParityRaidGroupSizePerExpectedDisk(FuzzyDriveSizingDetails driveSizingDetails, PlatformModelRow platformModel)
		{
			return 2;
		}

		public static AggregateDriveCountAndCapacitySummary GetAggregateCapacityEstimate( DriveSummary driveCapacitySummary, RaidType raidType,
																						   int raidSize, int totalDrives, Proportion snapReserved, bool isSyncMirrored )
		{
			// With sync mirroring, totalDrives covers both copies, so it must be even and is
			// halved to size one copy; the counts are doubled back after capacity is computed.
			if (isSyncMirrored)
			{
				if (totalDrives % 2 != 0)
					throw new System.ArgumentException("Invalid Value. totalDrives has be even number if SyncMirrored is enabled.");
				totalDrives /= 2;
			}

			// A group needs at least one data drive beyond its parity drives.
			int minRaidGroupSize = raidType.GetParityCountPerGroup() + 1;
			if (raidSize < minRaidGroupSize || totalDrives < minRaidGroupSize)
				throw new System.ArgumentException("Invalid Value. totalDrives is smaller than minimum RaidGroup size.");
			// A trailing partial group is allowed only if it reaches minRaidGroupSize; e.g.
			// raidSize 16 with 33 drives leaves 1 and throws.
			if (totalDrives % raidSize != 0 && totalDrives % raidSize < minRaidGroupSize)
				throw new System.ArgumentException("Invalid Value. The last raidgroup size is smaller than minimum RaidGroup size.");


			GiB driveYieldAfterOverhead = PerDiskYieldAfterOverheads(driveCapacitySummary.RightSizedCapacity);

			// Example with 2 parity per group: 40 drives at raidSize 16 give 2 full groups. The
			// remainder of 8 reaches the minimum of 3, so there are 3 groups, 6 parity drives and
			// 34 data drives.
			int raidGroupCount = totalDrives / raidSize;
			if (totalDrives % raidSize >= minRaidGroupSize)
				raidGroupCount++;

			int parityCount = raidGroupCount * raidType.GetParityCountPerGroup();
			int dataDriveCount = totalDrives - parityCount;
			// Capacity uses the unmirrored data-drive count, so a mirrored aggregate reports one
			// copy's size while its drive counts cover both copies.
			GiB aggregateSize = (GiB)dataDriveCount * driveYieldAfterOverhead.Value;
			if (isSyncMirrored)
			{
				parityCount *= 2;
				dataDriveCount *= 2;
			}
			// No spares are reserved in this estimate.
			const int minimumSpareCount = 0;
			AggregateDriveCountAndCapacitySummary aggregate = new AggregateDriveCountAndCapacitySummary()
				{
					DriveCountSummary = new DriveCountSummary( dataDriveCount, parityCount )
						{
							PolicyBasedSpareCount = minimumSpareCount
						},
					AggregateSize = aggregateSize
				};
			// The snapshot reserve is the given proportion of the aggregate size, e.g. 1000 GiB at
			// 0.05 gives 50 GiB.
			aggregate.SnapReserveSize = aggregateSize*(decimal)snapReserved;

			return aggregate;
		}
	}
}
