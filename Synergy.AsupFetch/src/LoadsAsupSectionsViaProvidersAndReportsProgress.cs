/*
 * Gathers sections from several providers, filters them, then loads their content one by one while
 * raising a progress event. Providers are added first with AddConfiguredProvider. Load builds the
 * full list of wanted sections for all providers before it fetches any content, so the expected
 * total is known for every progress report. Cancellation, by Cancel or through the
 * TellsMeWhetherToCancel callback, is polled before each section.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace Synergy.AsupFetch
{
    public class LoadsAsupSectionsViaProvidersAndReportsProgress
    {
        public LoadsAsupSectionsViaProvidersAndReportsProgress ()
        {
            configuredProviders = new List<ProvidesAsupSectionContent>();
            results = new Dictionary<ProvidesAsupSectionContent, Dictionary<String, String>>();
        }

        public void AddConfiguredProvider(ProvidesAsupSectionContent provider)
        {
            configuredProviders.Add(provider);
        }
            
        public IEnumerable<FetchedAsupSectionDetail> Load(AsupSectionFilterOptions filterOptions)
        {
            int expectedNumberOfSections = 0;
            int loadedSections = 0;
            Cancelled = false;
            
            // The section lists for all providers are built up front, so the total below stays
            // fixed for the whole run.
            List<FetchedAsupSectionDetail> fetchedSections = BuildListOfWantedSections(filterOptions);
            expectedNumberOfSections += fetchedSections.Count;
            
            foreach (FetchedAsupSectionDetail detail in fetchedSections) {
                // Polled before each section. Returning true stops loading, and the returned list
                // still holds entries whose Content is null for the sections not reached.
                if (Cancelled || (TellsMeWhetherToCancel != null && TellsMeWhetherToCancel())) {
                    Cancelled = true;
                    break;
                }
                
                // Goes through the provider's caching indexer, so a second Load over the same
                // provider reuses the stored text.
                detail.Content = detail.Provider[detail.Section];
                loadedSections++;
                if (ProgressReported != null) {
                    ProgressEventArgs args = new ProgressEventArgs() {
                        ExpectedNumberOfSections = expectedNumberOfSections,
                        NumberOfSectionsLoaded = loadedSections,
                        RecentlyLoadedSection = detail
                    };
                    // For example, with 40 wanted sections the handler sees counts of 1 of 40,
                    // then 2 of 40, and so on, each raised after a section loads.
                    ProgressReported(this, args);
                }
            }
            
            return fetchedSections;
        }

        private List<FetchedAsupSectionDetail> BuildListOfWantedSections(AsupSectionFilterOptions filterOptions)
        {
            List<FetchedAsupSectionDetail> fetchedSections = new List<FetchedAsupSectionDetail>();
            
            foreach (ProvidesAsupSectionContent configuredProvider in configuredProviders) {
                // The list follows providers in the order they were added, then each provider's
                // own key order.
                Dictionary<string, bool> wantedSections = DetermineWantage(configuredProvider, filterOptions);                    
                foreach (String section in wantedSections.Keys) {
                    FetchedAsupSectionDetail detail = new FetchedAsupSectionDetail() {
                        Provider = configuredProvider,
                        Section = section,
                        Content = null
                    };
                    
                    fetchedSections.Add(detail);
                }
            }
            
            return fetchedSections;
        }
            
        /// <summary>
        /// Starts with every section wanted, clears flags according to the filter options, then
        /// drops the cleared names.
        /// </summary>
        private static Dictionary<String, bool> DetermineWantage(ProvidesAsupSectionContent provider, AsupSectionFilterOptions filterOptions)
        {
            Dictionary<String, bool> wantage = DetermineInitialSectionWantage(provider);
            DeterminesWhichAsupSectionsToLoad.ReviseSectionWantageBySectionLoadOptions(filterOptions, wantage);
            RemoveUnwantedSectionsFromSectionWantageArray(wantage);
            return wantage;
        }

        private static Dictionary<String, bool> DetermineInitialSectionWantage(ProvidesAsupSectionContent provider)
        {
            Dictionary<string, bool> wantage = new Dictionary<string, bool>();
            foreach (string key in provider.Keys) {
                wantage[key] = true;
            }
            return wantage;
        }

        private static void RemoveUnwantedSectionsFromSectionWantageArray(Dictionary<string, bool> wantage)
        {
            // The unwanted names are copied to a list first, because removing keys while
            // enumerating the dictionary would throw.
            List<String> unwantedSections = wantage.Keys.Where(k => wantage[k] == false).ToList();
            foreach (String unwantedSection in unwantedSections) {
                wantage.Remove(unwantedSection);
            }
        }

        public void Cancel()
        {
            Cancelled = true;
        }
        
        public event EventHandler<ProgressEventArgs> ProgressReported;
        /// <summary>
        /// Optional; when it is null, only Cancel stops Load early.
        /// </summary>
        public Func<bool> TellsMeWhetherToCancel { get; set; }
        
        public bool Cancelled { get; private set; }

        private List<ProvidesAsupSectionContent> configuredProviders;
        private Dictionary<ProvidesAsupSectionContent, Dictionary<String, String>> results;
        
        /// <summary>
        /// During one Load, NumberOfSectionsLoaded counts from 1 up to ExpectedNumberOfSections.
        /// </summary>
        public class ProgressEventArgs : EventArgs {
            public FetchedAsupSectionDetail RecentlyLoadedSection { get; internal set; }
            public int NumberOfSectionsLoaded { get; internal set; }
            public int ExpectedNumberOfSections { get; internal set; }
        }
        
        /// <summary>
        /// One provider and section pair; Content stays null until Load reaches it.
        /// </summary>
        public class FetchedAsupSectionDetail {
            public ProvidesAsupSectionContent Provider { get; internal set; }
            public String Section { get; internal set; }
            public String Content { get; internal set; }
        }
    }
}
