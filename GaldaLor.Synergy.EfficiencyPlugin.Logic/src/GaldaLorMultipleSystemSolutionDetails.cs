/*
 * Sizes hardware for a site by giving each storage pool one or more dedicated systems. The
 * constructor estimates a system count per pool from the drives the pool needs and a model's
 * maximum drive count. It then builds a single-system solution for each slice of the pool's
 * requirements, and retries with more slices whenever sizing throws
 * SiteHardwareDeterminationException. The per-pool results are folded into one GenericPoolHardware
 * per pool by adding up the drive, parity, spare, shelf and system counts. Site and modelHinter
 * must be set before building, because the estimate asks the hinter about Site.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.RAID;
using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic {
    public class GaldaLorMultipleSystemSolutionDetails : IGaldaLorSiteSolutionDetails {
        /// <summary>
        /// One merged hardware entry per pool. MergeSinglePoolSitesIntoSelf replaces the whole map,
        /// and PoolHardware reads it.
        /// </summary>
        private Dictionary<StoragePool, GenericPoolHardware> poolToSolutionMap;
        private GetsModelHint modelHinter;
        /// <summary>
        /// The whole solution is computed during construction, so sizing failures surface as
        /// exceptions from here. SingleSiteSolutionFactory is assigned before the build starts,
        /// and the build uses it.
        /// </summary>
        public GaldaLorMultipleSystemSolutionDetails(Site site, GetsModelHint modelHinter, SingleSiteSolutionFactoryDelegate singleSiteSolutionFactory) {
            Site = site;
            this.modelHinter = modelHinter;
            SingleSiteSolutionFactory = singleSiteSolutionFactory;
            BuildSolutionWithOneOrMoreSystemsPerPool(site);
        }
        public GaldaLorMultipleSystemSolutionDetails(Site site, GetsModelHint modelHinter) : this(site, modelHinter, DefaultSingleSiteSolutionFactory) {
            
        }
        public SingleSiteSolutionFactoryDelegate SingleSiteSolutionFactory { get; private set; }
        public Site Site { get; internal set; }
        public BoundPlatformOSRow PlatformHint { get; set; }
        public StorageSystemInformation SiteSharedStorageSystemInformation { get; private set; }
        public ReadOnlyCollection<IPoolHardware> PoolHardware {
            get {
                // Copies the current pool entries into a new list, so callers get a read-only
                // snapshot with one item per pool.
                List<IPoolHardware> flattened = new List<IPoolHardware>();
                foreach (IPoolHardware item in poolToSolutionMap.Values) {
                    flattened.Add(item);
                }
                return new ReadOnlyCollection<IPoolHardware>(flattened);
            }
            
        }
        
        
        public static GaldaLorSingleSystemSolutionDetails DefaultSingleSiteSolutionFactory(Site singlePoolSite, GetsModelHint modelHinter) {
            return new GaldaLorSingleSystemSolutionDetails(singlePoolSite, modelHinter);
        }
        private void BuildSolutionWithOneOrMoreSystemsPerPool(Site site) {
            AutomaticDictionary<StoragePool, List<IGaldaLorSiteSolutionDetails>> poolSolutions = new AutomaticDictionary<StoragePool, List<IGaldaLorSiteSolutionDetails>>();
            foreach (StoragePool pool in site.StoragePools) {
                // Each pool is sized on its own into a set of single-system solutions.
                poolSolutions[pool].AddRange(BuildSlicedPoolSolutions(pool));
            }
            MergeSinglePoolSitesIntoSelf(poolSolutions);
        }
        private IEnumerable<IGaldaLorSiteSolutionDetails> BuildSlicedPoolSolutions(StoragePool pool) {
            List<IGaldaLorSiteSolutionDetails> results = new List<IGaldaLorSiteSolutionDetails>();
            int estimatedSliceCount = EstimateSliceCount(pool);
            int startSlicingAt = (estimatedSliceCount == 1) ? 1 : (estimatedSliceCount - 1); // start at the guess, or one less than the guess if we didn't guess one.
            int stopSlicingAt = estimatedSliceCount + 240; //if we haven't succeeded at 1 less than the guess, then try up to 240 more systems
            bool success = false;

            // Each pass tries i systems, and each system gets the pool's requirements sliced by i.
            // For an estimate of 3 the passes run from i = 2 up to 243; for an estimate of 1 they
            // run from 1 up to 241. The first pass in which no system throws ends the loop.
            for (int i = startSlicingAt; !success && i < stopSlicingAt + 1; i++) {
                try {
                    for (int s = 0; s < i; s++) {
                        // All i systems get the same dedicated site, since the same requirements
                        // are sliced the same way for each.
                        Site dedicatedSite = MakeDedicatedSiteForPool(pool, i);
                        IGaldaLorSiteSolutionDetails singleSiteSolution = SingleSiteSolutionFactory(dedicatedSite, modelHinter);
                        results.Add(singleSiteSolution);
                    }
                    success = true;
                } catch (SiteHardwareDeterminationException) {
                    continue; //It failed to find the platform.  We can help this by guessing that it is one slice smaller.
                }
            }

            // Reached only when every slice count up to the estimate plus 240 has failed.
            if (!success) {
                throw new SiteHardwareDeterminationException("Couldn't slice properly.");
            }
            return results;
        }
        private int EstimateSliceCount(StoragePool pool) {
            // A hinted model sets the drive limit per system. Without a hint, the largest
            // clustered model is assumed, which gives the smallest estimate.
            BoundPlatformOSRow boundModel = GetDetailsFromModelHint();
            if (boundModel == null) {
                boundModel = AssortedHardwareCalculations.BiggestVersionedModel();
            }
            DriveVitalsByType fewestForEachDriveType = new DriveVitalsByType(boundModel, GetRequestedShelfFromModelHint());
            int guessDrives = AssortedHardwareCalculations.FewestLiveDrivesSatisfyingPoolRequirements(pool, fewestForEachDriveType, boundModel).DriveCountSummary.TotalCount;
            // note: this gets closer, but it doesn't take into account any spare count policy
            int estimatedSliceCount = Util.CeilInt(guessDrives, boundModel.MaxDriveCount);
            return estimatedSliceCount;
        }
        private BoundPlatformOSRow GetDetailsFromModelHint() {
            // The hinter is asked about the whole site, not the pool, so every pool shares the
            // same model hint.
            PlatformModelRequest hint = modelHinter(Site, null);
            if (hint == null) {
                return null;
            }
            if (hint.VersionedPlatform != null) {
                return hint.VersionedPlatform;
            } else if (hint.RequestedModel != null) {
                // When only a model is requested, its bound row with the highest Version is used.
                // FirstOrDefault gives null when the model has no rows, and the caller then falls
                // back to the biggest model.
                var platforms = hint.RequestedModel.GetBoundPlatformOSRows().OrderByDescending((bp) => bp.Version);
                return platforms.FirstOrDefault();
            }
            return null;
        }
        private ShelfClass GetRequestedShelfFromModelHint() {
            PlatformModelRequest hint = modelHinter(Site, null);
            if (hint != null) {
                return hint.ShelfClass;
            }
            // Undetermined is passed on to DriveVitalsByType when no hint is available.
            return ShelfClass.Undetermined;
        }
        private void MergeSinglePoolSitesIntoSelf(AutomaticDictionary<StoragePool, List<IGaldaLorSiteSolutionDetails>> poolSolutions) {
            // Systems are dedicated to individual pools, so no site-wide system information is
            // kept.
            SiteSharedStorageSystemInformation = null;
            Dictionary<StoragePool, GenericPoolHardware> results = new Dictionary<StoragePool, GenericPoolHardware>();
            GenericPoolHardware result;
            foreach (StoragePool pool in poolSolutions.Keys) {
                result = null;
                // The first solution seeds the pool's entry and each later one is added into it.
                // The entry's counts therefore end up as totals across all of the pool's systems.
                foreach (IGaldaLorSiteSolutionDetails singlePoolSiteSolution in poolSolutions[pool]) {
                    if (result == null) {
                        result = ExtractPoolHardwareFromSinglePoolSiteSolution(singlePoolSiteSolution);
                    } else {
                        UpdatePoolHardwareFromSinglePoolSiteSolution(result, singlePoolSiteSolution);
                    }
                }
                results[pool] = result;
            }
            poolToSolutionMap = results;
        }
        private Site MakeDedicatedSiteForPool(StoragePool pool, int slicedBy) {
            // The fresh site shares the original basis but holds just one pool, with the same RAID
            // type and drive type.
            Site freshSite = new Site(pool.Site.Basis);
            StoragePool aPool = freshSite.AddNewStoragePool(pool.RaidType, pool.DriveType);
            foreach (DerivedMediaRequirement d in pool.DerivedMediaRequirements) {
                // Only requirements that fit the new pool are carried over. For slicedBy 3, each
                // one is replaced by its SlicedBy(3) share.
                if (d.PoolMatchesMyExpectations(aPool)) {
                    if (slicedBy > 1) {
                        aPool.Add(d.SlicedBy(slicedBy));
                    } else {
                        aPool.Add(d); //Don't slice it because we've been instructed not to.
                    }
                }
            }
            return freshSite;
        }
        private GenericPoolHardware ExtractPoolHardwareFromSinglePoolSiteSolution(IGaldaLorSiteSolutionDetails poolDedicatedSiteSolution) {
            // Each dedicated site holds a single pool, so more than one pool entry is not
            // supported and throws.
            if (poolDedicatedSiteSolution.PoolHardware.Count > 1) {
                throw new NotImplementedException();
            }
            IPoolHardware source = poolDedicatedSiteSolution.PoolHardware[0];
            // Later consolidation adds into whatever these three properties hold.
            return new GenericPoolHardware(source.StoragePool) {
                DriveInformation = source.DriveInformation,
                ShelfInformation = source.ShelfInformation,
                PoolDedicatedStorageSystemInformation = poolDedicatedSiteSolution.SiteSharedStorageSystemInformation
            };
        }
        private void UpdatePoolHardwareFromSinglePoolSiteSolution(GenericPoolHardware poolHardware, IGaldaLorSiteSolutionDetails poolDedicatedSiteSolution) {
            if (poolDedicatedSiteSolution.PoolHardware.Count > 1) {
                throw new NotImplementedException();
            }
            // Merging works only when every slice chose the same model and drive capacity;
            // otherwise NotImplementedException is thrown.
            ConsolidateStorageSystemInformation(poolHardware.PoolDedicatedStorageSystemInformation, poolDedicatedSiteSolution.SiteSharedStorageSystemInformation);
            IPoolHardware source = poolDedicatedSiteSolution.PoolHardware[0];
            ConsolidateDriveInformation(poolHardware.DriveInformation, source.DriveInformation);
            ConsolidateShelfInformation(poolHardware.ShelfInformation, source.ShelfInformation);
        }
        private void ConsolidateDriveInformation(DriveInformation target, DriveInformation source) {
            if (!source.DriveCapacitySummary.Equals(target.DriveCapacitySummary)) {
                throw new NotImplementedException();
            }
            // Data and parity counts are set together. For example, 20 data and 4 parity merged
            // with another 20 and 4 gives 40 data and 8 parity.
            target.DriveCountSummary.SetDataAndParityCounts(target.DriveCountSummary.DataCount + source.DriveCountSummary.DataCount, target.DriveCountSummary.ParityCount + source.DriveCountSummary.ParityCount);
            target.DriveCountSummary.PolicyBasedSpareCount += source.DriveCountSummary.PolicyBasedSpareCount;
        }
        private void ConsolidateShelfInformation(DriveAndShelfInformation target, DriveAndShelfInformation source) {
            if (!source.DriveCapacitySummary.Equals(target.DriveCapacitySummary)) {
                throw new NotImplementedException();
            }
            // Only the external shelf count is summed.
            target.ShelfInformation.ExternalShelfCount += source.ShelfInformation.ExternalShelfCount;
        }
        private void ConsolidateStorageSystemInformation(StorageSystemInformation target, StorageSystemInformation source) {
            if (!source.ModelName.Equals(target.ModelName)) {
                throw new NotImplementedException();
            }
            // Each slice adds its system count, so three single-system slices give a total of
            // three.
            target.TotalCount += source.TotalCount;
        }
    }
}
