/*
 * Turns a required storage pool size and the user's drive, shelf, operating system and build
 * choices into the list of platforms that can hold it. Candidates come from the fuzzy selection
 * lookup, smallest raw capacity first. For each candidate, a drive count summary works out drives,
 * shelves, ports and estimated read IOPS. A candidate is dropped when that sizing returns nothing
 * or exceeds the platform's drive, raw capacity or shelf limits. Each remaining candidate is
 * packaged with its limits, consumption, headroom and read estimate.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using GaldaLor.Synergy.CommonMath;
    using GaldaLor.Synergy.CommonMath.Units;
    using GaldaLor.Synergy.Data;
    using System;
    using System.Collections.Generic;
    using System.Linq;

    public class DeterminesConformingSystemsByStoragePoolSizeAndBuildOptions : IDetermineConformingSystemsByStoragePoolSizeAndBuildOptions
    {
        /// <summary>
        /// Results are produced lazily with yield return, so no sizing runs until the caller
        /// enumerates, and each new enumeration repeats the whole calculation. Output keeps the
        /// ascending MaxRawCapacity_GB order because the loop only skips candidates.
        /// </summary>
        public IEnumerable<ModelAndHeadRoomInformation> DetermineConformingSystems(TiB storagePoolSize, DiskShelfAndOperatingSystemSelections diskShelfAndOperatingSystemSelections, SystemBuildOptions buildOptions)
        {
            foreach (var option in
                FuzzyDriveShelfAndSystemSelectionForNewSystems.ResolveModelInformation(diskShelfAndOperatingSystemSelections.SelectedDrive, diskShelfAndOperatingSystemSelections.SelectedShelf, diskShelfAndOperatingSystemSelections.SelectedOperatingSystem)
                .OrderBy(modelInfo => modelInfo.BoundPlatform.MaxRawCapacity_GB))
            {
                var drive = diskShelfAndOperatingSystemSelections.SelectedDrive;
                var determinesDriveCount = new DeterminesDriveCountSummary
                    {
                        BoundModel = option.BoundPlatform,
                        BuildOptions = buildOptions,
                        DataCapacityRequired = storagePoolSize,
                        DriveSummary = FuzzyDriveShelfAndSystemSelectionForNewSystems.GetFuzzyDriveSizingDetails(drive).DriveCapacitySummary,
                        ShelfModel = option.ExternalShelf
                    };

                var selectionResults = determinesDriveCount.DetermineDriveShelfAndPortCounts();

                // A null sizing result drops this candidate without raising an error.
                if (selectionResults == null)
                {
                    continue;
                }

                int maximumDiskCount = option.BoundPlatform.MaxDriveCount;

                var countSummary = selectionResults.DriveCountSummary;
                // Consumed raw size is the drive count times the drive's raw marketing capacity in
                // GB. For example, 100 drives of 4,000 GB give 400,000 GB.
                decimal resultStorageSize = countSummary.TotalCount * drive.RawMarketingCapacity_GB;

                // SSD configurations are capped at 96 drives even when the platform allows more.
                // The capped figure also becomes MaximumDisks and feeds the remaining-disk
                // headroom.
                if (drive.DriveType == DriveType.SSD)
                {
                    maximumDiskCount = Math.Min(96, maximumDiskCount);
                }

                if (countSummary.TotalCount > maximumDiskCount || resultStorageSize > option.BoundPlatform.MaxRawCapacity_GB)
                {
                    continue;
                }

                if (option.ExternalShelf != null)
                {
                    // Single needs exactly one shelf row for this platform's BoundPlatformOSId and
                    // throws otherwise. The shelf data must therefore carry one row for each
                    // platform it supports.
                    var boundPlatformOSShelfRow = 
                        option.ExternalShelf.GetBoundPlatformOSShelfRows()
                        .Where(row => row.BoundPlatformOSId == option.BoundPlatform.BoundPlatformOSId)
                        .Single();
                    var maximumShelfCount = boundPlatformOSShelfRow.MaxShelfCount;

                    if (selectionResults.ShelfAndPortCountSummary.ExternalShelfCount > maximumShelfCount)
                    {
                        continue;
                    }
                }
                
                // The cast binds before the division, so the GB limit becomes an int and is
                // integer-divided by 1000. For example, 480,500 GB becomes 480 TB. ConsumedRawTB
                // is truncated the same way, so 400,000 GB gives 400 and the headroom is 80.
                var modelInfo = new ModelInformation 
                {
                    MaximumDisks = maximumDiskCount,
                    MaximumRaw_TB = (int)option.BoundPlatform.MaxRawCapacity_GB / 1000,
                    ModelNumber = option.BoundPlatform.PlatformModelRow.Name,
                    OntapVersion = option.BoundPlatform.OperatingSystemReleaseRow.Version,
                    Image = Resources.PlatformImages.GetPlatformImageByNameWithFallback(
                        option.BoundPlatform.PlatformModelRow.RackUnits,
                        option.BoundPlatform.PlatformModelRow.GetIdentifiersForImageLookups())
                };

                var consumptionInfo = new DriveConsumptionInformation 
                {
                    ConsumedDisks = countSummary,
                    ConsumedRawTB = (int)resultStorageSize / 1000,
                    ConsumedShelvesAndPorts = selectionResults.ShelfAndPortCountSummary
                };

                // Headroom cannot go negative here. Candidates over the drive or raw capacity
                // limit were already skipped, and truncating both GB figures keeps the order
                // between them.
                var headRoomInfo = new HeadRoomInfomation 
                {
                    RemainingDisks = modelInfo.MaximumDisks - consumptionInfo.ConsumedDisks.TotalCount,
                    RemainingRawTB = modelInfo.MaximumRaw_TB - consumptionInfo.ConsumedRawTB
                };

                var performanceInfo = new RoughPerformanceInformation
                {
                    RoughlyEstimatedRandomReadsFromDisk_IOPS = selectionResults.RoughlyEstimatedRandomReadsFromDisk_IOPS
                };

                var resultsWeNeedToPresent = new ModelAndHeadRoomInformation
                {
                    Model = modelInfo,
                    Consumption = consumptionInfo,
                    HeadRoom = headRoomInfo,
                    RoughPerformanceInformation = performanceInfo
                };

                yield return resultsWeNeedToPresent;
            }
        }
    }
}
