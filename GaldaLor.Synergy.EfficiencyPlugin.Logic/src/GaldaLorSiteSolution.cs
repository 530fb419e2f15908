/*
 * Chooses how a site's hardware is described and exposes it. The constructor first tries a single
 * shared system; only when that throws SiteHardwareDeterminationException does it fall back to
 * multiple systems, and any other exception passes through. The portable model is built lazily
 * from whichever details were chosen, and the summary methods walk that same pool hardware.
 */
using System.Collections.Generic;
using System.Linq;
using System.Collections.ObjectModel;


using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Model.Portability;


namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    public class GaldaLorSiteSolution : ISiteHardware
    {
        PortableModel cachedPortableModel;

        public GaldaLorSiteSolution(Site site, GetsModelHint modelHinter)
        {
            Site = site;

            try
            {
                GaldaLorSolutionDetails = new GaldaLorSingleSystemSolutionDetails(site, modelHinter);
            }
            catch (SiteHardwareDeterminationException)
            {
                // The multiple-system solver gets the same hinter that the failed single-system
                // attempt used.
                GaldaLorSolutionDetails = new GaldaLorMultipleSystemSolutionDetails(site, modelHinter);
            }
        }

        #region Model Point-of-Contact begin

        public Site Site {get; internal set;}
        public IGaldaLorSiteSolutionDetails GaldaLorSolutionDetails { get; private set; }
        public PortableModel PortableModel
        {
            get
            {
                // Built on first access and cached; if the builder throws, nothing is cached and
                // the next access builds again.
                if (cachedPortableModel == null)
                {
                    var modelBuilder = new GaldaLorModelBuilder();
                    modelBuilder.AddSolution(GaldaLorSolutionDetails);
                    cachedPortableModel = modelBuilder.Model;
                }
                return cachedPortableModel;
            }
        }

        #endregion


        #region API for generalizing solution description from differing layouts
        public StorageSystemInformation SiteSharedStorageSystemInformation
        {
            get { return GaldaLorSolutionDetails.SiteSharedStorageSystemInformation; }
        }

        public ReadOnlyCollection<IPoolHardware> PoolHardware
        {
            get { return GaldaLorSolutionDetails.PoolHardware; }
        }

        /// <summary>
        /// These are lazy iterators: each enumeration reads PoolHardware afresh, and the
        /// single-system details rebuild that list on every access.
        /// </summary>
        public IEnumerable<DriveAndShelfInformation> SummarizeShelfInformation()
        {
            foreach (var ph in PoolHardware)
            {
                yield return ph.ShelfInformation;
            }
        }

        public IEnumerable<DriveInformation> SummarizeDriveInformation()
        {
            foreach (var ph in PoolHardware)
            {
                yield return ph.DriveInformation;
            }
        }

        public IEnumerable<StorageSystemInformation> SummarizeStorageSystemInformation()
        {
            // The shared system comes first, then the dedicated systems pool by pool; null or
            // zero-count entries are skipped, so a site may yield nothing.
            if (SiteSharedStorageSystemInformation != null && SiteSharedStorageSystemInformation.TotalCount > 0)
            {
                yield return SiteSharedStorageSystemInformation;
            }

            foreach (var ph in PoolHardware)
            {
                if (ph.PoolDedicatedStorageSystemInformation != null &&
                        ph.PoolDedicatedStorageSystemInformation.TotalCount > 0)
                {
                    yield return ph.PoolDedicatedStorageSystemInformation;
                }
            }
        }
        #endregion
    }
}
