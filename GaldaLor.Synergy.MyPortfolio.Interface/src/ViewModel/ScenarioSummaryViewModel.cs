/*
 * Builds a read-only summary of one scenario model for display: controller, shelf and drive
 * counts, drive counts broken down by role, switch and port counts, and formatted capacity
 * strings. The constructor runs four initialisation passes once. Each pass reads the model's
 * storage systems and adds into its own private counters, and the public properties only read or
 * sum those counters. Every counter is accumulated with +=, so running a pass a second time on the
 * same instance would double its totals. With no model, or a model with no storage systems, every
 * count stays zero and both capacity strings stay null.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.Model.Things;
using System.Windows;
using Units = GaldaLor.Synergy.CommonMath.Units;
using GaldaLor.Synergy.Data;

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    /// <summary>
    /// ViewModel for the Scenario Summary Portion of the Summary View
    /// </summary>
    public class ScenarioSummaryViewModel
    {
        // Hardware Fields
        int controllersCount = 0;
        int shelfDS14Counts = 0;
        int shelfDS4243Counts = 0;
        int shelfDS2246Counts = 0;

        // Drives Hardware
        // Fibre, Sas and SSD quantities are the total number of RAW disks of all capacities.
        int disksCountsFC = 0;
        int disksCountsSAS = 0;
        int disksCountsSATA = 0;
        int disksCountsSSD = 0;
        int disksCountsLUN = 0;

        // FC/SAS, SATA and SSD Drives Summary.
        int dataDisksCountLUN = 0;
        int parityDisksCountLUN = 0;
        int sparesDisksCountLUN = 0;
        int dedicatedDisksCountLUN = 0;
        /// <summary>
        /// The role counters are filled by the breakout pass, which groups drives by drive class.
        /// The raw counts above come from the hardware pass, which groups drives by the physical
        /// model's drive type, so the two sets are computed independently.
        /// </summary>
        int dataDisksCountFCAndSAS = 0;
        int parityDisksCountFCAndSAS = 0;
        int sparesDisksCountFCAndSAS = 0;
        int dedicatedDisksCountFCAndSAS = 0;
        int mirrorDisksCountFCAndSAS = 0;

        int dataDisksCountSATA = 0;
        int parityDisksCountSATA = 0;
        int sparesDisksCountSATA = 0;
        int dedicatedDisksCountSATA = 0;
        int mirrorDisksCountSATA = 0;

        int dataDisksCountSSD = 0;
        int parityDisksCountSSD = 0;
        int sparesDisksCountSSD = 0;
        int dedicatedDisksCountSSD = 0;
        int mirrorDisksCountSSD = 0;

        // Switch Details
        int switchCounts = 0;
        int portCounts8GB = 0;
        int portCounts4GB = 0;
        int portCounts2GB = 0;

        int totalPortCounts = 0;

        // Estimated Capacity
        bool hasAggregatesInModel = false;
        /// <summary>
        /// Holds formatted capacity text such as "05.50 TB"; both strings stay null when the
        /// constructor returns early.
        /// </summary>
        string marketingRawCapacity;
        string usable;

        // Other Internal Information
        ScenarioModel model;

        /// <summary>
        /// Initializes a new instance of the ScenarioSummaryViewModel class.
        /// </summary>
        public ScenarioSummaryViewModel(ScenarioModel model)
        {
            this.model = model;
            // The model reference is stored even when it is null or empty, but no pass runs then,
            // and the properties never read the model, so nothing here dereferences it.
            if (model == null || model.StorageSystems.Count == 0)
            {
                return;
            }

            // Each pass writes only its own set of fields, so the order of these calls does not
            // change any result.
            InitializeHardwareDetails();
            InitializeStorageBreakoutDetails();
            InitializeSwitchesDetails();
            InitializeEstimatedCapacityDetails();
        }

        /// <summary>
        /// Initializes the Hardware Summary details
        /// </summary>
        private void InitializeHardwareDetails()
        {
            model.StorageSystems.ToList().ForEach(sys => controllersCount += sys.Controllers.Count());

            Action<IEnumerable<Drive>> calculateDriveCounts = drives => {

                // Drives whose physical model is unknown are left out of the per-type counts, but
                // they still reach the LUN count below, which tests every drive. Each group is
                // keyed by drive-type name, and SummarizeDriveCounts turns the group into a
                // summary whose TotalCount is added.
                var driveGroups = drives.Where(d => d.PhysicalModelIfKnown != null).GroupBy(d => d.PhysicalModelIfKnown.DriveType);

                var driveCounts = driveGroups.ToDictionary(group => group.Key, group => group.SummarizeDriveCounts());

                // Only the names FC, SAS, SATA and SSD are read, and a drive type with any other
                // name goes into no field. For example, a system with 10 SAS and 2 FC drives adds
                // 10 to the SAS count and 2 to the FC count.
                if (driveCounts.ContainsKey("FC")) disksCountsFC += driveCounts["FC"].TotalCount;
                if (driveCounts.ContainsKey("SAS")) disksCountsSAS += driveCounts["SAS"].TotalCount;
                if (driveCounts.ContainsKey("SATA")) disksCountsSATA += driveCounts["SATA"].TotalCount;
                if (driveCounts.ContainsKey("SSD")) disksCountsSSD += driveCounts["SSD"].TotalCount;

                // Matches the drive class by its string form, so this count does not depend on the
                // physical model being known.
                disksCountsLUN += drives.Where(d => d.DriveClass.ToString().Equals("LUN")).Count();
            };

            Action<IEnumerable<Shelf>> calculateShelvesCount = shelves => {
                // Shelves with no known model are skipped, and the rest are counted per shelf
                // name.
                var shelfGroups = shelves.Where(s => s.ShelfModelIfKnown != null).GroupBy(s => s.ShelfModelIfKnown.ShelfName);

                var shelfCounts = shelfGroups.ToDictionary(group => group.Key, group => group.Count());

                foreach (KeyValuePair<string, int> shelf in shelfCounts)
                {
                     // The DS14 check uses Contains, so any shelf name that includes the DS14
                     // class name counts here. DS4243 and DS2246 need an exact match, and a name
                     // matching none of the three is not counted.
                     if(shelf.Key.Contains(((ShelfClass)ShelfClass.DS14).ToString())) shelfDS14Counts += shelf.Value;
                     if (shelf.Key.Equals(((ShelfClass)ShelfClass.DS4243).ToString())) shelfDS4243Counts += shelf.Value;
                     if (shelf.Key.Equals(((ShelfClass)ShelfClass.DS2246).ToString())) shelfDS2246Counts += shelf.Value;
                }
            };

            // The lambdas add into the fields rather than assign them, so the totals cover all
            // storage systems.
            model.StorageSystems.ToList().ForEach(sys => calculateDriveCounts(sys.AllDrives.AsEnumerable()));
            model.StorageSystems.ToList().ForEach(sys => calculateShelvesCount(sys.Shelves.AsEnumerable()));
        }

        /// <summary>
        /// Splits drives by role (data, parity, spares, dedicated, mirror) for each drive class,
        /// summing over all storage systems.
        /// </summary>
        private void InitializeStorageBreakoutDetails()
        {
            Action<IEnumerable<Drive>> calculateDriveCounts = drives =>
            {
                // Groups by the string form of the drive class, so the dictionary keys are class
                // names; CalculateDrivesCountByDriveType then looks up the DriveType names among
                // these keys.
                var driveGroups = drives.GroupBy(d => d.DriveClass.ToString());

                var driveCounts = driveGroups.ToDictionary(group => group.Key, group => group.SummarizeDriveCounts());

                // Only these four names are looked up, so any other drive class in the dictionary
                // adds to no breakdown counter.
                CalculateDrivesCountByDriveType(driveCounts, DriveType.FC.ToString());
                CalculateDrivesCountByDriveType(driveCounts, DriveType.SATA.ToString());
                CalculateDrivesCountByDriveType(driveCounts, DriveType.SSD.ToString());
                CalculateDrivesCountByDriveType(driveCounts, DriveType.LUN.ToString());
            };
            model.StorageSystems.ToList().ForEach(sys => calculateDriveCounts(sys.AllDrives.AsEnumerable()));
        }

        /// <summary>
        /// Used to Calculate the Number of LUNS and FC,SATA and SSD Drives category wise.  
        /// </summary>
        private void CalculateDrivesCountByDriveType(Dictionary<string, DriveCountSummary> driveCounts, string driveType)
        {
            // A missing key means this system has no drives of that class, and nothing is added.
            // Each name selects exactly one branch, and the FC branch feeds the counters shown as
            // FC/SAS.
            if (driveCounts.ContainsKey(driveType))
            {
                // For FC and SAS Type
                if (driveType == DriveType.FC.ToString())
                {
                    dataDisksCountFCAndSAS += driveCounts[driveType].DataCount;
                    parityDisksCountFCAndSAS += driveCounts[driveType].ParityCount;
                    dedicatedDisksCountFCAndSAS += driveCounts[driveType].DedicatedCount;
                    mirrorDisksCountFCAndSAS += driveCounts[driveType].MirrorCount;
                    // Includes ShelfRoundingSpareCount and PolicyBasedSpareCount
                    sparesDisksCountFCAndSAS += driveCounts[driveType].PolicyBasedSpareCount + driveCounts[driveType].ShelfRoundingSpareCount;
                }

                // For SATA Type
                if (driveType == DriveType.SATA.ToString())
                {
                    dataDisksCountSATA += driveCounts[driveType].DataCount;
                    parityDisksCountSATA += driveCounts[driveType].ParityCount;
                    dedicatedDisksCountSATA += driveCounts[driveType].DedicatedCount;
                    mirrorDisksCountSATA += driveCounts[driveType].MirrorCount;
                    // Includes ShelfRoundingSpareCount and PolicyBasedSpareCount
                    sparesDisksCountSATA += driveCounts[driveType].PolicyBasedSpareCount + driveCounts[driveType].ShelfRoundingSpareCount;
                }

                // For SSD Type
                if (driveType == DriveType.SSD.ToString())
                {
                    dataDisksCountSSD += driveCounts[driveType].DataCount;
                    parityDisksCountSSD += driveCounts[driveType].ParityCount;
                    dedicatedDisksCountSSD += driveCounts[driveType].DedicatedCount;
                    mirrorDisksCountSSD += driveCounts[driveType].MirrorCount;
                    // Includes ShelfRoundingSpareCount and PolicyBasedSpareCount
                    sparesDisksCountSSD += driveCounts[driveType].PolicyBasedSpareCount + driveCounts[driveType].ShelfRoundingSpareCount;
                }

                // For LUN Type
                if (driveType == DriveType.LUN.ToString())
                {
                    // The LUN branch has no mirror counter, so the MirrorCount of LUN drives is
                    // not read.
                    dataDisksCountLUN += driveCounts[driveType].DataCount;
                    parityDisksCountLUN += driveCounts[driveType].ParityCount;
                    dedicatedDisksCountLUN += driveCounts[driveType].DedicatedCount;
                    // Include PolicyBasedSpares and ShelfRoundingSpares
                    sparesDisksCountLUN += driveCounts[driveType].PolicyBasedSpareCount + driveCounts[driveType].ShelfRoundingSpareCount;
                }
            }
        }

        /// <summary>
        /// Initialize the Switches Details.
        /// </summary>
        private void InitializeSwitchesDetails()
        {
            // Sets the switch and port counters to zero, and nothing else in this class assigns
            // them.
            switchCounts = 0;
            portCounts8GB = 0;
            portCounts4GB = 0;
            portCounts2GB = 0;
        }

        private void InitializeEstimatedCapacityDetails()
        {
            // This only selects the header text; the capacity figures below come from the same
            // call whether or not aggregates exist.
            hasAggregatesInModel = model.HasAggregatesDefinedInModel();

            // The model either reports or estimates the drive counts and capacity, and this pass
            // reads only the two capacity values.
            DriveCountAndCapacitySummary summary = model.DetermineOrEstimateDriveCountAndCapacityForModel();

            // A null capacity prints as zero. Otherwise the value passes through the Units types
            // before formatting, and the "00.00" format pads to at least two integer digits and
            // rounds to two decimals, so 5.5 gives "05.50 TB" and 123.456 gives "123.46 TB".
            marketingRawCapacity = string.Format("{0:00.00} TB", (summary.MarketingCapacity_GB == null) 
                ? (decimal)0 : (decimal)(Units.WrappedDecimal)(Units.TB)summary.MarketingCapacity_GB);
            // Follows the same pattern in TiB for usable capacity, and a null value gives "00.00
            // TiB".
            usable = string.Format("{0:00.00} TiB", (summary.UsableCapacity_GiB == null) 
                ? (decimal)0 : (decimal)(Units.WrappedDecimal)(Units.TiB)summary.UsableCapacity_GiB);
        }

        // Public Properties of View Model.
        public int ControllerCounts { get { return controllersCount; } }
        public int DS14Counts { get { return shelfDS14Counts; } }
        public int DS4243Counts { get { return shelfDS4243Counts; } }
        public int DS2246Counts { get { return shelfDS2246Counts; } }
        public int FCDisksCounts { get { return disksCountsFC; } }
        public int SASDisksCount { get { return disksCountsSAS; } }
        public int SATADisksCount { get { return disksCountsSATA; } }
        public int SSDDisksCount { get { return disksCountsSSD; } }
        public int LUNDisksCount { get { return disksCountsLUN; } }
        /// <summary>
        /// Collapsed, unlike Hidden, also frees the layout space, so the LUN controls take no room
        /// when there are no LUN drives.
        /// </summary>
        public Visibility IsLunDrivesExists
        {
            get
            {
                // Return visibility of Controls like Label, Textboxes related to LunDrive category with repect to LUN 
                // Drives count is greater than zero or not.
                if (disksCountsLUN > 0) return Visibility.Visible;
                else return Visibility.Collapsed;
            }
        }
        public int LUNDataDisksCount { get { return dataDisksCountLUN; } }
        public int LUNParityDisksCount { get { return parityDisksCountLUN; } }
        public int LUNSparesDisksCount { get { return sparesDisksCountLUN; } }
        /// <summary>
        /// Sums the data, parity, spare and dedicated LUN counts.
        /// </summary>
        public int LUNTotalDisksCount { get { return dataDisksCountLUN + parityDisksCountLUN + sparesDisksCountLUN + dedicatedDisksCountLUN; } }
        /// <summary>
        /// Adds the raw per-type counts and the LUN count from the hardware pass, not the role
        /// breakdown.
        /// </summary>
        public int TotalDisks { get { return disksCountsFC + disksCountsSAS + disksCountsSSD + disksCountsSATA + disksCountsLUN; } }
        public int FC_SASDataDisksCount { get { return dataDisksCountFCAndSAS; } }
        public int FC_SASParityDisksCount { get { return parityDisksCountFCAndSAS; } }
        public int FC_SASSparesDisksCount { get { return sparesDisksCountFCAndSAS; } }
        public int FC_SASDedicatedDisksCount { get { return dedicatedDisksCountFCAndSAS; } }
        public int FC_SASMirrorDisksCount { get { return mirrorDisksCountFCAndSAS; } }
        public int FC_SASTotalDisksCount 
        { 
            get 
            { 
                // Sums all five roles: 20 data, 4 parity and 2 spare drives, with no dedicated or
                // mirror drives, give 26.
                return dataDisksCountFCAndSAS + parityDisksCountFCAndSAS + sparesDisksCountFCAndSAS 
                    + dedicatedDisksCountFCAndSAS + mirrorDisksCountFCAndSAS; 
            } 
        }
        public int SATADataDisksCount { get { return dataDisksCountSATA; } }
        public int SATAParityDisksCount { get { return parityDisksCountSATA; } }
        public int SATASparesDisksCount { get { return sparesDisksCountSATA; } }
        public int SATADedicatedDisksCount { get { return dedicatedDisksCountSATA; } }
        public int SATAMirrorDisksCount { get { return mirrorDisksCountSATA; } }
        public int SATATotalDisksCount
        { 
            get 
            {
                return dataDisksCountSATA + parityDisksCountSATA + sparesDisksCountSATA 
                    + dedicatedDisksCountSATA + mirrorDisksCountSATA;
            } 
        }
        public int SSDDataDisksCount { get { return dataDisksCountSSD; } }
        public int SSDParityDisksCount { get { return parityDisksCountSSD; } }
        public int SSDSparesDisksCount { get { return sparesDisksCountSSD; } }
        public int SSDDedicatedDisksCount { get { return dedicatedDisksCountSSD; } }
        public int SSDMirrorDisksCount { get { return mirrorDisksCountSSD; } }
        public int SSDTotalDisksCount 
        { 
            get 
            {
                return dataDisksCountSSD + parityDisksCountSSD + sparesDisksCountSSD 
                    + dedicatedDisksCountSSD + mirrorDisksCountSSD; 
            } 
        }
        public int SwitchCounts { get { return switchCounts; } }
        public int PortCounts_8GB { get { return portCounts8GB; } }
        public int PortCounts_4GB { get { return portCounts4GB; } }
        public int PortCounts_2GB { get { return portCounts2GB; } }
        public int TotalPortCounts { get { return totalPortCounts; } }
        /// <summary>
        /// Reads "Actual Capacity" when the model defines aggregates, and "Estimated Capacity"
        /// otherwise.
        /// </summary>
        public string CapacityHeader
        {
            get
            {
                string headerText = "Estimated Capacity";
                if (hasAggregatesInModel) headerText = "Actual Capacity";
                return headerText;
            }
        }
        /// <summary>
        /// This is null if the constructor returned early for a missing or empty model.
        /// </summary>
        public string MarketingRawCapacity { get { return marketingRawCapacity; } }
        public string NetUsables { get { return usable; } }
        
    }
}
