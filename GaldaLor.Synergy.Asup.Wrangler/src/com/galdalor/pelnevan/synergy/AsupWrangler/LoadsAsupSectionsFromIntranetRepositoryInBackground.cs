/*
 * LoadsAsupSectionsFromIntranetRepository on a BackgroundWorker: Load returns at once, and
 * ProgressReported and LoadCompleted are raised on the thread that called Load. A failure ends the
 * load with LoadCompleted carrying its message and no sections.
 */
using System.ComponentModel;
using Synergy.AsupFetch;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
    /// <summary>
    /// Runs the inherited load on a BackgroundWorker by redirecting the base class's virtual event
    /// raisers. DoWork calls the base Load, and the overrides below pass its event args to
    /// ReportProgress. ProgressChanged then raises the real events through the base raisers,
    /// telling them apart by the type of UserState. Load hides the base method rather than
    /// overriding it, so a call through a base-typed reference runs the synchronous load.
    /// </summary>
    public class LoadsAsupSectionsFromIntranetRepositoryInBackground : LoadsAsupSectionsFromIntranetRepository
    {
        private BackgroundWorker worker;

        public LoadsAsupSectionsFromIntranetRepositoryInBackground()
        {
        }

        public LoadsAsupSectionsFromIntranetRepositoryInBackground(IContainer container) : base(container)
        {
        }

        public new void Load(AsupSearchResults.FoundAsupRow asup, AsupSectionFilterOptions filterOptions)
        {
            // Each call makes a new worker and stores it in the field that the overrides report
            // through.
            worker = new BackgroundWorker { WorkerReportsProgress = true };
            worker.DoWork += (sender, e) => base.Load(asup, filterOptions);
            worker.ProgressChanged += (sender, e) =>
            {
                // Only the two overrides report progress, so any UserState that is not
                // ProgressReportedEventArgs must be LoadCompletedEventArgs.
                if (e.UserState is ProgressReportedEventArgs) base.OnProgressReported((ProgressReportedEventArgs)e.UserState);
                else base.OnLoadCompleted((LoadCompletedEventArgs)e.UserState);
            };
            worker.RunWorkerCompleted += (sender, e) =>
            {
                if (e.Error != null) base.OnLoadCompleted(new LoadCompletedEventArgs(e.Error.Message, new AsupSearchResults()));
            };
            worker.RunWorkerAsync();
        }

        protected override void OnProgressReported(ProgressReportedEventArgs e)
        {
            worker.ReportProgress(0, e);
        }

        protected override void OnLoadCompleted(LoadCompletedEventArgs e)
        {
            worker.ReportProgress(0, e);
        }
    }
}
