/*
 * The other half of AssignsUnusedDrives: the paths AssignUnusedDrives picks for a system with more
 * than one controller. Unused drives (those no controller owns) go as spares to the controller
 * that owns the fewest drives: first enough for each controller's root aggregate, three per plex
 * as AggregateBuilder builds it, then the rest, shelf by shelf on a non-embedded system and pool by
 * pool on an embedded one, where a single pool is split between the controllers by slot.
 */
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Building {
    public partial class AssignsUnusedDrives {
        private IEnumerable<Drive> UnusedDrives(IEnumerable<Drive> drives) {
            return drives.Where(drive => drive.OwningController == null).OrderBy(drive => drive.ShelfSlot).ToList();
        }

        private Controller ControllerOwningFewestDrives() {
            return storageSystem.Controllers.OrderBy(controller => controller.OwnedDrives.Count).First();
        }

        private void AssignUnusedDrivesToControllersToSatisfyRootAggregateRequirement() {
            var drivesForRoot = 3 * (storageSystem.IsMirrored() ? 2 : 1);
            foreach (var controller in storageSystem.Controllers) {
                var shortfall = drivesForRoot - controller.OwnedDrives.Count;
                if (shortfall > 0) {
                    AssignDrivesAsSpare(controller, UnusedDrives(drivePools.Take(1).SelectMany(pool => pool)).Take(shortfall));
                }
            }
        }

        private void AssignUnusedDrivesForNonEmbeddedSystem() {
            foreach (var pool in drivePools) {
                foreach (var shelfDrives in UnusedDrives(pool).GroupBy(drive => drive.Shelf)) {
                    AssignDrivesAsSpare(ControllerOwningFewestDrives(), shelfDrives);
                }
            }
        }

        private void AssignUnusedDrivesForEmbeddedSystemWithSingleDriveType() {
            var drives = UnusedDrives(drivePools.Single()).ToList();
            var controllers = storageSystem.Controllers.ToList();
            // For example, 24 slots and two controllers give slots 0-11 to the first and 12-23 to
            // the second.
            for (var i = 0; i < drives.Count; i++) {
                AssignDrivesAsSpare(controllers[i * controllers.Count / drives.Count], new[] { drives[i] });
            }
        }

        private void AssignUnusedDrivesForEmbeddedSystemWithMultipleDriveTypes() {
            foreach (var pool in drivePools) {
                AssignDrivesAsSpare(ControllerOwningFewestDrives(), UnusedDrives(pool));
            }
        }
    }
}
