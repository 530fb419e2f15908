/*
 * Caches one ReportSummary per storage system and adds the cached entries up for the whole model.
 * A system appears in the totals only after ReCalculateSystem has been called for it. Status
 * strings are worked out afresh from the model on every model-level request and are not cached.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.CommonMath.Units;

namespace GaldaLor.Synergy.StorageWorkBench.Model
{
    public class DetermineReportSummary
    {
        #region ctors
        public DetermineReportSummary(ScenarioModel model)
        {
            // The model supplies all its systems for the status checks, including systems that
            // were never cached.
            this.model = model;
            this.summaryDictionary = new Dictionary<StorageSystem, ReportSummary>();
        }
        #endregion ctors

        #region public methods

        /// <summary>
        /// Re-calculates the drive summary for the storageSystem
        /// </summary>
        public void ReCalculateSystem(StorageSystem system)
        {
            // The entry is removed first because Dictionary.Add throws on a key that is already
            // present.
            this.RemoveSystemSummary(system);
            this.summaryDictionary.Add(system, ReportDriveCountAndCapacityPerSystem(system));
        }

        /// <summary>
        /// Removes summary information for the specified storageSystem
        /// </summary>
        public void RemoveSystemSummary(StorageSystem system)
        {
            if (this.summaryDictionary.Keys.Contains(system))
            {
                this.summaryDictionary.Remove(system);
            }
        }

        /// <summary>
        /// Gets a summary of drive counts and capacity for the specified storageSystem
        /// </summary>
        public ReportSummary GetSystemDriveCountAndCapacity(StorageSystem system)
        {
            if (this.summaryDictionary.Keys.Contains(system))
            {
                return this.summaryDictionary[system];
            }
            // An uncached system gets a fresh default summary: zero counts, a Sufficient disk
            // status and a Balanced spare status.
            return new ReportSummary();
        }

        /// <summary>
        /// Gets a summary of drive counts and capacity for all storage systems of the model
        /// </summary>
        public ReportSummary GetModelDriveCountAndCapacity()
        {
            var summary = new ReportSummary();
            foreach (var systemSummary in this.summaryDictionary.Values)
            {
                // The + operator sums only numeric fields, so both status strings are set after
                // the loop.
                summary += systemSummary;
            }
            // Both statuses cover every system in the model, not just the cached ones.
            summary.DiskAssignmentStatus = DetermineReportSummary.GetDiskAssignmentStatus(model);
            summary.SpareDiskStatus = DetermineDiskSpareStatus.DetermineDiskSpareStatusForScenarioModel(model).ToString();

            return summary;
        }

        /// <summary>
        /// When AllDrives is null, the result stays at all zeros. Otherwise capacities are
        /// converted from GB to TB and from GiB to TiB through the unit casts.
        /// </summary>
        private ReportSummary ReportDriveCountAndCapacityPerSystem(StorageSystem system)
        {
            var reportSummary = new ReportSummary();

            if (system.AllDrives != null)
            {
                CommonMath.DriveCountAndCapacitySummary summary = system.DetermineOrEstimateDriveCountAndCapacitySummary();

                // A null capacity is reported as 0 instead of being cast.
                reportSummary.MarketingCapacity_TB = summary.MarketingCapacity_GB == null ? 0 : (decimal)(TB)summary.MarketingCapacity_GB;
                reportSummary.UsableSize_TiB = summary.UsableCapacity_GiB == null ? 0 : (decimal)(TiB)summary.UsableCapacity_GiB;
                reportSummary.DriveCountSummary = summary.DriveCountSummary;

                reportSummary.NumberofShelves = system.Shelves != null ? system.Shelves.Count : 0;
                reportSummary.NumberofContollers = system.Controllers != null ? system.Controllers.Count : 0;
            }
            return reportSummary;
        }

        /// <summary>
        /// Returns the name of Over_Drive_Limit if any system with a known bound platform exceeds
        /// its drive limit or its external shelf limit; otherwise it returns the name of
        /// Sufficient. Systems without a bound platform are skipped. Once the flag is set, no
        /// further system is checked.
        /// </summary>
        private static string GetDiskAssignmentStatus(ScenarioModel model)
        {
            var limitExceeds = false;

            Action<StorageSystem> compareCounts = (storageSystem) =>
            {
                if (!limitExceeds)
                {
                    if (storageSystem.BoundPlatformIfKnown != null)
                    {
                        if (storageSystem.IsDriveCountExceedMaxDriveLimit() || storageSystem.IsShelfCountExceedMaxExtShelfLimit())
                            limitExceeds = true;
                    }
                }
            };

            model.StorageSystems.ToList().ForEach(sys =>
            {
                compareCounts(sys);
            });

            return limitExceeds ? Enum.GetName(typeof(DiskStatus), DiskStatus.Over_Drive_Limit) : Enum.GetName(typeof(DiskStatus), DiskStatus.Sufficient);
        }

        #endregion public methods

        #region private fields
        private readonly ScenarioModel model;
        private readonly Dictionary<StorageSystem, ReportSummary> summaryDictionary;
        #endregion private fields
    }
}
