/*
 * Checks a planned storage system against the drive, capacity and shelf limits of its bound
 * platform, with every check reading from the StorageSystem passed in.
 * IsDriveCountExceedMaxDriveLimit combines the total drive count, per-model, per-type and
 * raw-capacity checks. The shelf check is separate and is not part of that combined result. The
 * per-model and per-shelf checks group items by model and look up each model's row in the
 * platform's table. The per-type check gets its limit from GetMaxDriveCountByDriveType, which can
 * throw for a drive type it does not know.
 */
namespace GaldaLor.Synergy.Model.Things
{
    using System;
    using System.Linq;
    using GaldaLor.Synergy.CommonMath;
    using GaldaLor.Synergy.CommonMath.Units;
    using static GaldaLor.Synergy.Data.DM;
    using GaldaLor.Synergy.Core.ModelSupport;

    /// <summary>
    /// Class for methods that check whether the status of the number of drives and shelves has hit the physical and configured limit.
    /// </summary>
    public static class ExtendModelObjectsToCheckDriveAndShelfStatus
    {
        /// <summary>
        /// Determines whether the overall passes are exceeded.
        /// </summary>
        /// <param name="storageSystem">The storage system.</param>
        /// <returns><c>true</c> if the overall passes are exceeded; otherwise, <c>false</c>.</returns>
        public static bool IsDriveCountExceedMaxDriveLimit(this StorageSystem storageSystem)
        {
            // The checks run in this order, and || stops at the first one that returns true, so
            // later checks, including any exception they could raise, are skipped once a limit is
            // found exceeded.
            return storageSystem.IsDriveCountExceedMaxDriveLimitForBoundPlatformOS() || 
                   storageSystem.IsDriveCountExceedMaxDriveLimitForDriveModel() || 
                   storageSystem.IsDriveCountExceedMaxDriveLimitForDriveType() || 
                   storageSystem.IsCapacityExceedMaxCapacityForBoundPlatformOS();
        }

        /// <summary>
        /// Determines whether the capacity exceeds the maximum boundPlatformOS capacity limit.
        /// </summary>
        /// <param name="storageSystem">The storage system.</param>
        /// <returns><c>true</c> if the total capacity of allDrives exceeds the boundPlatformOS limit; otherwise, <c>false</c>.</returns>
        public static bool IsCapacityExceedMaxCapacityForBoundPlatformOS(this StorageSystem storageSystem)
        {
            // With no drive list, neither the capacity check nor the drive checks below report a
            // limit as exceeded.
            if (storageSystem.AllDrives == null)
            {
                return false;
            }

            // The raw marketing capacity of each drive is converted through WrappedDecimal to
            // decimal and summed. For example, ten drives of 4000 give 40000.
            decimal raw = storageSystem.AllDrives.ToList().Select(d => (decimal)(WrappedDecimal)d.CapacitySummary.RawMarketingCapacity).Sum();
            // The comparison is strict, so a total exactly equal to MaxRawCapacity_GB passes. With
            // a limit of 36000, the 40000 above returns true.
            return raw > storageSystem.BoundPlatformIfKnown.MaxRawCapacity_GB;
        }

        /// <summary>
        /// Determines whether [is shelf count exceed ext shelf limit] [the specified storage system].
        /// </summary>
        /// <param name="storageSystem">The storage system.</param>
        /// <returns><c>true</c> if [is shelf count exceed ext shelf limit] [the specified storage system]; otherwise, <c>false</c>.</returns>
        public static bool IsShelfCountExceedMaxExtShelfLimit(this StorageSystem storageSystem)
        {
            if (storageSystem.Shelves == null)
            {
                return false;
            }

            // This flag is captured by the lambda, and once it is true the remaining groups skip
            // their lookup. ForEach still visits every group.
            bool limitExceeds = false;
            Action<IGrouping<ShelfRow, Shelf>> compare = group =>
            {
                if (!limitExceeds)
                {
                    // The platform's shelf-row table is fetched again for each shelf-model group.
                    var boundPlatformOSRows = storageSystem.BoundPlatformIfKnown.GetBoundPlatformOSShelfRows();
                    var selectedBoundPlatformOSShelfRows = boundPlatformOSRows.Where(shelf => shelf.ShelfRow.Equals(group.Key));
                    // A shelf model with no row for this platform is not limited and never sets
                    // the flag.
                    if (selectedBoundPlatformOSShelfRows.Count() > 0)
                    {
                        // Single requires exactly one matching row, and more than one would throw.
                        // With a maximum of 4, a group of 5 shelves sets the flag and a group of 4
                        // does not.
                        var boundPlatformMaxShelfCount = selectedBoundPlatformOSShelfRows.Select(sd => sd.MaxShelfCount).Single();
                        if (group.Count() > boundPlatformMaxShelfCount)
                        {
                            limitExceeds = true;
                        }
                    }
                }
            };

            // Only non-embedded shelves are counted, grouped by ShelfModelIfKnown. ToList is
            // needed because ForEach is a List method.
            storageSystem.Shelves
                .Where(s => !s.IsEmbedded)
                .GroupBy(shelf => shelf.ShelfModelIfKnown)
                .ToList()
                .ForEach(group => compare(group));

            return limitExceeds;
        }

