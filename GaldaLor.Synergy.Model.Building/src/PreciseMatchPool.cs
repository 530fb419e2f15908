/*
 * Holds a shrinking set of drives that share one DriveSpec on a controller, handing them out
 * through Pop or dropping them through RemoveIfPresent. Enumeration walks only the drives still
 * left. The combined summary is built from those drives on first request and cached until Pop
 * or RemoveIfPresent clears it.
 */
using System.Collections.Generic;
using System.Diagnostics.Contracts;
using System.Linq;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.Units;

namespace GaldaLor.Synergy.Model.Building {
    /// <summary>
    /// This class represents a pool of drives with precisely matching specs.
    /// 
    /// Usually the specs of the disks will not match precisely, because they may have different RPMs, capacities, speed, etc.  From a logical standpoint DS4246s will virutally always have precisely matching specs.  The one possible exception to this will be in determining raw capacity available in polled drives.
    /// </summary>
    public class PreciseMatchPool : IEnumerable<Drive>{
        readonly HashSet<Drive> remainingDrives;
        public PreciseMatchPool(Controller controller, IGrouping<DriveSpec, Drive> driveGroup) {
            Contract.ForAll(driveGroup, drive => drive != null);

            this.Controller = controller;
            // Copying into a HashSet drops duplicate drives, so Count is the number of distinct
            // drives left.
            remainingDrives = new HashSet<Drive>(driveGroup);
            this.DriveSpec = driveGroup.Key;
            driveSummary = null;
        }
        public Controller Controller { get; private set; }
        public DriveSpec DriveSpec { get; private set; }

        public int Count { get { return remainingDrives.Count; } }

        public Drive Pop() {
            // First throws InvalidOperationException on an empty pool, and which drive comes out
            // follows HashSet enumeration order.
            var drive = remainingDrives.First();
            remainingDrives.Remove(drive);
            // Clearing the cache makes the next GetOverallDriveSummary recompute from the drives
            // that remain.
            driveSummary = null;
            
            return drive;
        }

        public void RemoveIfPresent(Drive drive) {
            if(remainingDrives.Contains(drive)) {
                remainingDrives.Remove(drive);
                driveSummary = null;
            }
        }

        DriveSummary driveSummary;
        /// <summary>
        /// Get the overall DriveSummary of this pool
        /// </summary>
        public DriveSummary GetOverallDriveSummary() {
            // A null field means no summary has been computed since the pool was built or a
            // drive last left it.
            if(driveSummary == null) {
                driveSummary = DetermineOverallDriveSummary();
            }
            return driveSummary;
        }
        DriveSummary DetermineOverallDriveSummary() {
            // Each Single below throws if the remaining drives disagree on that field or the pool
            // is empty, so drive type, speed and both capacities must be uniform; only
            // HighPhysCapacity may differ, and its maximum is taken.
            var driveSummaries = this.Select(drive => drive.CapacitySummary).Distinct().ToList();
            var overallDriveType = driveSummaries.Select(ds => ds.DriveType).Distinct().Single();
            var overallRotationalSpeed = driveSummaries.Select(ds => ds.RotationalSpeed_kRPM).Distinct().Single();
            var overallRightSizedCapacity = driveSummaries.Select(ds => ds.RightSizedCapacity).Distinct().Single();
            var overallMarketingCapacity = driveSummaries.Select(ds => ds.RawMarketingCapacity).Distinct().Single();
            var overallHighPhysCapacity = driveSummaries.Select(ds => ds.HighPhysCapacity).Max();

            return new DriveSummary(overallDriveType, overallRotationalSpeed, overallMarketingCapacity, overallRightSizedCapacity, overallHighPhysCapacity);
        }



        #region IEnumerable<Drive>
        public IEnumerator<Drive> GetEnumerator() {
            return remainingDrives.GetEnumerator();
        }

        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() {
            return remainingDrives.GetEnumerator();
        }
        #endregion
    }
}
