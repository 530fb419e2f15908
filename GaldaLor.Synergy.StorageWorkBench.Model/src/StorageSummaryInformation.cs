/*
 * Holds the "Totals" label used for total rows, together with two private helpers. One pairs a
 * drive row's type and speed into a DriveTypeByRPM. The other reads a raid size limit for a drive
 * row.
 */
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.Units;
using static GaldaLor.Synergy.Data.DM;
using GaldaLor.Synergy.Model.Building;

namespace GaldaLor.Synergy.StorageWorkBench.Model
{
    public static class StorageSummaryInformation
    {
        /// <summary>
        /// Description used for the total rows in a summary
        /// </summary>
        public const string DriveDescriptionForTotal = "Totals";

        private static DriveTypeByRPM GetDriveTypeByRPM(DriveRow drive)
        {
            return new DriveTypeByRPM(drive.DriveType, drive.DriveSpeed);
        }

        /// <summary>
        /// Gets the raid size based on drive type given.
        /// </summary>
        /// <param name="system">Storage system</param>
        /// <param name="driveRow">Drive selected</param>
        /// <returns>Raid size for the drive type provided</returns>
        private static int GetRaidSizeBasedOnDriveType(StorageSystem system, DriveRow driveRow)
        {
            // Reads the policy in effect for the system, then asks it for the custom raid size
            // limit of the drive row's class.
            return system.GetEffectivePolicy<RaidPolicy>().GetCustomLimitOnRaidSizeByDriveType(driveRow.GetDriveClass());
        }

    }
}
