/*
 * Sets or clears which controller owns each drive that is not in an aggregate, or is a spare, by
 * walking the drive pools of one storage system. The pooler is created in the constructor and must
 * be released through Dispose, which unhooks it from the system's drive collection.
 * AssignUnusedDrives picks one path by controller count, then by whether the bound platform is
 * embedded, and then by how many drive pools exist.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.Core.ModelSupport;
using static GaldaLor.Synergy.Data.DM;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Data;

namespace GaldaLor.Synergy.Model.Building {
    [Obsolete("Not yet ready. Might be a profound misdesign.")]
    public partial class AssignsUnusedDrives : IDisposable {
        private readonly StorageSystem storageSystem;
        /// <summary>
        /// Not readonly, so that Dispose can null it; any call made after Dispose fails on this
        /// null reference.
        /// </summary>
        private DrivePooler drivePools;

        public AssignsUnusedDrives(StorageSystem storageSystem) {
            this.storageSystem = storageSystem;

            drivePools = new DrivePooler(storageSystem);
        }

        public void ClearAssignmentOfUnusedDrivesAndSpares() {
            // Picks drives with no aggregate, plus drives whose role is exactly "spare" (a
            // case-sensitive match), so drives in aggregates keep their role and owner.
            var drivesAssigned = drivePools.SelectMany(pool => pool).Where(drive => (drive.Aggregate == null) || ((drive.Role != null) && drive.Role.Equals("spare"))).ToList();
            foreach (var drive in drivesAssigned) {
                drive.Role = null;
                drive.OwningController = null;
            }
        }

        public void AssignUnusedDrives() {
            // A one-controller system skips the root-aggregate step and every later branch.
            if (storageSystem.Controllers.Count == 1) {
                AssignUnusedDrivesForNonRedundantSystem();
                return;
            }
            AssignUnusedDrivesToControllersToSatisfyRootAggregateRequirement();
            // The null check comes first, so IsEmbedded is only called on a system with a bound
            // platform; an unbound system always takes the non-embedded path.
            if (storageSystem.BoundPlatformIfKnown != null && storageSystem.IsEmbedded()) {
                AssignUnusedDrivesForEmbeddedSystem();
                return;
            }
            AssignUnusedDrivesForNonEmbeddedSystem();
        }

        private void AssignUnusedDrivesForEmbeddedSystem() {
            // One pool means every drive in the system has the same DriveSpec.
            if (drivePools.Count() == 1) {
                AssignUnusedDrivesForEmbeddedSystemWithSingleDriveType();
                return;
            }
            AssignUnusedDrivesForEmbeddedSystemWithMultipleDriveTypes();
        }

        private void AssignUnusedDrivesForNonRedundantSystem() {
            var controller = storageSystem.Controllers.Single();
            // The pools cover every drive in the system; only drives not already in an aggregate
            // go to the single controller.
            var drives = drivePools.SelectMany(pool => pool).Where(drive => drive.Aggregate == null);
            AssignDrivesAsSpare(controller, drives);
        }

        private static void AssignDrivesAsSpare(Controller controller, IEnumerable<Drive> drives) {
            // The drives are copied to a list before any is changed, so the loop walks a fixed
            // set.
            drives.ToList().ForEach(drive => {
                drive.UnAssign();
                drive.OwningController = controller;
            });
        }

        #region IDisposable Support
        public void Dispose() {
            drivePools.Dispose();
            drivePools = null;
        }
        #endregion IDisposable Support
    }
}
