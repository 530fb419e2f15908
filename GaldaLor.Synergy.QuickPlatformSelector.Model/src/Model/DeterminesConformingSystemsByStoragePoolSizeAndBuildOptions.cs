/*
 * Narrows candidate platforms to those that can hold a requested storage pool with the chosen
 * drive, shelf and operating system, and builds a result record for each one. Candidates come from
 * the fuzzy selection resolver, sorted by maximum raw capacity. For each candidate a
 * DeterminesDriveCountSummary works out drive, shelf and port counts, which are then checked
 * against the platform's drive, raw-capacity and shelf limits. Each candidate that passes becomes
 * model, consumption, headroom and performance records. The method is an iterator, so nothing runs
 * until the caller enumerates, and each new enumeration resolves and sizes the candidates again.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.Model
{
    using System;
    using System.Collections.Generic;
    using System.Linq;

    using GaldaLor.Synergy.CommonMath;
    using GaldaLor.Synergy.CommonMath.Units;
    using GaldaLor.Synergy.CommonMath.RAID;
    using static GaldaLor.Synergy.CommonMath.FuzzyDriveShelfAndSystemSelectionForNewSystems;
    using GaldaLor.Synergy.Resources;
    using Data;
    using static Data.DM;

    public class DeterminesConformingSystemsByStoragePoolSizeAndBuildOptions : IDetermineConformingSystemsByStoragePoolSizeAndBuildOptions
    {
        /// <summary>
        /// Yields nothing when no candidate passes; a candidate that fails any check is skipped
        /// silently, not reported.
        /// </summary>
        public IEnumerable<ModelAndHeadRoomInformation> DetermineConformingSystems(TiB storagePoolSize, DiskShelfAndOperatingSystemSelections diskShelfAndOperatingSystemSelections, SystemBuildOptions buildOptions)
        {
            // Because of the ascending sort on MaxRawCapacity_GB, the smallest fitting platform is
            // yielded first; the filters below never reorder candidates.
            var resolvedModelInformations = FuzzyDriveShelfAndSystemSelectionForNewSystems.ResolveModelInformation(
                diskShelfAndOperatingSystemSelections.SelectedDrive,
                diskShelfAndOperatingSystemSelections.SelectedShelf,
                diskShelfAndOperatingSystemSelections.SelectedOperatingSystem).
                OrderBy(modelInfo => modelInfo.BoundPlatform.MaxRawCapacity_GB);

            // One selected drive sizes every candidate, so its capacity and type stay the same for
            // the whole loop.
            var drive = diskShelfAndOperatingSystemSelections.SelectedDrive;

            foreach (var option in resolvedModelInformations)
            {
                // A candidate with neither an internal nor an external drive binding has nowhere
                // to place disks, so it is dropped before any sizing work.
                if (option.InternalDrive == null
                    && option.ExternalDrive == null)
                    continue;

                // The pool size is cast from TiB to GiB for sizing; ShelfModel is null for
                // candidates with no external shelf.
                var storagePoolSizeInformation = new DeterminesDriveCountSummary()
                {
                    BoundModel = option.BoundPlatform,
                    BuildOptions = buildOptions,
                    DataCapacityRequired = (GiB)storagePoolSize,
                    DriveSummary = FuzzyDriveShelfAndSystemSelectionForNewSystems.GetFuzzyDriveSizingDetails(drive).DriveCapacitySummary,
                    ShelfModel = option.ExternalShelf
                };

                //  If this doesn't fit into a machine because it exceeds
                //  one or more limits, then we just continue with the next
                var driveShelfAndPortCounts = storagePoolSizeInformation.DetermineDriveShelfAndPortCounts();

                // Drops the candidate when sizing returned null, when external disks are needed
                // but there is no external drive binding, or when internal disks are needed but
                // there is no internal drive binding.
                if (driveShelfAndPortCounts == null
                    || (driveShelfAndPortCounts.ShelfAndPortCountSummary.ExternalDiskCount > 0
                        && option.ExternalDrive == null)
                    || (driveShelfAndPortCounts.ShelfAndPortCountSummary.InternalDiskCount > 0
                        && option.InternalDrive == null))
                    continue;

                //  This is the maximum number of disks allowed by the PLATFORM
                var maximumDisks = option.BoundPlatform.MaxDriveCount;

                //  We'll hijack this algorithm to limit the built-in drives
                //  for any FRU-Based offering that has built-in drives.
                if (drive.DriveType == DriveType.SAS)
                    maximumDisks = Math.Min(96, maximumDisks);

                var driveCounts = driveShelfAndPortCounts.DriveCountSummary;

                // Raw size in GB is the total drive count times the drive's raw marketing
                // capacity; for example, 48 drives of 2,000 GB give 96,000 GB.
                var size = driveCounts.TotalCount * drive.RawMarketingCapacity_GB;

                //  Need to make sure that the disks and raw storage will fit into this particular option
                if (driveCounts.TotalCount > maximumDisks
                    || size > option.BoundPlatform.MaxRawCapacity_GB)
                    continue;

                // Shelf limits apply only when the candidate has an external shelf; internal-only
                // configurations skip this check.
                if (option.ExternalShelf != null)
                {
                    //  ...then check to see if we've exceeded the physical limit

                    //  This is the maximum number of external shelves allowed by the platform and shelf
                    var boundPlatformOSShelfRows = option.ExternalShelf.GetBoundPlatformOSShelfRows();
                    // The allowed shelf count is the lower of the platform limit and the shelf's
                    // limit for this platform-OS pair; for example, limits of 10 and 6 allow 6.
                    // Single needs exactly one matching shelf row and throws
                    // InvalidOperationException if it finds none or several.
                    var maximumExternalShelves = Math.Min(

                        option.BoundPlatform.MaxExtDiskShelves,
                        boundPlatformOSShelfRows.Where(row => row.BoundPlatformOSId == option.BoundPlatform.BoundPlatformOSId).
                        Single().MaxShelfCount);

                    // Needing more shelves than allowed drops the candidate even though the drive
                    // and raw limits passed.
                    if (driveShelfAndPortCounts.ShelfAndPortCountSummary.ExternalShelfCount > maximumExternalShelves)
                    {
                        continue;
                    }
                }

                //  We are going to cheat on the FAS2040HA for the Kansas release.  Basically, we know that it can't
                //  support MPHA (or even Single-Path HA) but we want to present it just to get folks excited.
                //  Also, because the training dump has this model, we want to non-puke if we see it in a dump.
                //  The best/easiest way to handle that will be to throw it out.

                if (buildOptions.MultiPathHighAvailability && option.BoundPlatform.PlatformModelRow.Name == "FAS2040HA")
                    continue;

                // The GB value is cast to int before dividing by 1000, so the result truncates:
                // 95,999 GB becomes 95.
                var modelInformation = new ModelInformation()
                {
                    MaximumDisks = maximumDisks,
                    MaximumRaw_TB = (int)option.BoundPlatform.MaxRawCapacity_GB / 1000,
                    ModelNumber = option.BoundPlatform.PlatformModelRow.Name,
                    OntapVersion = option.BoundPlatform.OperatingSystemReleaseRow.Version,
                    Image = GetPlatformImage(option.BoundPlatform.PlatformModelRow)
                };

                // Consumed TB truncates the same way, so 96,000 GB gives 96 and 1,500 GB gives 1.
                var consumptionInformation = new DriveConsumptionInformation()
                {
                    ConsumedDisks = driveCounts,
                    ConsumedRawTB = size / 1000,
                    ConsumedShelvesAndPorts = driveShelfAndPortCounts.ShelfAndPortCountSummary
                };

                // Headroom subtracts the truncated figures, so a 95,999 GB limit with 1,500 GB
                // consumed leaves 95 - 1 = 94 TB. Remaining disks start from maximumDisks, which
                // is the capped value when the drive is SAS.
                var headroomInformation = new HeadRoomInfomation()
                {
                    RemainingDisks = modelInformation.MaximumDisks - consumptionInformation.ConsumedDisks.TotalCount,
                    RemainingRawTB = modelInformation.MaximumRaw_TB - consumptionInformation.ConsumedRawTB,
                };

                // The IOPS estimate is passed through unchanged from the sizing result.
                var performanceInformation = new RoughPerformanceInformation()
                {
                    RoughlyEstimatedRandomReadsFromDisk_IOPS = driveShelfAndPortCounts.RoughlyEstimatedRandomReadsFromDisk_IOPS
                };

                // DriveSummaryInformation is read back from the sizing object, so it is the same
                // summary built from the selected drive above.
                yield return new ModelAndHeadRoomInformation()
                {
                    Model = modelInformation,
                    DriveSummaryInformation = storagePoolSizeInformation.DriveSummary,
                    Consumption = consumptionInformation,
                    HeadRoom = headroomInformation,
                    RoughPerformanceInformation = performanceInformation,
                    CreationInformation = driveShelfAndPortCounts.CreationInfo
                };
            }
        }

        /// <summary>
        /// The platform's picture from the shared platform images (WPF). Where WPF cannot be loaded
        /// (Mono), the lookup fails and the model carries no picture.
        /// </summary>
        private static object GetPlatformImage(PlatformModelRow platformModel)
        {
            try
            {
                return new Func<object>(() => PlatformImages.GetPlatformImageByNameWithFallback(platformModel.RackUnits, ExtendsPlatformModelRow.GetIdentifiersForImageLookups(platformModel)))();
            }
            catch (System.IO.FileNotFoundException)
            {
                return null;
            }
        }

        /// <summary>
        /// Returns true only when the platform model name starts with the checked prefix and the
        /// model is either embedded or ends with "HA"; a name without the prefix is rejected before
        /// the other two tests run.
        /// </summary>
        private static bool IsOnShortList(TiB storagePoolSize, BoundPlatformOSRow boundPlatform)
        {
            if (!boundPlatform.PlatformModel.StartsWith("FAS"))
                return false;

            // An embedded model qualifies without the suffix test.
            if (ExtendsPlatformModelRow.IsEmbedded(boundPlatform.PlatformModelRow))
                return true;

            return boundPlatform.PlatformModel.EndsWith("HA");
        }
    }
}
