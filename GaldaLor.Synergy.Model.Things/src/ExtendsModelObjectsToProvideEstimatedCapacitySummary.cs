/*
 * Gives drive counts and usable capacity for storage systems and whole scenario models. When a
 * system has aggregates, the real counts come from SummarizeDriveCounts, and capacity comes from
 * grouping the owned "data" drives that are not in dedicated roots or mirror pools. When it has
 * none, drives are grouped by CapacitySummary and each group is estimated separately. The estimate
 * first works out the spares (TR3838 or manual rules, split per controller), then lays out RAID
 * groups following either best practice through AggregateLimitFinder or the RaidPolicy's custom
 * size. Any drives not used as data, parity or spares become shelf-rounding spares. Mirrored
 * systems plan only half the disks and count the other half as mirrors.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.RAID;
using GaldaLor.Synergy.CommonMath.Units;
using GaldaLor.Synergy.CommonMath.Spares;

namespace GaldaLor.Synergy.Model.Things
{
   /// <summary>
   /// Class holds extension methods to DataAndModelObjects, to provide summaries of Drive Counts and Capacities.
   /// </summary>
   public static class ExtendsModelObjectsToProvideEstimatedCapacitySummary
   {
      #region methods to produce estimated drive counts and capacities

      /// <summary>
      /// Use this extension method with the pre-calculation engine's initial world state, to get the estimated number of usable storage after all of the customer
      /// expects to be satisfied. Exported as extension so that modes that need it can use it (KISS).
      /// </summary>
      /// <param name="system"></param>
      /// <returns></returns>
      public static DriveCountAndCapacitySummary DetermineOrEstimateDriveCountAndCapacitySummary(this StorageSystem system)
      {
         // Real counts are used as soon as aggregates exist; otherwise every drive goes through
         // the estimate.
         return system.HasAggregatesDefined() ?
                  system.DetermineDriveCountAndCapacitySummary() :
                  system.EstimateDriveCountAndCapacitySummary();
      }

      /// <summary>
      /// Use this extension method with the pre-calculation engine's initial world state, to get the estimated number of usable storage after all of the customer
      /// expects to be satisfied. This method base its calc on the data drive.
      /// </summary>
      /// <param name="system"></param>
      /// <returns></returns>
      public static DriveCountAndCapacitySummary EstimateDriveCountAndCapacitySummary(this StorageSystem system)
      {
         // Marketing capacity counts only drives whose physical model is known; a drive without
         // one adds nothing to the total.
         Decimal totalDriveCapacity_GB = system.AllDrives.Where(d => d.PhysicalModelIfKnown != null)
            .Sum(d => d.PhysicalModelIfKnown.MarketingCapacity_GB);

         DriveCountSummary driveCountSummary = null;

         Int32 dataCount = 0;
         Int32 spareCount = 0;
         Int32 parityCount = 0;
         Int32 policySpareCount = 0;
         Int32 mirrorCount = 0;
         GiB estimatedUsableCapacity_GiB = 0m;

         #region inline utility method to sum spare counts

         // This closure adds each group's estimate into the local counters, so the groups' results
         // are summed after the ForEach below.
         Action<IGrouping<DriveSummary, Drive>> getDriveCount = group =>
         {
            DriveCountAndCapacitySummary summary = DetermineEstimatedDriveCountSummary(system, group.Key, group.Count());

            dataCount += summary.DriveCountSummary.DataCount;
            parityCount += summary.DriveCountSummary.ParityCount;
            policySpareCount += summary.DriveCountSummary.PolicyBasedSpareCount;
            spareCount += summary.DriveCountSummary.ShelfRoundingSpareCount;
            mirrorCount += summary.DriveCountSummary.MirrorCount;
            estimatedUsableCapacity_GiB += summary.UsableCapacity_GiB;
         };

         #endregion

         #region ignore Aggregates (using estimates) so ignore tests about counting dedicated roots and counting shared root data

         // Each distinct CapacitySummary gets its own estimate, so small and large drives are
         // never pooled into one RAID layout. Dedicated roots are not counted here, which is why
         // DedicatedCount stays at its default.
         system.AllDrives.GroupBy(d => d.CapacitySummary).ToList().ForEach(getDriveCount);

         #endregion

         driveCountSummary = new DriveCountSummary( dataCount, parityCount )
         {
            PolicyBasedSpareCount = policySpareCount,
            ShelfRoundingSpareCount = spareCount,
            MirrorCount = mirrorCount
         };

         // In this result MarketingCapacity_GB covers all drives with a known model, whereas the
         // per-group estimates count only the planned half on mirrored systems.
         return new DriveCountAndCapacitySummary
         {
            DriveCountSummary = driveCountSummary,
            UsableCapacity_GiB = estimatedUsableCapacity_GiB,
            MarketingCapacity_GB = totalDriveCapacity_GB
         };
      }

      /// <summary>
      /// Use this extension method with the pre-calculation engine's initial world state, to get the estimated number of usable storage after we take 
      /// consider if aggregates were configured on the system.
      /// </summary>
      /// <param name="system"></param>
      /// <returns></returns>
      public static DriveCountAndCapacitySummary DetermineDriveCountAndCapacitySummary(this StorageSystem system)
      {
         Decimal totalDriveCapacity_GB = system.AllDrives.Where(d => d.PhysicalModelIfKnown != null)
            .Sum(d => d.PhysicalModelIfKnown.MarketingCapacity_GB);

         // Counts come from the shared classifier; the lines below repeat its ownership,
         // dedicated-root and mirror-pool filtering so that capacity uses the same set of drives.
         DriveCountSummary driveCountSummary = system.AllDrives.AsEnumerable().SummarizeDriveCounts();

         GiB actualUsableCapacity_GiB = 0m;

         List<Drive> allDrives = system.AllDrives.ToList();
         IEnumerable<Drive> drivesOwnedByAController = allDrives.Where(d => d.OwningController != null);
         // Only drives owned by a controller and not in a dedicated root can contribute capacity.
         HashSet<Drive> drivesCountedTowardsCapacity = drivesOwnedByAController.Where(d => d.Aggregate == null || !d.Aggregate.IsDedicatedRoot).ToHashSet();
         HashSet<Drive> drivesCountedTowardsSkimedCapacity = drivesCountedTowardsCapacity.Where(d => d.Aggregate != null && d.Aggregate.IsSyncMirrored && d.Pool > 0).ToHashSet();
         // Mirror-pool drives (Pool above 0 in a sync-mirrored aggregate) are removed, so no
         // halving is needed later, unlike in SumYieldFromDataDrives.
         drivesCountedTowardsCapacity.ExceptWith(drivesCountedTowardsSkimedCapacity);

         #region inline utility method to sum capacity

         Action<IGrouping<DriveSummary, Drive>> calculateActualUsableCapacity = group =>
         {
            // The group's total right-sized capacity, n times the per-disk size, goes through
            // PerDiskYieldAfterOverheads once. This is unlike the per-drive sum used for
            // aggregates.
            GiB usableCapacity_PerDisk_GiB = (group.Count() > 0) ?
                                               (group.Key.RightSizedCapacity * group.Count()).PerDiskYieldAfterOverheads() :
                                               0m;
            actualUsableCapacity_GiB += usableCapacity_PerDisk_GiB;
         };

         #endregion

         #region calculate actual usable capacity

         // Use the drive capactiy summary as the grouping key, so we make sure we don't treat the capacity of small drives
         // as equal to larger drives, which are all we're asking for. We throw away some capacity this way and that should get picked up eventually as spare qualifiers.
         drivesCountedTowardsCapacity.Where(d => d.Role.Equals( "data" ) ).GroupBy(d => d.CapacitySummary ).ToList().ForEach(calculateActualUsableCapacity);

         #endregion

         return new DriveCountAndCapacitySummary
         {
            DriveCountSummary = driveCountSummary,
            UsableCapacity_GiB = actualUsableCapacity_GiB,
            MarketingCapacity_GB = totalDriveCapacity_GB
         };
      }

      /// <summary>
      /// This function estimates the number of drives you expect to assign after applying best practice guidelines to the calculation.
      /// Order of operations: assume this is after initial assimilation, and there are no external drivers to force the number of drives to any particular number.
      /// There are some scenarios where you cannot know the answer until you've figured out the resulting drive counts after mapping real drives to aggregates.
      /// </summary>
      /// <param name="system"></param>
      /// <param name="driveSummary"></param>
      /// <param name="totalDisks"></param>
      /// <returns></returns>
      public static DriveCountAndCapacitySummary DetermineEstimatedDriveCountSummary( this StorageSystem system, DriveSummary driveSummary, Int32 totalDisks )
      {
         // Snap reserve stays at zero when no SnapShotPolicy applies, so the whole data yield
         // counts as usable.
         Proportion snapReserve = (Proportion)0m;
         Int32 initialDisksProvided = totalDisks;
         // On a mirrored system only half the disks are laid out, for example 48 gives 24, and the
         // other half is counted as mirrors below. Integer division drops an odd disk.
         if( system.IsMirrored() ) { initialDisksProvided = totalDisks / 2; }

         // Spares are estimated on the halved count and doubled again for the mirror further down.
         Int32 spareCount = system.EstimateRequiredSpareCount( initialDisksProvided, driveSummary );

         if( system.GetEffectivePolicy<SnapShotPolicy>() != null ) { snapReserve = system.GetEffectivePolicy<SnapShotPolicy>().DefaultSnapReserve; }

         RaidPolicy raidPolicy = system.GetEffectivePolicy<RaidPolicy>();

         // A RaidPolicy not tied to a StorageSystem means best practice; a policy tied to one
         // means the user's RAID size applies. The disks given to the layout are those left after
         // spares.
         DriveCountSummary driveCountSummary = ( raidPolicy.StorageSystem == null )
                                                 ? DetermineSummaryFollowBestPractice( system, driveSummary, initialDisksProvided - spareCount )
                                                 : DetermineSummaryFollowUserPrefered( system, driveSummary, initialDisksProvided - spareCount );
         // Mirrored example: 48 disks give 24 planned and 2 spares, so 22 are laid out. With 18
         // data and 4 parity, policy spares are 4, mirrors are 22, and shelf-rounding spares are
         // 48-4-18-4-22 = 0.
         if( system.IsMirrored() )
         {
            driveCountSummary.PolicyBasedSpareCount = spareCount * 2;
            driveCountSummary.MirrorCount = driveCountSummary.DataCount + driveCountSummary.ParityCount;
            driveCountSummary.ShelfRoundingSpareCount = totalDisks - driveCountSummary.PolicyBasedSpareCount - driveCountSummary.DataCount - driveCountSummary.ParityCount - driveCountSummary.MirrorCount;
         }
         else
         {
            driveCountSummary.PolicyBasedSpareCount = spareCount;
            // Whatever remains after spares, data and parity becomes shelf-rounding spares. For
            // example, 24 disks with 2 spares, 18 data and 4 parity leave 0.
            driveCountSummary.ShelfRoundingSpareCount = totalDisks - spareCount - driveCountSummary.DataCount - driveCountSummary.ParityCount;
         }

         // Marketing capacity here counts only initialDisksProvided, so mirror disks are left out.
         return new DriveCountAndCapacitySummary
         {
            DriveCountSummary = driveCountSummary,
            UsableCapacity_GiB = CalculateEstimatedCapacity( driveSummary, driveCountSummary.DataCount, snapReserve ),
            MarketingCapacity_GB = driveSummary.RawMarketingCapacity * initialDisksProvided
         };
      }

      /// <summary>
      /// This function models best practice by designing the raid layout based on a count of how many drives you expect to put into raid groups
      /// and creating a faked aggregate object with largest raid group followed by smaller group, within the constraints of a 16 disk aggregate.
      /// </summary>
      /// <param name="system"></param>
      /// <param name="driveSummary"></param>
      /// <param name="driveCount"></param>
      /// <returns></returns>
      private static DriveCountSummary DetermineSummaryFollowBestPractice(this StorageSystem system, DriveSummary driveSummary, Int32 driveCount)
      {
         Int32 dataDrvCnt = 0;
         Int32 parityCount = 0;

         // manage as much as possible using the number of drives contained in the largest possible RAID group.

         AggregateLimitFinder limitFinder = new AggregateLimitFinder( system.BoundPlatformIfKnown, driveSummary );
         // Each full pass takes LargestPossibleDriveCount drives away and adds the data/parity
         // split that the finder gives for its current selection.
         while( driveCount > limitFinder.LargestPossibleDriveCount )
         {
            DriveCountSummary driveCntSummary = GetFakedAggrDriveCountSummary( limitFinder );
            driveCount -= limitFinder.LargestPossibleDriveCount;

            dataDrvCnt += driveCntSummary.DataCount;
            parityCount += driveCntSummary.ParityCount;
         }

         // A remainder below SmallestPossibleDriveCount is neither data nor parity, so the caller
         // counts it as shelf-rounding spares.
         if( driveCount >= limitFinder.SmallestPossibleDriveCount )
         {
            // Only the remainder's layout uses a chosen drive count; the full passes use the
            // finder's own selection.
            limitFinder.SelectedDriveCount = driveCount;

            DriveCountSummary driverCntSummary = GetFakedAggrDriveCountSummary( limitFinder );
            dataDrvCnt += driverCntSummary.DataCount;
            parityCount += driverCntSummary.ParityCount;
         }

         return new DriveCountSummary( dataDrvCnt, parityCount );
      }

      /// <summary>
      /// This function models user preferences by designing the raid layout based on a count of how many drives you expect to put into raid groups
      /// and creating a faked aggregate object with preferred count as the raid goup size, and the optimal raid granularity, setting.
      /// The 'preference' is stored in the RaidPolicy, and opting out of explicitly creating it, means follow best practice.
      /// </summary>
      /// <param name="system"></param>
      /// <param name="driveSummary"></param>
      /// <param name="numberOfDisks"></param>
      /// <returns></returns>
      private static DriveCountSummary DetermineSummaryFollowUserPrefered(this StorageSystem system, DriveSummary driveSummary, Int32 numberOfDisks)
      {
         AggregateLimitFinder limitFinder = new AggregateLimitFinder( system.BoundPlatformIfKnown, driveSummary );

         // The user's RAID group size depends on drive type.
         Int32 raidSize = system.GetEffectivePolicy<RaidPolicy>().GetCustomLimitOnRaidSizeByDriveType( driveSummary.DriveType );

         Int32 spareDisks = 0;
         

         // A size above the platform maximum falls back to the default setting, and Math.Min
         // clamps again in case that default is also above the maximum.
         if( raidSize > limitFinder.RaidSizeMaximum ) { raidSize = limitFinder.RAIDBounds.DefaultSetting; }
         raidSize = Math.Min( raidSize, limitFinder.RaidSizeMaximum );

         // Example: 40 disks with raidSize 16 give 2 groups and 8 extra disks. Since 8 is more
         // than 2, a third group is added. With 34 disks the extra 2 become spareDisks instead.
         Int32 numGroup = numberOfDisks / raidSize;
         Int32 extraDisks = numberOfDisks - ( numGroup * raidSize );

         if( extraDisks > 2 )
         {
            numGroup++;
         }
         else
         {
            spareDisks = numberOfDisks - ( numGroup * raidSize );
         }

         Int32 controllerQty = system.Controllers.Count;

         // One group is widened to one per controller, so a two-controller system with a single
         // group is budgeted for 4 parity drives.
         if( numGroup == 1 ) { numGroup = controllerQty; } // This may cause raid will be budgeted into an 18 data drive raid group because the remainder is 16 in this case

         // Every group is given two parity drives.
         Int32 instanceParity = numGroup * 2;

         // Continuing the 40-disk example: 3 groups give 6 parity and 34 data drives.
         Int32 drivesForData = numberOfDisks - instanceParity - spareDisks;

         // If nothing is left for data, both counts are zeroed and the caller counts all these
         // disks as shelf-rounding spares.
         if( drivesForData <= 0 ) // If this happens, its because we are thinking in terms of a single raid group
         {
            instanceParity = 0;
            drivesForData = 0;
            spareDisks = numberOfDisks;
         }

         return new DriveCountSummary( drivesForData, instanceParity );
      }

      private static GiB CalculateEstimatedCapacity(DriveSummary driveSummary, Int32 dataCount, Proportion snapReserve)
      {
         // A zero or negative data count yields no capacity instead of a negative value.
         if (dataCount <= 0)
         {
            return 0m;
         }
         // Example: a 500 GiB per-disk yield, 10 data drives and a 0.2 snap reserve give 500 × 10
         // × 0.8 = 4000 GiB.
         return driveSummary.RightSizedCapacity.PerDiskYieldAfterOverheads() * ((decimal)dataCount) * (1.0m - (decimal)snapReserve);
      }

      /// <summary>
      /// Returns true if an aggregate has specifically been configured. Assumes that already assimilated systems have aggregates defined, and the system has not had
      /// its drive count defined by the user.
      /// </summary>
      /// <param name="model"></param>
      /// <returns></returns>
      public static bool HasAggregatesDefinedInModel(this ScenarioModel model)
      {
         // The result is true if any system has a controller with at least one aggregate; systems
         // whose Controllers is null are skipped.
         bool hasAggregate = false;
         model.StorageSystems.ToList().ForEach(sys =>
            {
               if (sys.Controllers != null)
               {
                  if (sys.Controllers.Where(c => (c.Aggregates != null && c.Aggregates.Count > 0)).ToList().Count > 0)
                  {
                     hasAggregate = true;
                  }
               }
            });

         return hasAggregate;
      }

      /// <summary>
      /// Use this extension method with the pre-calculation engine's initial world state, to get the estimated number of usable storage after all of the customer
      /// expects to be satisfied. Exported as extension so that modes that need it can use it (KISS).
      /// </summary>
      /// <param name="model"></param>
      /// <returns></returns>
      public static DriveCountAndCapacitySummary DetermineOrEstimateDriveCountAndCapacityForModel(this ScenarioModel model)
      {
         // Starts from an empty summary and adds each system's result with the summary's +
         // operator. Each system picks real or estimated figures on its own.
         DriveCountAndCapacitySummary driveControllerAndCapacityInformation = new DriveCountAndCapacitySummary();
         foreach (StorageSystem system in model.StorageSystems)
         {
            driveControllerAndCapacityInformation += system.DetermineOrEstimateDriveCountAndCapacitySummary();
         }

         return driveControllerAndCapacityInformation;
      }

      /// <summary>
      /// Allows you to fake a drive count consumed by an aggregate.
      /// </summary>
      /// <param name="limitFinder"></param>
      /// <returns></returns>
      private static DriveCountSummary GetFakedAggrDriveCountSummary(AggregateLimitFinder limitFinder)
      {
         // The group count is SelectedDriveCount divided by SelectedRaidSize, rounded up. For
         // example, 20 drives with size 16 give 2 groups; at 2 parity per group that is 4 parity
         // and 16 data.
         Int32 drvCnt = limitFinder.SelectedDriveCount / limitFinder.SelectedRaidSize;

         if (limitFinder.SelectedDriveCount % limitFinder.SelectedRaidSize > 0)
         {
            drvCnt++;
         }

         Int32 parityCount = drvCnt * limitFinder.ParityCountPerRaidGroup;

         return new DriveCountSummary(limitFinder.SelectedDriveCount - parityCount, parityCount);
      }

      /// <summary>
      /// This function answers the question, how many spares do I expect I'll need, given the driveCount and policy settings, and the platform I'll put my volumes on.
      /// </summary>
      /// <param name="system"></param>
      /// <returns></returns>
      public static Int32 EstimateRequiredSpareCount( this StorageSystem system, Int32 driveCount, DriveSummary driveSummary )
      {
         SpareDrivePolicy spareDrivePolicy = system.GetEffectivePolicy<SpareDrivePolicy>();

         Int32 raidGroupCount = 0;
         AggregateLimitFinder limitFinder = new AggregateLimitFinder( system.BoundPlatformIfKnown, driveSummary );

         // More drives than the largest aggregate are treated as exactly 2 RAID groups. Between
         // smallest and largest, groups are counted by RAID size, and a remainder above 2 adds one
         // more. At or below the smallest size the count stays 0.
         if( driveCount > limitFinder.LargestPossibleDriveCount )
         {
            raidGroupCount = 2;
         }
         else if( driveCount > limitFinder.SmallestPossibleDriveCount )
         {
            limitFinder.SelectedDriveCount = driveCount;
            raidGroupCount = driveCount / limitFinder.SelectedRaidSize;
            if( driveCount % limitFinder.SelectedRaidSize > 2 )
            {
               raidGroupCount++;
            }
         }

         // With two controllers the calculator sees half the drives, and its answer is doubled, so
         // spares are sized per controller. For example, 24 drives are treated as 12, and 2 spares
         // become 4.
         if( system.HasTwoControllers ) { driveCount = driveCount / 2; }

         ICalculateSpareDriveRequirements calculator;
         // Best practice uses the TR3838 rules, including the single-shelf embedded entry-level
         // case; otherwise the policy's per-spare and per-controller minimums apply.
         if( spareDrivePolicy.IsFollowBestPractice )
         {
            calculator = new TR3838SpareCountCalculator
            {
               RaidGroupCount = raidGroupCount,
               IsQualifiedEntryLevelSystem = system.IsEmbedded() && system.Shelves.Count == 1,
               SparesLevel = spareDrivePolicy.SparesLevel
            };
         }
         else
         {
            calculator = new ManualSpareCountCalculator
            {
               CustomLimitOnDrivesPerSpare = spareDrivePolicy.CustomLimitOnDrivesPerSpare,
               CustomMinimumSparesPerDriveTypePerController = spareDrivePolicy.CustomMinimumSparesPerDriveTypePerController
            };
         }

         calculator.DriveCount = driveCount;
         return ( system.HasTwoControllers ) ? calculator.QualifyingSparesRequired * 2 : calculator.QualifyingSparesRequired;
      }

      /// <summary>
      /// Function determines if any controller on the system contains sync mirror license, which also indicates mirror drive sparse (every other drive) presentation.
      /// </summary>
      /// <param name="system"></param>
      /// <returns></returns>
      private static Boolean IsMirrored(this StorageSystem system)
      {
         // A system counts as mirrored when any controller holds a "local_syncmirror" license key,
         // whether or not any aggregate is actually sync-mirrored.
         Controller controller = (from c in system.Controllers where c.Licenses.ContainsKey("local_syncmirror") select c).FirstOrDefault();
         return ( controller == null ) ? false : true;
      }

      #endregion

   }
}
