/*
 * Computes, entirely within its constructor, the hardware each site needs for one vendor in one
 * year after purchase. The workloads are copied and fed to a MediaDerivationEngine for the vendor,
 * which produces a site-and-pool allocator for that year. The SiteHardwareDeterminator then turns
 * the allocator and the model hinter into hardware for each site. The summary methods only flatten
 * the stored per-site results, and any exception from the determination propagates out of the
 * constructor.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic {
    using System;
    using System.Collections.Generic;
    using System.Collections.ObjectModel;
    using System.Linq;
    using CommonMath;

    /// <summary>
    /// Encapsulates all of the allocation logic involved in getting from a set of use cases
    /// to a set of site hardware results, for a given vendor *and a given year* of the model.
    /// </summary>
    [Serializable]
    public class ResultsForYearForVendor {
        private List<IUseCase> useCases;
        private List<ISiteHardware> allSiteHardware;
        /// <summary>
        /// Callback that supplies the model and release request for a site and pool during
        /// determination.
        /// </summary>
        private GetsModelHint modelHinter;
        /// <summary>
        /// Set as a side effect of CreateSiteAndPoolAllocator; Sites reads it.
        /// </summary>
        private SiteAndPoolAllocator siteAndPoolAllocator;
        
        public ResultsForYearForVendor(IVendor vendor, int yearsSincePurchase,
                                       IEnumerable<IUseCase> useCases, GetsModelHint modelHinter)
        {
            // Must be assigned before DetermineKnownSiteHardware runs; setting the property later
            // does not redo the determination.
            this.SiteHardwareDeterminator = new GaldaLorSolutionFactory();
            this.Vendor = vendor;
            this.YearsSincePurchase = yearsSincePurchase;
            // Copied, so later changes to the caller's workload set do not affect this result.
            this.useCases = new List<IUseCase>(useCases);
            this.modelHinter = modelHinter;
            this.allSiteHardware = DetermineKnownSiteHardware();
        }

        public int YearsSincePurchase { get; private set; }

        public IVendor Vendor { get; private set; }

        public IDeterminesSiteHardware SiteHardwareDeterminator { get; set; }

        public ReadOnlyCollection<IUseCase> UseCases {
            get { return new ReadOnlyCollection<IUseCase>(this.useCases); }
        }

        public ReadOnlyCollection<ISiteHardware> SiteHardwareForAllSites {
            get { return new ReadOnlyCollection<ISiteHardware>(this.allSiteHardware); }
        }

        public ReadOnlyCollection<Site> Sites {
            get { return this.siteAndPoolAllocator.Sites; }
        }

        /// <summary>
        /// Lazily yields shelf summaries site by site, in the order the determinator returned the
        /// sites.
        /// </summary>
        public IEnumerable<DriveAndShelfInformation> SummarizeShelfInformation()
        {
            foreach (ISiteHardware siteHardware in this.SiteHardwareForAllSites) {
                foreach (DriveAndShelfInformation shelfInfo in siteHardware.SummarizeShelfInformation()) {
                    yield return shelfInfo;
                }
            }
        }

        public IEnumerable<DriveInformation> SummarizeDriveInformation()
        {
            foreach (ISiteHardware siteHardware in this.SiteHardwareForAllSites) {
                foreach (DriveInformation driveInfo in siteHardware.SummarizeDriveInformation()) {
                    yield return driveInfo;
                }
            }
        }

        /// <summary>
        /// Unlike the other two summaries, this one skips null entries.
        /// </summary>
        public IEnumerable<StorageSystemInformation> SummarizeStorageSystemInformation()
        {
            foreach (ISiteHardware siteHardware in this.SiteHardwareForAllSites) {
                foreach (StorageSystemInformation systemInfo in siteHardware.SummarizeStorageSystemInformation()) {
                    if (systemInfo != null) {
                        yield return systemInfo;
                    }
                }
            }
        }

        #region Summarization/determination methods
        private List<ISiteHardware> DetermineKnownSiteHardware() {
            List<ISiteHardware> hardwareList = new List<ISiteHardware>();
            var siteAndPoolAllocator = CreateSiteAndPoolAllocator();

            // The allocator already holds the year's sites and pools, so this call only chooses
            // hardware per site, using modelHinter for model hints.
            foreach (ISiteHardware siteHardware in SiteHardwareDeterminator.DetermineSiteHardwareToMeetCapacityRequirements(siteAndPoolAllocator, modelHinter)) {
                hardwareList.Add(siteHardware);
            }
            return hardwareList;
        }

        private SiteAndPoolAllocator CreateSiteAndPoolAllocator() {

            MediaDerivationEngine mediaEngine = CreateMediaDerivationEngine();

            siteAndPoolAllocator = mediaEngine.ProduceSiteAndPoolAllocatorForYear(YearsSincePurchase);

            return siteAndPoolAllocator;
        }

        private MediaDerivationEngine CreateMediaDerivationEngine() {

            MediaDerivationEngine mediaEngine = new MediaDerivationEngine(Vendor);

            foreach(IUseCase useCase in UseCases) {
                mediaEngine.AddUseCase(useCase);
            }

            return mediaEngine;
        }
        #endregion
    }
}
