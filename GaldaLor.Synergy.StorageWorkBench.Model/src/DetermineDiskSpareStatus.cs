/*
 * Rates spare drives against counts from TR3838SpareCountCalculator at the Minimum, AVL and
 * Maximum levels. It checks each group of drives that share a capacity summary, then folds the
 * per-system ratings into one rating for the model. Ratings are merged by CompareDiskSpareStatus,
 * which keeps the larger enum value. Required counts are summed over all controllers of a system.
 */
using System;
using System.Linq;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.StorageWorkBench.Model
{
    public static class DetermineDiskSpareStatus
    {
        /// <summary>
        /// Starts at Maximum_Spares, so a model with no storage systems rates Maximum_Spares.
        /// </summary>
        public static DiskSpareStatus DetermineDiskSpareStatusForScenarioModel(ScenarioModel model)
        {
            var diskSpareStatus = DiskSpareStatus.Maximum_Spares;
            model.StorageSystems.ToList().ForEach(s =>
                {
                    var status = DetermineDiskSpareStatusForSystem(s);
                    diskSpareStatus = CompareDiskSpareStatus(status, diskSpareStatus);
                });
            return diskSpareStatus;
        }

        /// <summary>
        /// Systems without aggregates rate Maximum_Spares. For example, with required counts
        /// Minimum 2, AVL 4 and Maximum 6, a group holding 3 spares yields Minimum_Spares, which is
        /// then merged with the running status. A group holding 6 or more leaves the status
        /// unchanged.
        /// </summary>
        public static DiskSpareStatus DetermineDiskSpareStatusForSystem(StorageSystem system)
        {
            var diskSpareStatus = DiskSpareStatus.Maximum_Spares;
            var hasAggrDefined = system.HasAggregatesDefined();
            if (!hasAggrDefined)
                return diskSpareStatus;

            Action<IGrouping<CommonMath.DriveSummary, Drive>> getSpareStatus = (IGrouping<CommonMath.DriveSummary, Drive> group) =>
            {
                var avlSpareCount = RequiredTR3838SpareCount(system, CommonMath.Spares.SparesLevel.AVL, group.Key);
                var minSpareCount = RequiredTR3838SpareCount(system, CommonMath.Spares.SparesLevel.Minimum, group.Key);
                var maxSpare = RequiredTR3838SpareCount(system, CommonMath.Spares.SparesLevel.Maximum, group.Key);

                // Only drives whose role is "policyspare" or "spare" count as spares.
                var spareCount = group.Where(d => d.Role == "policyspare" || d.Role == "spare").Count();

                if (spareCount < minSpareCount)
                {
                    // Insufficient is assigned directly rather than through
                    // CompareDiskSpareStatus. Later groups still merge against it by enum order.
                    diskSpareStatus = DiskSpareStatus.Insufficient;
                }
                else if (spareCount < avlSpareCount)
                {
                    diskSpareStatus = CompareDiskSpareStatus(DiskSpareStatus.Minimum_Spares, diskSpareStatus);
                }
                else if (spareCount < maxSpare)
                {
                    diskSpareStatus = CompareDiskSpareStatus(DiskSpareStatus.Balanced, diskSpareStatus);
                }
            };
            
            // Groups drives by equal CapacitySummary values, so each drive type and size is rated
            // on its own.
            system.AllDrives.GroupBy(d=>d.CapacitySummary).ToList().ForEach(group=>
                {
                    getSpareStatus(group);
                });

            return diskSpareStatus;
        }

        /// <summary>
        /// Example with 2 controllers and a best practice of 6: 6 spares gives Balanced, 4 gives
        /// Maximum_Spares, 2 gives Minimum_Spares, and 3 gives Insufficient, because 3 is neither
        /// at least 4 nor exactly 2.
        /// </summary>
        private static DiskSpareStatus GetDiskSpareStatus(int numberOfSpares,
            int numberOfSparesForBestPractice, int numberOfControllers)
        {
            if (numberOfSpares >= numberOfSparesForBestPractice)
            {
                return DiskSpareStatus.Balanced;
            }
            if (numberOfSpares >= 2 * numberOfControllers)
            {
                return DiskSpareStatus.Maximum_Spares;
            }
            else if (numberOfSpares == numberOfControllers)
            {
                return DiskSpareStatus.Minimum_Spares;
            }
            else
            {
                return DiskSpareStatus.Insufficient;
            }
        }

        private static DiskSpareStatus CompareDiskSpareStatus(DiskSpareStatus status_1, DiskSpareStatus status_2)
        {
            // Returns the operand with the larger underlying enum value; on a tie both are equal.
            return status_1 < status_2 ? status_2 : status_1;
        }

        /// <summary>
        /// Each controller gets its own calculator. It is fed the raid group count across that
        /// controller's aggregates and the level asked for. The entry-level flag is set for an
        /// embedded system with exactly one shelf. The per-controller results are summed; for
        /// example, two controllers needing 2 each give 4.
        /// </summary>
        static int RequiredTR3838SpareCount(StorageSystem system, CommonMath.Spares.SparesLevel spareLevel, CommonMath.DriveSummary driveSummary)
        {
            var requiredSpares = 0;
            system.Controllers.ToList().ForEach(c =>
            {
                var raidGroupCount = c.Aggregates.SelectMany(a => a.RaidGroups).Count();
                var calculator = new CommonMath.Spares.TR3838SpareCountCalculator
                {
                    RaidGroupCount = raidGroupCount,
                    IsQualifiedEntryLevelSystem = system.IsEmbedded() && system.Shelves.Count == 1,
                    SparesLevel = spareLevel
                };
                // Counts only drives owned by this controller whose capacity summary equals the
                // group key.
                calculator.DriveCount = c.OwnedDrives.Where(d => d.CapacitySummary.Equals(driveSummary)).Count();
                requiredSpares += calculator.QualifyingSparesRequired;
            });
            return requiredSpares;
        }
    }
}
