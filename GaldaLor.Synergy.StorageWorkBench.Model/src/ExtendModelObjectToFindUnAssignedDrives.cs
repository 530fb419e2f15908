/*
 * Filters a system's unassigned drives down to those whose physical model has the same capacity
 * summary as the requested one.
 */
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.Model.Things;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.StorageWorkBench.Model
{
    public static class ExtendModelObjectToFindUnAssignedDrives
    {
        public static IEnumerable<Drive> GetUnAssignedSizedDrives(this StorageSystem system, DriveSummary driveSummary)
        {
            return system.UnassignedDrives.Where(sd => IsMatchedSizedDrive(sd.PhysicalModelIfKnown, driveSummary));
        }

        /// <summary>
        /// The match uses DriveSummary's own Equals against the summary built from the drive's
        /// physical model row.
        /// </summary>
        private static bool IsMatchedSizedDrive(this DriveRow driveRow, DriveSummary driveSummary)
        {
            if(!driveRow.GetCapacitySummary().Equals(driveSummary))
                return false;
            
            return true;
        }
    }
}
