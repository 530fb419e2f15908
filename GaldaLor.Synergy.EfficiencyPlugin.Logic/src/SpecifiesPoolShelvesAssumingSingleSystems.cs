/*
 * Sizes shelves for each storage pool of one system and returns a map from each pool to its
 * hardware, or null when no layout can be built or the layout breaks the controller model's
 * limits. The public method passes its arguments to a private worker that does all its work in its
 * constructor. The worker sorts the pools by the fewest live drives each needs. GetResult then
 * walks them in that order, gives the internal shelf, if there is one, to the first pool only, and
 * puts the remaining drives on external shelves. Dedicated drive counts come from a counter that
 * the whole walk shares, so each worker makes a single pass.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;
using Util = GaldaLor.Synergy.EfficiencyPlugin.Logic.Util;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    /// <summary>
    /// Determine the shelf layout for a list of storage pools.
    /// The basic concept is that the shelves will be stacked until full before starting the 
    /// next shelf. The internal shelf is the exception to this - if used, the external shelves
    /// will be placed as if the internal shelf wasn't there.
    /// </summary>
    public class SpecifiesPoolShelvesAssumingSingleSystems
    {
        /// <summary>
        /// A new worker is built for each call, so no state carries over between calls. The
        /// returned map is null on failure.
        /// </summary>
        public Dictionary<StoragePool, GenericPoolHardware> GetPoolShelvesForThisSystem(IEnumerable<StoragePool> storagePools, BoundPlatformOSRow versionedModel, ShelfClass shelfClass)
        {
            return new SingleShotWorker(storagePools, versionedModel, shelfClass).Result;
        }

        /// <summary>
        /// A class that does its work on the constructor.
        /// </summary>
        private class SingleShotWorker
        {
            private List<StoragePool> orderedPools;
            private BoundPlatformOSRow versionedModel;
            private ShelfClass shelfClass;
            private DriveVitalsByType driveVitalsByType;
            /// <summary>
            /// Counts calls to GetNextDedicatedDriveCount, which limits dedicated drives to the
            /// first two pools in sorted order.
            /// </summary>
            private int poolsSeenByDedicatedDriveDeterminator;

            public SingleShotWorker(IEnumerable<StoragePool> storagePools, BoundPlatformOSRow versionedModel, ShelfClass shelfClass)
            {
                this.versionedModel = versionedModel;
                this.shelfClass = shelfClass;
                this.driveVitalsByType = new DriveVitalsByType(versionedModel, shelfClass);
                // Pools must be processed in order of smallest drive needed for dedicated to largest
                // so that the dedicated drives have a chance to work out.
                this.orderedPools = 
                    storagePools
                        .OrderBy(pool=>AssortedHardwareCalculations.FewestLiveDrivesSatisfyingPoolRequirements(pool, driveVitalsByType, versionedModel).DriveCountSummary.TotalCount)
                        .ToList();
                // Result is computed only after orderedPools is set, because both GetResult and
                // the dedicated drive counter depend on that order. The sort calls the drive
                // helper directly rather than GetBasicDriveInfo, so the counter is still zero
                // here.
                this.Result = GetResult();
            }

            public Dictionary<StoragePool, GenericPoolHardware> Result
            {
                get;
                private set;
            }

            public Dictionary<StoragePool, GenericPoolHardware> GetResult()
            {
                var poolToSolutionMap = new Dictionary<StoragePool, GenericPoolHardware>();

                int internalDiskCount = 0;
                bool useInternalShelf;
                // A platform model with an embedded shelf supplies the internal slot count.
                // Otherwise every drive goes to external shelves.
                var internalShelfModel = GetInternalShelfModel(versionedModel);
                if (internalShelfModel == null)
                {
                    useInternalShelf = false;
                    internalDiskCount = 0;
                }
                else
                {
                    useInternalShelf = true;
                    internalDiskCount = internalShelfModel.DriveSlotCount;
                }

                // Calculate the number of external drives for the shelf associated with the primary
                // storage pool shelf class if available.
                int externalDiskCount = 0;
                // ShelfClass.None falls back to the largest external shelf the model supports, and
                // any other class uses that class's slot count. The same slot count applies to
                // every pool.
                if (shelfClass.Equals(ShelfClass.None))
                {
                    externalDiskCount = StorEffCompatibilityTracker.LargestSupportedExternalShelfSlotCount(versionedModel);
                }
                else
                {
                    externalDiskCount = StorEffCompatibilityTracker.GetSlotCountForShelfClass(shelfClass);
                }

                int poolCount = orderedPools.Count();
                foreach (StoragePool pool in orderedPools)
                {
                    // Each call advances the dedicated drive counter, so these calls must follow
                    // the sorted pool order.
                    var driveInfo = GetBasicDriveInfo(pool);

                    var shelfInfo = new DriveAndShelfInformation()
                        {
                            ShelfInformation = new ShelfAndPortCountSummary()
                                {
                                    InternalDiskCount = internalDiskCount,
                                    ExternalDiskCount = externalDiskCount
                                },
                            ShelfType = this.shelfClass,
                            DriveCapacitySummary = driveInfo.DriveCapacitySummary
                        };

                    // Use open bay storage for backups
                    if (pool.Site.Name.ToLower().StartsWith("backup"))
                    {
                        // Site names starting with "backup" in any letter case match. Only the
                        // shelf type changes; the slot counts set above are kept.
                        shelfInfo.ShelfType = ShelfClass.None;
                    }

                    int neededDriveCount = driveInfo.DriveCountSummary.TotalCount;
                    // The flag is cleared at once, so only the first pool in sorted order, the one
                    // needing the fewest drives, is placed on the internal shelf. Example: with 12
                    // internal slots, a need of 8 gives 4 rounding spares and nothing left over,
                    // while a need of 20 leaves 8 for external shelves.
                    if (useInternalShelf)
                    {
                        useInternalShelf = false;
                        shelfInfo.ShelfInformation.InternalShelfCount = 1;
                        // A pool needing exactly the internal slot count takes the else branch,
                        // also ends at zero, and records no rounding spares.
                        if (neededDriveCount < internalDiskCount)
                        {
                            // In this case we're only using one fully populated shelf and we are basically forced
                            // to have spares. Write them down.
                            driveInfo.DriveCountSummary.ShelfRoundingSpareCount = internalDiskCount - neededDriveCount;
                            neededDriveCount = 0;
                        }
                        else
                        {
                            neededDriveCount -= internalDiskCount;
                        }
                    }
                    if (neededDriveCount > 0)
                    {
                        // Drives remain but the model has no external slots, so the whole layout
                        // fails with null rather than a partial map.
                        if (externalDiskCount == 0)
                        {
                            return null;
                        }

                        // Put drives in to external storage
                        shelfInfo.ShelfInformation.ExternalShelfCount = Util.CeilInt(neededDriveCount, externalDiskCount);
                        driveInfo.DriveCountSummary.ShelfRoundingSpareCount = (shelfInfo.ShelfInformation.ExternalShelfCount * externalDiskCount) - neededDriveCount;
                        neededDriveCount = 0;
                    }

                    var result = new GenericPoolHardware(pool)
                    {
                        DriveInformation = driveInfo,
                        ShelfInformation = shelfInfo
                    };
                    poolToSolutionMap[pool] = result;
                }

                // The limits apply to sums across all pools, so they are checked only after every
                // pool has been placed.
                if (!TotalsFallWithinSupportedLimits(poolToSolutionMap))
                {
                    return null;
                }

                return poolToSolutionMap;
            }

            /// <summary>
            /// Returns true iff the sum of the disk count, shelf count and disk capacity do not exceed
            /// the specifications for the controller model.
            /// </summary>
            bool TotalsFallWithinSupportedLimits(Dictionary<StoragePool, GenericPoolHardware> poolToSolutionMap)
            {
                var pools = poolToSolutionMap.Values;

                // Each pool's DriveCountSummary.TotalCount is summed and compared with the model's
                // MaxDriveCount.
                var driveCount = pools.Sum(ph => ph.DriveInformation.DriveCountSummary.TotalCount);
                if (driveCount > this.versionedModel.MaxDriveCount)
                {
                    return false;
                }

                // Only external shelves count toward MaxExtDiskShelves; an internal shelf does not.
                var shelfCount = pools.Sum(ph => ph.ShelfInformation.ShelfInformation.ExternalShelfCount);
                if (shelfCount > this.versionedModel.MaxExtDiskShelves)
                {
                    return false;
                }

                // Each pool contributes its drive count times its per-drive raw marketing
                // capacity, and the sum is compared with MaxRawCapacity_GB. Example: 10 drives of
                // 500 give 5000.
                var maximumDataCapacity = pools.Sum(ph => ((decimal)ph.DriveInformation.DriveCountSummary.TotalCount * (decimal)ph.DriveInformation.DriveCapacitySummary.RawMarketingCapacity));
                if (maximumDataCapacity > this.versionedModel.MaxRawCapacity_GB)
                {
                    return false;
                }


                // Collects the distinct drive types of pools that have at least one external shelf
                // and an external slot count of 14.
                var externalTypeUsage = poolToSolutionMap.Values
                    .Where(ph => ph.ShelfInformation.ShelfInformation.ExternalDiskCount == 14 && ph.ShelfInformation.ShelfInformation.ExternalShelfCount > 0)
                    .Select(ph => ph.ShelfInformation.DriveCapacitySummary.DriveType)
                    .Distinct();

                // For platform model names with this prefix, more than one such drive type rejects
                // the layout.
                if (versionedModel.PlatformModelRow.Name.StartsWith("FAS2020") && (externalTypeUsage.Count() > 1))
                {
                    return false;
                }

                return true;
            }

            DriveInformation GetBasicDriveInfo(StoragePool pool)
            {
                var result = AssortedHardwareCalculations.FewestLiveDrivesSatisfyingPoolRequirements(
                    pool, this.driveVitalsByType, versionedModel);

                // The dedicated and policy spare counts are set on the summary returned by the
                // shared helper. The spare count is derived from the live count alone.
                result.DriveCountSummary.DedicatedCount = GetNextDedicatedDriveCount();
                result.DriveCountSummary.PolicyBasedSpareCount = AssortedHardwareCalculations.DetermineSpareDriveCount(result.DriveCountSummary.LiveCount);
                return result;
            }

            /// <summary>
            /// Returns null when the platform model has no embedded shelf id, which GetResult reads
            /// as having no internal shelf.
            /// </summary>
            static ShelfRow GetInternalShelfModel(BoundPlatformOSRow versionedModel)
            {
                var platModel = versionedModel.PlatformModelRow;
                if (platModel.IsEmbeddedShelfIdNull())
                {
                    return null;
                }
                return platModel.ShelfRow;
            }

            /// <summary>
            /// The first two calls return 3 when there are exactly two pools and 6 otherwise, and
            /// every later call returns 0. Example: three sorted pools get 6, 6 and 0 dedicated
            /// drives, while two pools get 3 each.
            /// </summary>
            int GetNextDedicatedDriveCount()
            {
                var exactlyTwoPools = this.orderedPools.Count == 2;
                poolsSeenByDedicatedDriveDeterminator++;
                if (poolsSeenByDedicatedDriveDeterminator < 3)
                {
                    return exactlyTwoPools ? 3 : 6;
                }
                return 0;
            }
        }
    }
}
