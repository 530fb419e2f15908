/*
 * Presents sizing figures for a summary view: requested capacity split into NAS and SAN, the
 * capacity needed and provided, disk and shelf counts, port counts and estimated IOPS, in TiB and
 * TB where capacity applies. BindEvents stores the gatherer and subscribes to its PropertyChanged.
 * Every figure is a getter computed on demand from the gatherer's Inputs and Results, so the
 * change handler only raises notifications naming the getters the view should re-read. The units
 * index sets the TiB and TB stacking order and the units caption together.
 */
using System.ComponentModel;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.RAID;
using GaldaLor.Synergy.CommonMath.Units;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.QuickPlatformSelector.Model;
using GaldaLor.Synergy.QuickPlatformSelector.Util;
using GaldaLor.Synergy.QuickPlatformSelector.Resource;

namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    public class ResultsSummaryViewModel : PropertyNotifier
    {
        #region private fields

        private const string UnitsTiB = "TiB";
        private const string UnitsTB = "TB";
        private const string IopsLabelSSD = "Disk IOPS (@1ms)";
        private const string IopsLabelOther = "Disk IOPS (@20ms)";

        private IGatheredEverything gatherer;

        private int selectedResultsUnitsIndex;
        private int capacityZIndexTB;
        /// <summary>
        /// Starts at 99 so the TiB figures sit on top, which matches the default units index 0 and
        /// the TiB caption.
        /// </summary>
        private int capacityZIndexTiB = 99;
        #endregion

        #region inputs
        
        public UserInputsAndSelectionsWeNeedToSave Inputs
        {
            get
            {
                // Null until BindEvents has supplied a gatherer.
                if (gatherer == null)
                    return null;

                return gatherer.Inputs;
            }
        }

        #endregion

        #region results

        public ResultsWeNeedToPresent Results
        {
            get
            {
                if (gatherer == null)
                    return null;

                return gatherer.Results;
            }
        }

        /// <summary>
        /// Like the other disk, shelf and port counts below, this reads Results with no null check,
        /// so a gatherer must already be bound. Only a missing Consumption gives 0.
        /// </summary>
        public int DataDisks
        {
            get
            {
                if (Results.Consumption != null)
                {
                    return Results.Consumption.ConsumedDisks.DataCount;
                }
                return 0;
            }
        }

        public int ParityDisks
        {
            get
            {
                if (Results.Consumption != null)
                {
                    return Results.Consumption.ConsumedDisks.ParityCount;
                }
                return 0;
            }
        }

        public int PolicySpareDisks
        {
            get
            {
                if (Results.Consumption != null)
                {
                    return Results.Consumption.ConsumedDisks.PolicyBasedSpareCount;
                }
                return 0;
            }
        }

        public int SpareDisks
        {
            get
            {
                if (Results.Consumption != null)
                {
                    return Results.Consumption.ConsumedDisks.ShelfRoundingSpareCount;
                }
                return 0;
            }
        }

        public int DedicatedDisks
        {
            get
            {
                if (Results.Consumption != null)
                {
                    return Results.Consumption.ConsumedDisks.DedicatedCount;
                }
                return 0;
            }
        }

        public int MirrorDisks
        {
            get
            {
                if (Results.Consumption != null)
                {
                    return Results.Consumption.ConsumedDisks.MirrorCount;
                }
                return 0;
            }
        }

        public int TotalDisks
        {
            get
            {
                if (Results.Consumption != null)
                {
                    return Results.Consumption.ConsumedDisks.TotalCount;
                }
                return 0;
            }
        }

        /// <summary>
        /// Zero when no consumption has been computed yet.
        /// </summary>
        public int MarketingTB => Results.Consumption?.ConsumedRawTB ?? 0;
        
        /// <summary>
        /// Each requested figure is computed in TiB and converted by the unit cast. The TB totals
        /// are therefore sums of the separately converted NAS and SAN parts.
        /// </summary>
        public decimal RequestedNASTiB => CalculateNASRequirement().Value;

        public decimal RequestedNASTB => ((TB) CalculateNASRequirement()).Value;

        public decimal RequestedSANTiB => CalculateSANRequirement().Value;

        public decimal RequestedSANTB => ((TB) CalculateSANRequirement()).Value;

        public decimal RequestedTiB => RequestedNASTiB + RequestedSANTiB;

        public decimal RequestedTB => RequestedNASTB + RequestedSANTB;

        /// <summary>
        /// The SAN share is the total data size times the SAN proportion, so 100 TiB with a
        /// proportion of 0.3 gives 30 TiB. Missing inputs or selections surface as a
        /// NullReferenceException and count as zero.
        /// </summary>
        private TiB CalculateSANRequirement()
        {
            try
            {
                return Inputs.StorageRequirementSelections.TotalDataSize * (decimal) Inputs.StorageRequirementSelections.SANProportion;
            }
            catch (System.NullReferenceException)
            {
                return (TiB) new decimal(0);
            }
        }

        private TiB CalculateNASRequirement()
        {
            try
            {
                // NAS takes what remains of the total after the SAN share. For example, 100 TiB
                // less 30 TiB gives 70 TiB, so the two parts add back up to the total.
                return Inputs.StorageRequirementSelections.TotalDataSize - CalculateSANRequirement();
            }
            catch (System.NullReferenceException)
            {
                return (TiB) new decimal(0);
            }
        }

        public decimal SANYieldNeededTiB => Results.SANPoolRequirement.Value;

        /// <summary>
        /// TB is reached through TiB, so the pool requirement is treated as a TiB amount before it
        /// is converted.
        /// </summary>
        public decimal SANYieldNeededTB => ((TB) Results.SANPoolRequirement).Value;

        public decimal NASYieldNeededTiB => Results.NASPoolRequirement.Value;

        public decimal NASYieldNeededTB => ((TB) Results.NASPoolRequirement).Value;

        public decimal YieldNeededTiB => SANYieldNeededTiB + NASYieldNeededTiB;

        public decimal YieldNeededTB => SANYieldNeededTB + NASYieldNeededTB;

        public decimal YieldProvidedTiB
        {
            get
            {
                try
                {
                    // Usable capacity counts only the data disks; parity, spare, dedicated and
                    // mirror disks add nothing. A missing drive summary or consumption throws here
                    // and is shown as zero.
                    var capacity = CalculateEstimatedCapacity(Results.DriveSummaryInformation, Results.Consumption.ConsumedDisks.DataCount);
                    return ((TiB) capacity).Value;
                }
                catch (System.NullReferenceException)
                {
                    return new decimal(0);
                }
            }
        }

        /// <summary>
        /// Rewraps the TiB decimal as a TiB amount so the unit cast can convert it to TB.
        /// </summary>
        public decimal YieldProvidedTB => ((TB)((TiB)YieldProvidedTiB)).Value;

        private GiB CalculateEstimatedCapacity(DriveSummary driveSummary, int dataCount)
        {
            // Zero or negative counts return zero before the drive summary is touched, so a null
            // summary causes no error in that case.
            if (dataCount <= 0)
                return (GiB) new decimal(0);

            // Per-disk yield after overheads, in GiB, times the data disk count. For example, 10
            // disks at 500 GiB each give 5000 GiB, which the caller then converts to TiB.
            GiB estimatedCapacity  = driveSummary.RightSizedCapacity.PerDiskYieldAfterOverheads() * dataCount;

            return estimatedCapacity;
        }

        public string IOPSLabel
        {
            get
            {
                // Default the IOPS Label to 20 ms, since this is the "slowest speed" that we target.
                // Switch to 1 ms when we are targeting an all-flash system.
                string iopsLabel = IopsLabelOther;
                if (Inputs != null && Inputs.DiskShelfAndOperatingSystemSelections != null && Inputs.DiskShelfAndOperatingSystemSelections.SelectedDrive != null 
                    && Inputs.DiskShelfAndOperatingSystemSelections.SelectedDrive.DriveType == DriveType.SSD)
                {
                    iopsLabel = IopsLabelSSD;
                }
                return iopsLabel;
            }
        }

        public decimal IOPS
        {
            get
            {
                // Zero when there are no results or no performance estimate.
                if (Results != null && Results.RoughPerformanceInformation != null)
                    return Results.RoughPerformanceInformation.RoughlyEstimatedRandomReadsFromDisk_IOPS;

                return new decimal(0);
            }
        }

        public string PlatformModel
        {
            get
            {
                // Empty when no model is selected. Inputs itself must be available.
                if (Inputs.SelectedModel == null)
                    return string.Empty;

                return Inputs.SelectedModel.ModelNumber;
            }
        }

        public int InternalDiskCount
        {
            get
            {
                if (Results.Consumption != null)
                {
                    return Results.Consumption.ConsumedShelvesAndPorts.InternalDiskCount;
                }
                return 0;
            }
        }

        public int DiskShelfCount
        {
            get
            {
                if (Results.Consumption != null)
                {
                    return Results.Consumption.ConsumedShelvesAndPorts.ExternalShelfCount;
                }
                return 0;
            }
        }

        public int StackCount
        {
            get
            {
                if (Results.Consumption != null)
                {
                    return Results.Consumption.ConsumedShelvesAndPorts.ExternalStackCount;
                }
                return 0;
            }
        }

        public int FCPortCount
        {
            get
            {
                return GetPortCount(ShelfConnectionType.FC);
            }
        }

        public int SASPortCount
        {
            get
            {
                return GetPortCount(ShelfConnectionType.SAS);
            }
        }

        private int GetPortCount(ShelfConnectionType port)
        {
            if (Results.Consumption != null)
            {
                var usedPorts = Results.Consumption.ConsumedShelvesAndPorts.PortsConsumed;

                // A port type that is absent from PortsConsumed means none of that type is used,
                // so it counts as zero instead of throwing.
                if (usedPorts.ContainsKey(port))
                {
                    return usedPorts[port];
                }
                else
                {
                    return 0;
                }
            }

            return 0;
        }

        public bool InternalDisksVisibility => false;

        public int CapacityZIndexTiB
        {
            get { return capacityZIndexTiB; }
            set { SetProperty(ref capacityZIndexTiB, value, "CapacityZIndexTiB"); }
        }

        #endregion results

        #region results units

        public int CapacityZIndexTB
        {
            get { return capacityZIndexTB; }
            set { SetProperty(ref capacityZIndexTB, value, "CapacityZIndexTB"); }
        }

        public int SelectedResultsUnitsIndex
        {
            get { return selectedResultsUnitsIndex; }
            set
            {
                SetProperty(ref selectedResultsUnitsIndex, value, "SelectedResultsUnitsIndex");
                // Index 0 raises the TiB figures to 99 and drops TB to 0, and index 1 does the
                // reverse. Any other index drops both to 0 and sets the caption to TB. Setting
                // these after the index keeps the stacking order and the caption in step with it.
                CapacityZIndexTiB = (SelectedResultsUnitsIndex == 0 ? 99 : 0);
                CapacityZIndexTB = (SelectedResultsUnitsIndex == 1 ? 99 : 0);
                SelectedResultsUnits = (SelectedResultsUnitsIndex == 0 ? UnitsTiB : UnitsTB);
            }
        }

        private string selectedResultsUnits = UnitsTiB;
        public string SelectedResultsUnits
        {
            get { return selectedResultsUnits; }
            set { SetProperty(ref selectedResultsUnits, value, "SelectedResultsUnits"); }
        }

        #endregion results units

        #region Binding and Event Handling

        public void BindEvents(IGatheredEverything gatherer)
        {
            this.gatherer = gatherer;
            // Figures read the gatherer on every get, so this subscription is how the view learns
            // when to re-read them.
            gatherer.PropertyChanged += GatheredInputsOrOutputsChangedHandler;
        }

        /// <summary>
        /// Updates the view whenever we detect that the gatherer has received new inputs or outputs.
        /// </summary>
        /// <param name="sender">Our caller (not actually used).</param>
        /// <param name="e">What changed.</param>
        private void GatheredInputsOrOutputsChangedHandler(object sender, PropertyChangedEventArgs e)
        {
            // Only the Inputs and Outputs names trigger a refresh; any other name is ignored.
            // Outputs maps to the Results-based figures.
            switch (e.PropertyName)
            {
                case "Inputs":
                    AbsorbNewInputs(gatherer.Inputs);
                    break;
                case "Outputs":
                    AbsorbNewResults(gatherer.Results);
                    break;

            }
        }

        private void AbsorbNewInputs(UserInputsAndSelectionsWeNeedToSave inputs)
        {
            // Names the getters to re-read after an input change. The yield-needed figures read
            // Results, yet they are refreshed here as well.
            FirePropertyChangedEvent(new string[] { "PlatformModel", "RequestedNASTiB", "RequestedNASTB", "RequestedSANTiB", "RequestedSANTB", "RequestedTB", "RequestedTiB","SANYieldNeededTiB","SANYieldNeededTB","NASYieldNeededTiB","NASYieldNeededTB", "YieldNeededTiB","YieldNeededTB"});
        }

        private void AbsorbNewResults(ResultsWeNeedToPresent results)
        {
            // Names every result-derived getter, including IOPSLabel, which depends on the
            // selected drive type.
            FirePropertyChangedEvent(new string[] { "DiskShelfCount", "InternalDiskCount", "InternalDisksVisibility", "MarketingTB", "MarketingTiB", "SASPortCount", "FCPortCount", "StackCount", "DataDisks", "ParityDisks", "SpareDisks", "PolicySpareDisks", "DedicatedDisks", "MirrorDisks", "TotalDisks", "IOPS", "IOPSLabel", "YieldProvidedTiB", "YieldProvidedTB", "SANYieldNeededTiB", "SANYieldNeededTB", "NASYieldNeededTiB", "NASYieldNeededTB", "YieldNeededTiB", "YieldNeededTB" });
        }

        #endregion

    }
}
