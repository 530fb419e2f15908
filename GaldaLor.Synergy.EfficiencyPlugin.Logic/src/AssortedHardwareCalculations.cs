/*
 * Shared sizing helpers. They compute the fewest live drives a RAID-DP pool needs and derive a
 * spare count. They also list clustered platform models that are still available and hold enough
 * drives, ordered by maximum drive count so that the last one is the largest. When no release is
 * given, model lookups use the release FindOntap731 fetches from the data manager.
 */
using System;
using System.Collections.Generic;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.RAID;
using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    public static class AssortedHardwareCalculations {
        public static DriveInformation FewestLiveDrivesSatisfyingPoolRequirements(StoragePool pool, DriveVitalsByType driveVitalsByType, BoundPlatformOSRow boundModel) {
            // Only RAID_DP pools are sized; any other RAID type throws NotImplementedException.
            if (pool.RaidType != RaidType.RAID_DP) {
                throw new NotImplementedException();
            }
            DriveSummary driveInfoForPool = driveVitalsByType[pool.DriveType];
            decimal threshold = pool.CalculateTotalMediaRequirement_GiB();

            DriveCountSummary driveCounts = PerformsRAIDCalculations.FewestLiveDrivesSatisfyingCapacityRequirementBasedOnRaidType(driveInfoForPool, threshold, boundModel, RaidType.RAID_DP);
                        

            // Only the data and parity counts are set here; spares are not included.
            return new DriveInformation(driveInfoForPool, driveCounts.DataCount, driveCounts.ParityCount);
        }
        public static int DetermineSpareDriveCount(int liveDrives) {
            return Util.CeilInt(liveDrives, 84);
        }

        public static IEnumerable<BoundPlatformOSRow> MatchVersionedModelsInIncreasingSize(int minDrives, OperatingSystemReleaseRow requestedRelease) {
            List<BoundPlatformOSRow> results = new List<BoundPlatformOSRow>();
            OperatingSystemReleaseRow ontapr731orBetter = requestedRelease ?? FindOntap731();
            foreach (BoundPlatformOSRow v in ontapr731orBetter.Platforms.Values) {
                // A model is kept only if it has a max drive count, is not past its end of
                // availability, is clustered and holds at least minDrives.
                if (!(v.IsMaxDriveCountNull() || v.PlatformModelRow.IsPastKnownEndOfAvailability() || v.PlatformModelRow.IsClustered != "yes" || v.MaxDriveCount < minDrives)) {
                    results.Add(v);
                }
            }
            results.Sort(new VersionedModelComparer());
            return results;
        }

        public static BoundPlatformOSRow BiggestVersionedModel() {
            BoundPlatformOSRow biggestYet = null;
            // Results come sorted in ascending order, so the last one is the largest. The result
            // is null when no model qualifies.
            foreach (var versioned in MatchVersionedModelsInIncreasingSize(1, null)) {
                biggestYet = versioned;
            }
            return biggestYet;
        }

        /// <summary>
        /// A drive's usable GiB once the per-drive overheads are off its right-sized capacity
        /// (PerformsRAIDCalculations.PerDiskYieldAfterOverheads).
        /// </summary>
        public static decimal ApplyWaflPerDriveOverheads_GiB(decimal rightSizedCapacity_GiB) {
            return (decimal)PerformsRAIDCalculations.PerDiskYieldAfterOverheads(rightSizedCapacity_GiB);
        }

        public static OperatingSystemReleaseRow FindOntap731() {
            return LazyDataManagerLoader.DataManager.OperatingSystemRelease.FindByFamilyAndVersion("ONTAP", "7.3.1");
        }

        public class VersionedModelComparer : IComparer<BoundPlatformOSRow> {
            public int Compare(BoundPlatformOSRow x, BoundPlatformOSRow y) {
                // Orders models by ascending max drive count. For example, 120 against 480 yields
                // -360, so the 120-drive model comes first.
                return x.MaxDriveCount - y.MaxDriveCount;
            }
        }
    }




}
