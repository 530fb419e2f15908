/*
 * Loads the sections of a found ASUP from its web folder in the ASUP repository (052's repository
 * provider and loader, filtered by the options given), reports each section as it arrives through
 * ProgressReported, then raises LoadCompleted with results holding the ASUP's query, system and
 * ASUP rows and one AsupSection row per section loaded. Load runs on the caller's thread;
 * TellsMeWhetherToCancel is asked before each section.
 */
using System;
using System.ComponentModel;
using Synergy.AsupFetch;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
    public class LoadsAsupSectionsFromIntranetRepository : Component
    {
        public LoadsAsupSectionsFromIntranetRepository()
        {
        }

        public LoadsAsupSectionsFromIntranetRepository(IContainer container)
        {
            container.Add(this);
        }

        public Func<bool> TellsMeWhetherToCancel { get; set; }

        public event EventHandler<ProgressReportedEventArgs> ProgressReported;

        public event EventHandler<LoadCompletedEventArgs> LoadCompleted;

        public void Load(AsupSearchResults.FoundAsupRow asup, AsupSectionFilterOptions filterOptions)
        {
            var results = new AsupSearchResults();
            var system = asup.FoundSystemRow;
            if (system != null)
            {
                results.SearchQuery.ImportRow(system.QueryRow);
                results.FoundSystem.ImportRow(system);
            }
            results.FoundAsup.ImportRow(asup);

            var loader = new LoadsAsupSectionsViaProvidersAndReportsProgress { TellsMeWhetherToCancel = TellsMeWhetherToCancel };
            loader.AddConfiguredProvider(new ProvidesAsupSectionContentFromRepository(asup.AsupFetchUrl, asup.Subject, asup.Date));
            loader.ProgressReported += (sender, e) =>
            {
                results.AsupSection.Rows.Add(asup.AsupIdentifier, e.RecentlyLoadedSection.Section, e.RecentlyLoadedSection.Content);
                OnProgressReported(new ProgressReportedEventArgs(e.RecentlyLoadedSection.Section, 0, e.NumberOfSectionsLoaded, e.ExpectedNumberOfSections, results));
            };
            loader.Load(filterOptions);
            OnLoadCompleted(new LoadCompletedEventArgs(string.Format("{0} section(s) of {1} loaded", results.AsupSection.Count, asup.AsupIdentifier), results));
        }

        protected virtual void OnProgressReported(ProgressReportedEventArgs e)
        {
            if (ProgressReported != null) ProgressReported(this, e);
        }

        protected virtual void OnLoadCompleted(LoadCompletedEventArgs e)
        {
            if (LoadCompleted != null) LoadCompleted(this, e);
        }
    }
}