        /// <summary>
        /// Determines whether [is count of drives exceed allowed maximum drive limit for the bound platform OS] [the specified storage system].
        /// </summary>
        /// <param name="storageSystem">The storage system.</param>
        /// <returns><c>true</c> if [there are more than supported number of drives attached for the BoundPlatformOS] [the specified storage system]; otherwise, <c>false</c>.</returns>
        public static bool IsDriveCountExceedMaxDriveLimitForBoundPlatformOS(this StorageSystem storageSystem)
        {
            // Counts every drive against MaxDriveCount with a strict greater-than, so 48 drives on
            // a platform limit of 48 pass.
            return (storageSystem.AllDrives != null) && storageSystem.AllDrives.Count() > storageSystem.BoundPlatformIfKnown.MaxDriveCount;
        }

        /// <summary>
        /// Checks whether [is drive count exceed max drive limit for drive model] [the specified storage system].
        /// </summary>
        /// <param name="storageSystem">The storage system.</param>
        /// <returns><c>true</c> if [is drive count exceed max drive limit for drive model] [the specified storage system]; otherwise, <c>false</c>.</returns>
        public static bool IsDriveCountExceedMaxDriveLimitForDriveModel(this StorageSystem storageSystem)
        {
            if (storageSystem.AllDrives == null)
            {
                return false;
            }

            // Works the same way as the shelf check, but uses drive models and the platform's
            // drive-row table.
            bool limitExceeds = false;
            Action<IGrouping<DriveRow, Drive>> compare = group =>
            {
                if (!limitExceeds)
                {
                    var boundPlatformOSRows = storageSystem.BoundPlatformIfKnown.GetBoundPlatformOSDriveRows();
                    var selectedBoundPlatformOSDriveRows = boundPlatformOSRows.Where(d => d.DriveRow.Equals(group.Key));
                    if (selectedBoundPlatformOSDriveRows.Count() > 0)
                    {
                        // Single requires exactly one row per drive model. A model with no row has
                        // no limit applied.
                        var boundPlatformMaxDriveCount = selectedBoundPlatformOSDriveRows.Select(sd => sd.MaxDrives).Single();
                        if (group.Count() > boundPlatformMaxDriveCount)
                        {
                            limitExceeds = true;
                        }
                    }
                }
            };

            // Drives are grouped by PhysicalModelIfKnown, so every drive of the same model is
            // counted together against that model's MaxDrives.
            storageSystem.AllDrives
                .GroupBy(d => d.PhysicalModelIfKnown)
                .ToList()
                .ForEach(group => compare(group));

            return limitExceeds;
        }

        /// <summary>
        /// Checks whether [is count of drives exceed count of allowed maximum drive limit for drive type] [the specified storage system].
        /// </summary>
        /// <param name="storageSystem">The storage system.</param>
        /// <returns><c>true</c> if [is drive count exceed count of allowed maximum drive limit for drive type] [the specified storage system]; otherwise, <c>false</c>.</returns>
        public static bool IsDriveCountExceedMaxDriveLimitForDriveType(this StorageSystem storageSystem)
        {
            if (storageSystem.AllDrives == null)
            {
                return false;
            }

            bool limitExceeds = false;
            // For one drive class, counts the matching drives and compares that count with the
            // configured limit for the class.
            Action<DriveType> compare = driveType =>
            {
                if (!limitExceeds)
                {
                    // AllDrives is scanned once for each distinct class, so the cost grows with
                    // drives times classes.
                    int drivesDriveTypeCount = storageSystem.AllDrives.Where(d => d.DriveClass == driveType).Count();
                    int maxDriveCount = storageSystem.GetMaxDriveCountByDriveType(driveType);
                    if (drivesDriveTypeCount > maxDriveCount)
                    {
                        limitExceeds = true;
                    }
                }
            };

            // Only classes actually present are checked, so a class with no drives never reaches
            // GetMaxDriveCountByDriveType and cannot throw there.
            storageSystem.AllDrives
                .Select(d => d.DriveClass)
                .Distinct()
                .ToList()
                .ForEach(d => compare(d));
            
            return limitExceeds;
        }

        /// <summary>
        /// Gets the configured maximum driveCount by driveType.
        /// </summary>
        /// <param name="storageSystem">The storage system.</param>
        /// <param name="driveType">Type of the DriveType.</param>
        /// <returns>Configured maximum drive limit for specific drive type.</returns>
        public static int GetMaxDriveCountByDriveType(this StorageSystem storageSystem, DriveType driveType)
        {
            switch (driveType)
            {
                case DriveType.FC_SAS_HDD:
                    // FC and SAS drives share one limit, taken as the larger of the two. For
                    // example, FC 240 and SAS 480 give 480.
                    return Math.Max(
                        storageSystem.BoundPlatformIfKnown.MaxFCDriveCount, 
                        storageSystem.BoundPlatformIfKnown.MaxSASDriveCount);
                case DriveType.SATA_HDD:
                    return storageSystem.BoundPlatformIfKnown.MaxSATADriveCount;
                case DriveType.SSD:
                    // A configured SSD limit of zero is replaced by a fixed 96, and any other
                    // value is used as is.
                    return storageSystem.BoundPlatformIfKnown.MaxSSDDriveCount == 0
                           ? 96
                           : storageSystem.BoundPlatformIfKnown.MaxSSDDriveCount;
                case DriveType.Multiple:
                    // Returning int.MaxValue means no drive count can exceed this limit.
                    return int.MaxValue; // no limitation for hetero media.
                default:
                    // Any other drive class throws, and the exception passes up through
                    // IsDriveCountExceedMaxDriveLimitForDriveType.
                    throw new NotImplementedException("unknown Drive Type");
            }
        }
    }
}
