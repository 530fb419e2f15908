/*
 * Works out capacities and drive counts for aggregates and controllers that are already
 * configured. The yield of an aggregate is the per-disk yield after overheads of its "data"
 * drives, halved when the aggregate is sync-mirrored. The usable and snap-reserve figures split
 * that yield by the aggregate's SnapReserve proportion, and the controller methods add these up
 * across the controller's aggregates. SummarizeDriveCounts sorts drives by ownership,
 * dedicated-root membership, mirror pool and role into a DriveCountSummary, which the estimating
 * code also uses for systems that have aggregates.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.Units;
using GaldaLor.Synergy.CommonMath.RAID;

namespace GaldaLor.Synergy.Model.Things
{
   /// <summary>
   /// Class holds extension methods to DataAndModelObjects, to provide summaries of Drive Counts and Capacities.
   /// </summary>
   public static class ExtendsModelObjectsToProvideCapacitySummaries
   {
      /// <summary>
      /// This method is tied to the DDA_Aggregate created for this work as root for solvers over any RAID4 or RAID-DP group connecting to the aggregate.
      /// </summary>
      /// <param name="aggr"></param>
      /// <returns></returns>
      public static GiB SumYieldFromDataDrives(this Aggregate aggr)
      {
         // A sync-mirrored aggregate's summed data yield is divided by 2. For example, data drives
         // whose yields total 1000 GiB report 500 GiB.
         decimal mirrorMultiplier = (decimal)(aggr.IsSyncMirrored ? 2 : 1);

         // make sure to sum the right-sized capacity, minus overheads.
         return aggr.Drives.Where(d => (d.Role.Equals("data"))).Select(d => d.CapacitySummary.RightSizedCapacity.PerDiskYieldAfterOverheads()).Sum() / mirrorMultiplier;
      }

      /// <summary>
      /// This method is tied to the DDA_Aggregate created for this work as root for solvers over any RAID4 or RAID-DP group connecting to the aggregate.
      /// </summary>
      /// <param name="aggr"></param>
      /// <returns></returns>
      public static GiB DetermineUsableCapacityFromDataDrives(this Aggregate aggr)
      {
         // Usable capacity is the yield times (1 - SnapReserve), so 500 GiB with a 0.2 reserve
         // gives 400 GiB. DetermineSnapReserveCapacityFromDataDrives returns the other 100 GiB, so
         // the two always add up to the yield.
         return aggr.SumYieldFromDataDrives() * (1.0m - (decimal)aggr.SnapReserve);
      }

      /// <summary>
      /// Tied to the WIN_Aggregate created for this Work.
      /// </summary>
      /// <param name="aggr"></param>
      /// <returns></returns>
      public static GiB DetermineSnapReserveCapacityFromDataDrives(this Aggregate aggr)
      {
         return aggr.SumYieldFromDataDrives() * (decimal)aggr.SnapReserve;
      }

      /// <summary>
      /// This method is relative to the DDA work object created for this work.
      /// </summary>
      /// <param name="controller"></param>
      /// <returns></returns>
      public static GiB SumUsableCapacityFromExistingAggregates(this Controller controller)
      {
         // A null controller counts as zero capacity, so callers can pass an optional controller
         // without checking it first.
         if (controller == null)
         {
            return 0m;
         }
         // Dedicated root aggregates add nothing to usable capacity.
         return controller.Aggregates.Where(a => !a.IsDedicatedRoot).Select(a => a.DetermineUsableCapacityFromDataDrives()).Sum();
      }

      /// <summary>
      /// Tied to the WIN_Aggregate created for this Work.
      /// </summary>
      /// <param name="controller"></param>
      /// <returns></returns>
      public static GiB SumSnapReserveCapacityFromExistingAggregates(this Controller controller)
      {
         if (controller == null)
         {
            return 0m;
         }
         return controller.Aggregates.Where(a => !a.IsDedicatedRoot).Select(a => a.DetermineSnapReserveCapacityFromDataDrives()).Sum();
      }

      /// <summary>
      /// Makes no assumptions about which controller owns which drive.
      /// </summary>
      /// <param name="aggregate"></param>
      /// <returns></returns>
      public static AggregateDriveCountAndCapacitySummary SummarizeDriveCountsAndCapacities( this Aggregate aggregate )
      {
         // This value is already net of overheads and mirror halving, not raw disk size.
         // AggregateSize keeps the whole yield, and the snap reserve is a share of it rather than
         // being taken out of it.
         GiB rawCapacity = aggregate.SumYieldFromDataDrives();

         return new AggregateDriveCountAndCapacitySummary
         {
            DriveCountSummary = aggregate.Drives.SummarizeDriveCounts(),
            AggregateSize = rawCapacity,
            SnapReserveSize = rawCapacity * (decimal)aggregate.SnapReserve
         };
      }

      /// <summary>
      /// Makes no assumptions about which controller owns which drive.
      /// </summary>
      /// <param name="drives"></param>
      /// <returns></returns>
      public static DriveCountSummary SummarizeDriveCounts(this IEnumerable<Drive> drives)
      {
         // The input is materialized once, so the several filters below enumerate the source
         // sequence only one time.
         List<Drive> list = drives.ToList();

         // Drives with no owning controller are counted later as shelf-rounding spares, whatever
         // their role.
         IEnumerable<Drive> unownedDrives = list.Where(d => d.OwningController == null);
         IEnumerable<Drive> ownedDrives = list.Where(d => d.OwningController != null);
         // Owned drives in a dedicated root aggregate go only into DedicatedCount and never into
         // the role counts.
         IEnumerable<Drive> dedicatedDrives = ownedDrives.Where(d => d.Aggregate != null && d.Aggregate.IsDedicatedRoot);
         HashSet<Drive> usableCapacityDrives = ownedDrives.Where(d => d.Aggregate == null || !d.Aggregate.IsDedicatedRoot).ToHashSet();
         // Drives in a sync-mirrored aggregate with Pool above 0 are moved out of the capacity
         // set. They are counted only as MirrorCount, so they are not counted again by role.
         HashSet<Drive> mirroredDrives = usableCapacityDrives.Where(d => d.Aggregate != null && d.Aggregate.IsSyncMirrored && d.Pool > 0).ToHashSet();
         usableCapacityDrives.ExceptWith(mirroredDrives);
         // Roles are grouped with exact, case-sensitive string keys; a role with no drives is
         // missing from the dictionary and countByRole reports 0 for it.
         Dictionary<string, int> ownedDrivesByRole = usableCapacityDrives.GroupBy(d => d.Role, d => d).ToDictionary(grouping => grouping.Key, grouping => grouping.Count());

         Func<string, int> countByRole =
            (role) => (ownedDrivesByRole.ContainsKey(role) ? ownedDrivesByRole[role] : 0);

         // "parity" and "dparity" both count as parity, and "spare" plus unowned drives count as
         // shelf-rounding spares. For example, 10 data, 2 parity, 2 dparity, 1 spare and 3 unowned
         // drives give DataCount 10, ParityCount 4 and ShelfRoundingSpareCount 4.
         return new DriveCountSummary(countByRole("data"),
                                     countByRole("parity") + countByRole("dparity"))
         {
            DedicatedCount = dedicatedDrives.Count(),
            PolicyBasedSpareCount = countByRole("policyspare"),
            ShelfRoundingSpareCount = countByRole("spare") + unownedDrives.Count(),
            MirrorCount = mirroredDrives.Count
         };
      }
   }
}
