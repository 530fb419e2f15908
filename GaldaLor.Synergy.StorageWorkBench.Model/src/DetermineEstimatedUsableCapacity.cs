/*
 * Estimates usable capacity for one drive type and count by splitting the count into data, system
 * and spare drives. Per-disk yield comes from the fuzzy drive sizing lookup, while RAID group
 * size, spare rule and snapshot reserve come from the system's effective policies. Data drives
 * times yield, less the snapshot share, give the result in GiB.
 */
using System;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.Units;
using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.StorageWorkBench.Model
{
    public static class DetermineEstimatedUsableCapacity
    {
        public static EstimatedDriveCountAndCapacity CalculateEstimatedUsableCapacity(DriveRow drive, int numberOfDisks, StorageSystem system)
        {
            // ReSharper disable once InconsistentNaming
            FuzzyDriveSizingDetails driveSizingDetails = FuzzyDriveShelfAndSystemSelectionForNewSystems
                .GetFuzzyDriveSizingDetails(new FuzzyDrive
                                                {
                                                    RawMarketingCapacity_GB =
                                                        (int)drive.MarketingCapacity_GB,
                                                    DriveType = drive.GetDriveClass()
                                                });

            int raidSize = GetRaidSizeBasedOnDriveType(system, drive);     
            var spareDrivePolicy = system.GetEffectivePolicy<SpareDrivePolicy>();
            int sparesCount;
            // Best practice derives spares from the drive count and controller count; otherwise
            // the custom minimum per controller is multiplied by the controller count, so 1 on 2
            // controllers gives 2.
            if (spareDrivePolicy.IsFollowBestPractice) {
                sparesCount = DeterminesDriveCountSummary.DeterminSparesCountGivenLiveDriveInformation(numberOfDisks, system.Controllers.Count);
            } else {
                sparesCount = spareDrivePolicy.CustomMinimumSparesPerDriveTypePerController * system.Controllers.Count;
            }

            Proportion snapshotReserve= system.GetEffectivePolicy<SnapShotPolicy>().DefaultSnapReserve;
            int raidGroupCount = numberOfDisks / raidSize;

            // Only a remainder of three or more drives adds a group: 24 drives with group size 16
            // leave 8, giving 2 groups, while 17 drives leave 1 and stay at 1.
            if ((numberOfDisks % raidSize) > 2) {// leftover disks form a partial raid group
                raidGroupCount++;
            }

            // Only a single group asks for the controller count, so a system with no bound
            // platform yet can still be estimated over several groups.
            int baseRaid1PartitionCount = raidGroupCount != 1 ? raidGroupCount :
                system.BoundPlatformIfKnown.PlatformModelRow.GetControllerCount();


            // A single group is replaced by the platform's controller count, so each controller's
            // partition gets its own two system slots.
            if (raidGroupCount == 1)                    // small system is represented by partitions and not drive groups
            {
                raidGroupCount = baseRaid1PartitionCount;
            }

            int systemDriveSlotCount = raidGroupCount * 2;
            // In the 24-drive case, 4 system slots and 2 spares leave 18 data drives. Capacity is
            // reported as zero when no data drives remain.
            int dataDriveCount = numberOfDisks - systemDriveSlotCount - sparesCount;

            return new EstimatedDriveCountAndCapacity
                {
                    DriveCountSummary = new DriveCountSummary(dataDriveCount,systemDriveSlotCount) { ShelfRoundingSpareCount = sparesCount },
                    EstimatedUsableCapacity_GiB = dataDriveCount > 0 
                                                    ? (driveSizingDetails.RightSizedCapacity.PerDiskYieldAfterOverheads() * dataDriveCount * (1 - (decimal)snapshotReserve)) 
                                                    : 0
                };
        }

        private static int GetRaidSizeBasedOnDriveType(StorageSystem system, DriveRow driveRow)
        {
            return system.GetEffectivePolicy<RaidPolicy>().GetCustomLimitOnRaidSizeByDriveType(driveRow.GetDriveClass());
        }


    }
}
