/*
 * Presents a storage system's summary for display. The constructor takes the selected system from
 * the given StorageViewModel and starts with an empty ReportSummary. BuildResult swaps in a new
 * summary and rebuilds both chart series from it. UsableSize_TiB reads through to the current
 * Summary. Change notification is declared with aspect attributes and an explicitly implemented
 * PropertyChanged event.
 */
using System.Collections.Generic;
using System.ComponentModel;

using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.StorageWorkBench.Model;

namespace GaldaLor.Synergy.StorageWorkBench.ViewModel
{
    /// <summary>
    /// Pairs a disk size label with an integer RAID group size, both set once in the constructor
    /// and read-only afterwards.
    /// </summary>
    public class DiskSizeBestRGSize
    {
        //Disk Size(G)
        public DiskSizeBestRGSize(string disksize, int bestRGsize)
        {
            Disksize = disksize;
            BestRGSize = bestRGsize;
        }
        public string Disksize { get; private set; }
        public int BestRGSize { get; private set; }
    }

    [PropertyChangedTarget]
    public class StorageSummaryViewModel : IHaveOnPropertyChangedMethod, INotifyPropertyChanged
    {
        private readonly StorageSystem storageSystem;
        private StorageViewModel myStorageViewModel;
       
        [AutoNotifyPropertyChanged]
        public List<ChartSeriesItem> CapacityChartSeries { get; private set; }
        [AutoNotifyPropertyChanged]
        public List<ChartSeriesItem> DiskCountChartSeries { get; private set; }

        [AutoNotifyPropertyChanged]
        [AlsoNotifyForDerivedProperties("MarketCapacity", "ActualUsableCapacity", "EstimatedUsableCapacity", "SpareDisks","ParityDisks","DataDisks")]
        public ReportSummary Summary { get; private set; }

        public StorageSummaryViewModel(StorageViewModel storageViewModel)
        {
            // Called first, before any auto-notified property is assigned.
            this.InitializeAspects();
            storageSystem = storageViewModel.SelectedSystem;
            myStorageViewModel = storageViewModel;

            // Summary is never null once construction ends, which UsableSize_TiB relies on because
            // it dereferences Summary without a check.
            BuildResult(new ReportSummary());
        }

        public decimal UsableSize_TiB
        {
            get
            {
                return Summary.UsableSize_TiB;
            }
        }
        public void BuildResult(ReportSummary summary)
        {
            Summary = summary;

            // Marketed capacity in TB and usable capacity in TiB go into one chart, with "TiB"
            // passed as the unit label.
            CapacityChartSeries = ChartSeriesBuilder.BuildCapacityChartSeries(Summary.MarketingCapacity_TB, UsableSize_TiB,"TiB" );
            DiskCountChartSeries = ChartSeriesBuilder.BuildDiskCountChartSeries(Summary.DriveCountSummary);
            
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("UsableSize_TiB");
        }

        #region property changed stuff
        public event PropertyChangedEventHandler PropertyChanged;
        
        protected virtual void OnPropertyChanged(string propertyName)
        {
            var handler = PropertyChanged;
            if (handler != null) handler(this, new PropertyChangedEventArgs(propertyName));
        }
        void IHaveOnPropertyChangedMethod.OnPropertyChanged(string propertyName)
        {
            OnPropertyChanged(propertyName);
        }

        protected virtual void InitializeAspects()
        {
        }
        /// <summary>
        /// These accessors forward to the public PropertyChanged event, so handlers added through
        /// the interface or directly share one invocation list.
        /// </summary>
        event PropertyChangedEventHandler INotifyPropertyChanged.PropertyChanged
        {
            add
            {
                PropertyChanged += value;
            }
            remove
            {
                PropertyChanged -= value;
            }
        }
        #endregion
    }
}
