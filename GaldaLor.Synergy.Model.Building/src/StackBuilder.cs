/*
 * Groups a storage system's non-embedded shelves into stacks and numbers each shelf. BuildStacks
 * first rejects any shelf whose drives belong to more than one pool. It then splits FC-connected
 * shelves by drive class into runs of at most six, and takes SAS-connected shelves in runs of at
 * most ten. Each run is numbered and then given one new Stack bound to the same system.
 * DeleteStacks removes the system's existing stacks; BuildStacks itself deletes none.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Building {

	public class StackBuilder {
		private readonly StorageSystem system;

		public StackBuilder(StorageSystem system) {
			this.system = system;
		}

		public void DeleteStacks() {
			// Copies the stacks into a list first, so whatever Delete does to system.Stacks cannot
			// disturb the loop.
			system.Stacks.ToList().ForEach(stack=>stack.Delete());
		}

		public void BuildStacks() {

			// This query is lazy and is re-run by each step below, so every step sees the shelves
			// that are non-embedded at that moment.
			var externalShelves = system.Shelves.Where(shelf => !shelf.IsEmbedded);

			// Runs before any grouping, so a shelf that mixes pools throws before any shelf gets a
			// number or a stack. A shelf with no drives forms no pool group and passes.
			CheckIfShelfHasDrivesOfMixedPool(externalShelves);

			// FC shelves are handled before SAS ones. Shelves whose model is null, or whose
			// connection type is neither FC nor SAS, get no stack.
			GroupShelvesWithFCConnection(externalShelves);
			GroupShelvesWithSASConnection(externalShelves);
		}

		private void CheckIfShelfHasDrivesOfMixedPool(IEnumerable<Shelf> externalShelves) {
			externalShelves.ToList().ForEach(shelf => {
				var drivesGroupByPool = shelf.Drives.GroupBy(drive => drive.Pool);
				if (drivesGroupByPool.Count() > 1) {
					throw new InvalidOperationException("Shelf cannot have Drives from different Pools");
				}
			});
		}

		private void GroupShelvesWithFCConnection(IEnumerable<Shelf> externalShelves) {
			var fcshelves = externalShelves.Where(shelf => shelf.ShelfModelIfKnown != null && shelf.ShelfModelIfKnown.GetConnectionType() == ShelfConnectionType.FC);
			// FC shelves go through the per-drive-class split, with at most six shelves per stack.
			GroupShelvesWithDriveTypeForDS14Shelf(fcshelves, 6);
		}

		private void GroupShelvesWithSASConnection(IEnumerable<Shelf> externalShelves) {
			var sasshelves = externalShelves.Where(shelf => shelf.ShelfModelIfKnown != null && shelf.ShelfModelIfKnown.GetConnectionType() == ShelfConnectionType.SAS);
			// SAS shelves are not split by drive class; they are chunked in arrival order, at most
			// ten per stack.
			CreateShelfGroupsAndCreateStacks(sasshelves, 10);
		}

		/// <summary>
		/// Sorts shelves into one list per drive class, then chunks each list on its own. A shelf
		/// is added once for each of the three classes present among its drives, so a shelf holding
		/// SATA and SSD drives lands in two lists. A shelf with no drives, or only other classes,
		/// lands in none.
		/// </summary>
		private void GroupShelvesWithDriveTypeForDS14Shelf(IEnumerable<Shelf> shelves, Int32 maxShelves) {
			List<Shelf> shelfWithFCSASDrives = new List<Shelf>();
			List<Shelf> shelfWithSATADrives = new List<Shelf>();
			List<Shelf> shelfWithSSDDrives = new List<Shelf>();

			shelves.ToList().ForEach(shelf => {
				shelf.Drives.GroupBy(drive => drive.DriveClass).ToList().ForEach(group => {
					if (group.Key == CommonMath.DriveType.Fcsas) {
						shelfWithFCSASDrives.Add(shelf);
						// This return only leaves the lambda for the current group; the shelf's
						// next drive-class group is still examined.
						return;
					} else if (group.Key == CommonMath.DriveType.Sata) {
						shelfWithSATADrives.Add(shelf);
						return;
					} else if (group.Key == CommonMath.DriveType.Ssd) {
						shelfWithSSDDrives.Add(shelf);
						return;
					}
				});
			});

			CreateShelfGroupsAndCreateStacks(shelfWithFCSASDrives, maxShelves);
			CreateShelfGroupsAndCreateStacks(shelfWithSATADrives, maxShelves);
			CreateShelfGroupsAndCreateStacks(shelfWithSSDDrives, maxShelves);
		}

		/// <summary>
		/// Chunks the sequence, in order, into groups of maxShelves. For example, 13 shelves with
		/// maxShelves 6 give groups of 6, 6 and 1. Empty input makes no groups and so no stacks.
		/// </summary>
		private void CreateShelfGroupsAndCreateStacks(IEnumerable<Shelf> shelves, Int32 maxShelves) {
			//First group shelves
			List<List<Shelf>> shelfGroups = new List<List<Shelf>>();

			// Count() and ElementAt() re-run the lazy query on every pass; the result stays stable
			// because numbers and stacks are only set after grouping ends.
			for (Int32 index = 0; index < shelves.Count(); index++) {
				// With maxShelves 6, a new group opens at indexes 0, 6, 12 and so on. Every group
				// is therefore non-empty, which the First() call in stack creation relies on.
				if (index % maxShelves == 0) {
					shelfGroups.Add(new List<Shelf>());
				}

				shelfGroups[shelfGroups.Count - 1].Add(shelves.ElementAt(index));
			}

			// Numbering runs before stack creation; both walk the same groups in the same order.
			AssignShelfNumberForShelvesinEachStack(shelfGroups);
			CreateStacksForEachShelfGroup(shelfGroups);
		}

		/// <summary>
		/// FC-class shelves restart at 1 in every group, while all other shelves share one counter
		/// that starts at 10 and runs across groups. For example, 12 SAS shelves in groups of 10
		/// get 10 to 19, then 20 and 21. Each call starts again at 10. The split uses GetClass, not
		/// the connection type used to pick the shelves.
		/// </summary>
		private void AssignShelfNumberForShelvesinEachStack(List<List<Shelf>> shelfGroups) {
			// For SAS shelves the shelf number starts with 10.
			var shelfNumberSASShelves = 10;

			shelfGroups.ToList().ForEach(shelves => {
				var fcShelves = shelves.Where(shelf => shelf.ShelfModelIfKnown.GetClass() == ShelfClass.Fc);

				// For FC shelves the shelf number starts with 1.
				var shelfNumberFCShelves = 1;

				fcShelves.ToList().ForEach(shelf => {
					shelf.Number = shelfNumberFCShelves;
					shelfNumberFCShelves++;
				});

				var sasShelves = shelves.Where(shelf =>shelf.ShelfModelIfKnown.GetClass() != ShelfClass.Fc);

				sasShelves.ToList().ForEach(shelf => {
					shelf.Number = shelfNumberSASShelves;
					shelfNumberSASShelves++;
				});
			});
		}

		private void CreateStacksForEachShelfGroup(List<List<Shelf>> shelfGroups) {
			shelfGroups.ToList().ForEach(shelves => {
				// The stack takes its type from the group's first shelf. Every shelf in a group
				// was picked by one connection type, so that type holds for all of them.
				var stack = new Stack() {
					StorageSystem = system,
					Type = shelves.First().ShelfModelIfKnown.GetConnectionType()
				};

				// Each shelf is pointed at the new stack, replacing any stack it referred to
				// before.
				shelves.ToList().ForEach(shelf => shelf.Stack = stack);
			});
		}
	}
}
