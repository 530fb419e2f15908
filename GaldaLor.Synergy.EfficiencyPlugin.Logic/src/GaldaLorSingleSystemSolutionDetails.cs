/*
 * Tries to serve a whole site with one storage system. The constructor takes platform constraints
 * from the optional hinter and walks the matching bound platform/OS rows, from the smallest
 * maximum raw capacity upward. It keeps the first row for which
 * SpecifiesPoolShelvesAssumingSingleSystems can lay out every pool's shelves. That platform
 * becomes the site's shared system, with a count of one and the bound row as its Tag, and the
 * per-pool layout backs PoolHardware.
 */
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Data;

using GaldaLor.Synergy.Data;
using System.Linq;

using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.Units;
using System.Collections;



namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    public class GaldaLorSingleSystemSolutionDetails : IGaldaLorSiteSolutionDetails
    {
        /// <summary>
        /// Filled only by a successful layout, so it is always set once construction completes.
        /// </summary>
        Dictionary<StoragePool, GenericPoolHardware> poolToSolutionMap;
        /// <summary>
        /// Default constraints when no hinter is given; otherwise whatever the hinter returns for
        /// this site and pool.
        /// </summary>
        PlatformModelRequest effectivePlatformConstraints;

        /// <exception cref="SiteHardwareDeterminationException">
        /// <para>
        /// GaldaLorSingleSystemSolutionDetails.DeterminePlatformModelMatchingSiteRequirements() failed to identify an appropriate PlatformModel
        /// </para>
        /// </exception>
        public GaldaLorSingleSystemSolutionDetails(Site site) : this(site, null)
        {
        }
        
        /// <exception cref="SiteHardwareDeterminationException">
        /// <para>
        /// GaldaLorSingleSystemSolutionDetails.DeterminePlatformModelMatchingSiteRequirements() failed to identify an appropriate PlatformModel
        /// </para>
        /// </exception>
        public GaldaLorSingleSystemSolutionDetails(Site site, GetsModelHint modelHinter) : this(site, modelHinter, null) 
        {
        }
        
        /// <exception cref="SiteHardwareDeterminationException">
        /// <para>
        /// GaldaLorSingleSystemSolutionDetails.DeterminePlatformModelMatchingSiteRequirements() failed to identify an appropriate PlatformModel
        /// </para>
        /// </exception>
        public GaldaLorSingleSystemSolutionDetails(Site site, GetsModelHint modelHinter, StoragePool reallyForPool)
        {
            Site = site;
            // reallyForPool is only stored and passed to the hinter; the layout below still covers
            // every pool of the site.
            Pool = reallyForPool;

            if (modelHinter == null)
            {
                effectivePlatformConstraints = new PlatformModelRequest();
            }
            else
            {
                effectivePlatformConstraints = modelHinter(site, reallyForPool);
            }
            
            var equalSharePlatform = DeterminePlatformModelMatchingSiteRequirementsAndStockPoolSolutionMap();
            if (equalSharePlatform == null)
            {
                throw new SiteHardwareDeterminationException("single system solver: couldn't determine solution.");
            }

            SiteSharedStorageSystemInformation = equalSharePlatform;
        }

        public Site Site { get; internal set; }
        public StoragePool Pool { get; internal set; }
        public StorageSystemInformation SiteSharedStorageSystemInformation { get; private set; }
        public ReadOnlyCollection<IPoolHardware> PoolHardware
        {
            // Builds a new read-only list on each access, in the dictionary's enumeration order.
            get { return new ReadOnlyCollection<IPoolHardware>(poolToSolutionMap.Values.Cast<IPoolHardware>().ToList()); }
        }

        StorageSystemInformation DeterminePlatformModelMatchingSiteRequirementsAndStockPoolSolutionMap()
        {
            // The query is deferred, and the loop stops at the first qualifying platform, so
            // larger platforms are never tried once a smaller one fits.
            foreach (var bm in DetermineBoundPlatformsMatchingConstraints())
            {
                if (StockPoolSolutionMapIfVersionedModelQualifies(bm))
                {
                    // The count of 1 and the bound row as Tag are what GaldaLorModelBuilder reads
                    // back to make the single system row.
                    return new StorageSystemInformation(bm.PlatformModelRow.Name, 1, bm);
                }
            }
            return null;
        }

        IEnumerable<DM.BoundPlatformOSRow> DetermineBoundPlatformsMatchingConstraints()
        {
            IEnumerable<DM.BoundPlatformOSRow> bmrows = effectivePlatformConstraints.EffectiveRelease.GetBoundPlatformOSRows();

            // A requested model narrows the candidates to that model id and skips the StorEff
            // support check; otherwise only rows that StorEffCompatibilityTracker supports remain.
            if (effectivePlatformConstraints.RequestedModel != null)
            {
                // it's not a "release" if it doesn't contain the model, right?
                bmrows = bmrows.Where(bm => bm.PlatformModelId == effectivePlatformConstraints.RequestedModel.PlatformModelId);
            }
            else
            {
                bmrows = bmrows.Where(bm => StorEffCompatibilityTracker.IsSupportedByStorEff(bm));
            }

            // Sorting by ascending MaxRawCapacity_GB makes the smallest qualifying platform win.
            bmrows = bmrows.Where(bm => StorEffCompatibilityTracker.SupportsShelfClass(bm, effectivePlatformConstraints.ShelfClass))
                           .OrderBy(bm => bm.MaxRawCapacity_GB);

            return bmrows;
        }

        bool StockPoolSolutionMapIfVersionedModelQualifies(DM.BoundPlatformOSRow versionedModel)
        {

            SpecifiesPoolShelvesAssumingSingleSystems poolShelfSpecer = new SpecifiesPoolShelvesAssumingSingleSystems();
            var resultMap = poolShelfSpecer.GetPoolShelvesForThisSystem(Site.StoragePools, versionedModel, effectivePlatformConstraints.ShelfClass);

            // A null map means this platform cannot hold the site's pools; any earlier map stays
            // as it was.
            if (resultMap == null)
            {
                return false;
            }
            else
            {
                poolToSolutionMap = resultMap;
                return true;
            }
        }
    }
}
