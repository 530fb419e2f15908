/*
 * Tests of the scenario model's object graph. Setting a link property such as Model,
 * StorageSystem, Shelf or Controller registers the object with its parent and with the model's
 * indexes. The tests then check that those indexes stay right through drive assignment, a save and
 * load through SimpleStorageForModels, and deletion. SystemWithUnassignedDrives builds the
 * two-controller starting point used by the later tests.
 */
using System.Linq;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Model.Things;
using Xunit;

namespace ModelThings.Tests
{
    public class ModelThingsTests
    {
        [Fact]
        public void Scenario_keeps_its_indexes_through_edits_save_load_and_deletion()
        {
            // Rows of the built-in catalogue, where loading looks them up again: an HA pair, a SAS drive
            // and a 24-slot shelf.
            var dm = LazyDataManagerLoader.DataManager;
            var platform = dm.BoundPlatformOS.First(b => b.PlatformModelRow.GetControllerCount() == 2);
            var driveRow = dm.Drive.First(d => d.DriveType == "SAS");
            var shelfRow = dm.Shelf.First(s => s.DriveSlotCount == 24);

            var storage = new SimpleStorageForModels();
            var model = new ScenarioModel(storage);
            // This requirement is checked at the end, after everything else in the model has been
            // deleted.
            new Requirement { Notes = "kept" }.Model = model;
            var system = new StorageSystem { Name = "sys", BoundPlatformIfKnown = platform };
            system.Model = model;
            // Creates as many controllers as the bound platform has, 2 for the HA pair chosen
            // above.
            system.WithControllers();

            // Each new controller joins the model by pointing at the system.
            Assert.Equal(2, system.Controllers.Count);
            Assert.All(system.Controllers, c => Assert.Same(model, c.Model));
            Assert.Same(system, model.StorageSystems.Single());

            var shelf = new Shelf { StorageSystem = system, ShelfModelIfKnown = shelfRow };
            // Drives reach the system only through their shelf; none of them is assigned yet.
            var drives = Enumerable.Range(0, 4).Select(i => new Drive(driveRow) { Shelf = shelf }).ToList();
            Assert.All(drives, d => Assert.Same(system, d.StorageSystem));
            Assert.Equal(4, shelf.Drives.Count);
            Assert.Equal(4, system.UnassignedDrives.Count);

            var controller = system.Controllers.First();
            var aggregate = new Aggregate { Name = "aggr0", Controller = controller };
            var raidGroup = new RaidGroup { Aggregate = aggregate, RaidGroupNumber = 0 };
            // Assigning a drive to a RAID group makes the aggregate's controller own it and
            // removes it from the unassigned list.
            drives[0].AssignToRaidGroup(raidGroup, "parity");
            drives[1].AssignToRaidGroup(raidGroup, "data");
            Assert.Equal(2, controller.OwnedDrives.Count);
            Assert.Equal(2, system.UnassignedDrives.Count);
            Assert.Equal(2, aggregate.Drives.Count);
            Assert.Equal(2, raidGroup.Drives.Count);

            // UnAssign removes the drive from both the aggregate and the RAID group.
            drives[1].UnAssign();
            Assert.Same(drives[0], aggregate.Drives.Single());
            Assert.Same(drives[0], raidGroup.Drives.Single());

            var loadedStorage = new SimpleStorageForModels();
            // The saved bytes are read into a new storage, and a separate model is built over it.
            loadedStorage.DeserializeBackingStorage(storage.SerializeBackingStorage());
            var loaded = new ScenarioModel(loadedStorage);
            var loadedSystem = loaded.StorageSystems.Single();
            // After loading, catalogue rows are the same instances as before, not copies.
            Assert.Same(platform, loadedSystem.BoundPlatformIfKnown);
            Assert.Equal(2, loadedSystem.Controllers.Count);
            Assert.Equal(4, loadedSystem.AllDrives.Count);
            Assert.All(loadedSystem.AllDrives, d => Assert.Same(driveRow, d.PhysicalModelIfKnown));
            // Only the parity drive is still in an aggregate, and its role survives the round
            // trip.
            Assert.Equal("parity", loadedSystem.Controllers.SelectMany(c => c.Aggregates).Single().Drives.Single().Role);

            // Deletion removes systems and their drives but keeps the requirement.
            model.DeleteEverythingExceptRequirementsAndPreservedToolState();
            Assert.Empty(model.StorageSystems);
            Assert.Equal("kept", model.Requirements.Single().Notes);
            Assert.Empty(model.OfType<Drive>());
        }

        /// <summary>
        /// Builds a two-controller system bound to the first HA platform in the catalogue, with
        /// driveCount drives on one 24-slot shelf, all unassigned.
        /// </summary>
        static StorageSystem SystemWithUnassignedDrives(ScenarioModel model, int driveCount)
        {
            var dm = LazyDataManagerLoader.DataManager;
            var system = new StorageSystem { Name = "sys", BoundPlatformIfKnown = dm.BoundPlatformOS.First(b => b.PlatformModelRow.GetControllerCount() == 2) };
            system.Model = model;
            system.WithControllers();
            var shelf = new Shelf { StorageSystem = system, ShelfModelIfKnown = dm.Shelf.First(s => s.DriveSlotCount == 24) };
            var driveRow = dm.Drive.First(d => d.DriveType == "SAS");
            for (var i = 0; i < driveCount; i++)
                new Drive(driveRow) { Shelf = shelf };
            return system;
        }

        [Fact]
        public void Growing_an_aggregate_keeps_the_policy_spare_it_reserves()
        {
            var system = SystemWithUnassignedDrives(new ScenarioModel(new SimpleStorageForModels()), 6);
            var controller = system.Controllers.First();
            // A RaidSize of 3 means a new RAID group takes three drives.
            var aggregate = new Aggregate { Name = "aggr1", Controller = controller, RaidSize = 3 };

            // A new RAID group takes three drives, and the controller first reserves one policy spare.
            aggregate.ExpandByOneDataDisk();

            Assert.Equal(3, aggregate.Drives.Count);
            Assert.Single(controller.OwnedDrives, d => d.Role == "policyspare");
            // 3 drives in the aggregate plus 1 policy spare makes 4 owned out of 6 drives.
            Assert.Equal(4, controller.OwnedDrives.Count);
        }

        [Fact]
        public void A_second_raid_group_gets_the_next_number()
        {
            // Eight drives leave room for two three-drive groups plus the reserved spare.
            var system = SystemWithUnassignedDrives(new ScenarioModel(new SimpleStorageForModels()), 8);
            var aggregate = new Aggregate { Name = "aggr1", Controller = system.Controllers.First(), RaidSize = 3 };

            aggregate.ExpandByOneDataDisk();
            aggregate.ExpandByOneDataDisk();

            // The two groups are numbered 0 and 1. Sorting keeps the check independent of
            // collection order.
            Assert.Equal(new[] { 0, 1 }, aggregate.RaidGroups.Select(rg => rg.RaidGroupNumber).OrderBy(n => n).ToArray());
        }

        [Fact]
        public void Deleting_a_system_keeps_the_policies_shared_by_all_systems()
        {
            var model = new ScenarioModel(new SimpleStorageForModels());
            var system = SystemWithUnassignedDrives(model, 0);
            // A policy with no StorageSystem belongs to the model as a whole.
            var shared = new RaidPolicy();
            shared.Model = model;
            var own = new RaidPolicy { StorageSystem = system };
            own.Model = model;

            // Deleting the system removes its own policy, while the shared one stays.
            system.Delete();

            Assert.Same(shared, model.OfType<Policy>().Single());
        }
    }
}
