/*
 * Turns a report summary into bindable values for a results screen: usable capacity in both unit
 * systems, a status colour, and two chart series lists. BuildResult stores the summary, announces
 * the values computed from it and rebuilds the charts. Changing the unit index puts one capacity
 * chart in front, sets the unit label and rebuilds the charts in that unit.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.DataAnnotations;

using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.CommonMath.Units;
using GaldaLor.Synergy.StorageWorkBench.Model;

namespace GaldaLor.Synergy.StorageWorkBench.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class ResultSummaryViewModel : INotifyPropertyChanged
    {
        private const string UnitsTiB = "TiB";
        private const string UnitsTB = "TB";

        #region Public Bindable Properties

        public string SelectedResultsUnits { get; set; }

        public int CapacityZIndexTiB { get; set; }

        public int CapacityZIndexTB { get; set; }

        public List<ChartSeriesItem> CapacityChartSeries { get; private set; }

        public List<ChartSeriesItem> DiskCountChartSeries { get; private set; }

        public ReportSummary Summary { get; private set; }

        public decimal UsableCapacity_TiB => Summary.UsableSize_TiB;

        /// <summary>
        /// Derived from the TiB figure by casting through the unit types, so it always follows the
        /// current Summary.
        /// </summary>
        public decimal UsableCapacity_TB => (decimal)(TB)(TiB)UsableCapacity_TiB;

        public string PortStatus { get; set; }

        /// <summary>
        /// Black only when the status text equals the Sufficient enum name; any other text gives Red.
        /// </summary>
        public string DiskStatusTextColor => Summary.DiskAssignmentStatus.Equals(Enum.GetName(typeof(DiskStatus), DiskStatus.Sufficient)) ? "Black" : "Red" ;

        #endregion

        #region Public Commands And Actions

        private int selectedResultsUnitsIndex;

        public int SelectedResultsUnitsIndex
        {
            get { return selectedResultsUnitsIndex; }
            set
            {
                selectedResultsUnitsIndex = value;
                // Index 0 raises the TiB chart to 99 and index 1 the TB chart; any other index
                // leaves both at 0 and labels the units TB.
                CapacityZIndexTiB = SelectedResultsUnitsIndex == 0 ? 99 : 0;
                CapacityZIndexTB = SelectedResultsUnitsIndex == 1 ? 99 : 0;
                SelectedResultsUnits = SelectedResultsUnitsIndex == 0 ? UnitsTiB : UnitsTB;
                BuildChart();
            }
        }

        #endregion

        #region CTor
        public ResultSummaryViewModel()
        {
            // Matches the index-0 state without going through the index setter, so no charts exist
            // until BuildResult runs.
            SelectedResultsUnits = UnitsTiB;
            CapacityZIndexTiB = 99;
            CapacityZIndexTB = 0;
            Summary = new ReportSummary();
        }
        #endregion

        #region Helper Functions

        public void BuildResult(ReportSummary summary)
        {
            Summary = summary;
            // These properties have no setters, so their change must be raised here after Summary
            // is replaced.
            OnPropertyChanged("UsableCapacity_TiB");
            OnPropertyChanged("UsableCapacity_TB");
            OnPropertyChanged("DiskStatusTextColor");

            BuildChart();
        }

        private void BuildChart()
        {
            // Picks the capacity matching the unit label passed on, so chart values and label
            // agree.
            decimal usableCap = SelectedResultsUnits == UnitsTB ? UsableCapacity_TB : UsableCapacity_TiB;
            
            CapacityChartSeries = ChartSeriesBuilder.BuildCapacityChartSeries(Summary.MarketingCapacity_TB, usableCap, SelectedResultsUnits);
            DiskCountChartSeries = ChartSeriesBuilder.BuildDiskCountChartSeries(Summary.DriveCountSummary);
        }

        #endregion

        #region INotifyPropertyChanged Interface
        public event PropertyChangedEventHandler PropertyChanged;
        // Auto-generated OnPropertyChanged method. 
        protected virtual void OnPropertyChanged(string propertyName)
        {
            var handler = PropertyChanged;
            if (handler != null) handler(this, new PropertyChangedEventArgs(propertyName));
        }
        #endregion

    }

}
