/*
 * Tests of the model-building helpers, run against the catalogue loaded by LazyDataManagerLoader.
 * StorageSystemBuilder creates systems from a platform name, shelves and drives. AggregateBuilder,
 * StackBuilder and CardBuilder then fill a built system in turn; several tests call them in that
 * order. Further tests cover the gradual builder, the compatibility fixer, naming rules and
 * cloning. Each test builds a new ScenarioModel over SimpleStorageForModels, so the tests share
 * only the static catalogue reference.
 */
using System;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Model.Building;
using GaldaLor.Synergy.Model.Clone;
using GaldaLor.Synergy.Model.Things;
using Xunit;

namespace ModelBuilding.Tests
{
    public class ModelBuildingTests
    {
        /// <summary>
        /// Loaded once for the class. Shelf and Drive look rows up with Single, so a missing or
        /// duplicated catalogue row throws.
        /// </summary>
        static readonly DM dm = LazyDataManagerLoader.DataManager;
        static DM.ShelfRow Shelf(string name) => dm.Shelf.Single(s => s.ShelfName == name);
        static DM.DriveRow Drive(string partNumber) => dm.Drive.Single(d => d.PartNumber == partNumber);
        static ScenarioModel NewModel() => new ScenarioModel(new SimpleStorageForModels());

        // An HA pair with two 24-slot SAS shelves of 450 GB SAS drives.
        static StorageSystem HaPair(ScenarioModel model, int shelves = 2) =>
            new StorageSystemBuilder().CreateSystem(model, "FAS3140HA", "8.1").WithExternalShelves(Shelf("DS4243"), shelves).Containing(Drive("X291A"));

        [Fact]
        public void Builder_creates_controllers_shelves_and_unassigned_drives()
        {
            var model = NewModel();
            // The builder chain's result is assigned straight to a StorageSystem, and creating it
            // registers the system with the model.
            StorageSystem system = HaPair(model);
            Assert.Same(system, model.StorageSystems.Single());
            Assert.Equal(2, system.Controllers.Count);
            Assert.Equal(2, system.Shelves.Count);
            // Two shelves of 24 slots give 48 drives, all unassigned.
            Assert.Equal(48, system.UnassignedDrives.Count);
            // Without a mirroring license, every drive sits in pool 0.
            Assert.All(system.AllDrives, d => Assert.Equal(0, d.Pool));
        }

        [Fact]
        public void Mirrored_system_alternates_pools_and_refuses_an_odd_shelf_count()
        {
            // The local_syncmirror license makes the system mirrored, so its shelves must split
            // evenly between pools 0 and 1.
            var builder = new StorageSystemBuilder().CreateSystem(NewModel(), "FAS3140HA", "8.1").WithLicense("local_syncmirror");
            // Three shelves cannot be split into two equal pools, so the builder throws.
            var error = Assert.Throws<InvalidOperationException>(() => builder.WithExternalShelves(Shelf("DS4243"), 3));
            Assert.StartsWith("Cannot divide drives for mirroring", error.Message);

            // The same builder is still usable after the refused call. Four shelves are accepted.
            StorageSystem system = builder.WithExternalShelves(Shelf("DS4243"), 4).Containing(Drive("X291A"));
            // Every shelf's drives share one pool, and the pools alternate 0, 1, 0, 1 in shelf
            // order.
            Assert.Equal(new[] { 0, 1, 0, 1 }, system.Shelves.Select(s => s.Drives.Select(d => d.Pool).Distinct().Single()));
        }

        [Fact]
        public void FillWithAggregates_builds_roots_policy_spares_and_data_aggregates()
        {
            var system = HaPair(NewModel());
            new AggregateBuilder(system).FillWithAggregates();

            // Every controller gets a three-drive root and its policy spares; the least loaded controller
            // (the first, on a tie) then takes the largest aggregate the rest of the drives allow.
            foreach (var controller in system.Controllers)
            {
                var root = controller.Aggregates.Single(a => a.IsDedicatedRoot);
                Assert.Equal(3, root.Drives.Count);
                Assert.True(root.Options.ContainsKey("root"));
                // The expected spare count is recomputed from the controller's own drive count
                // rather than hard-coded.
                var calculator = controller.GetSingleUseSparesCalculator();
                calculator.DriveCount = controller.OwnedDrives.Count;
                Assert.Equal(calculator.QualifyingSparesRequired, controller.OwnedDrives.Count(d => d.Role == "policyspare"));
            }
            // Only the first controller gets a data aggregate; Single fails if the other
            // controller also got one.
            var data = system.Controllers.First().Aggregates.Single(a => !a.IsDedicatedRoot);
            Assert.Equal("auto_aggr1", data.Name);
            // 48 drives minus, for each of 2 controllers, 3 root drives and 2 policy spares,
            // leaves 38. This assumes the calculator asks for 2 spares per controller here.
            Assert.Equal(48 - 2 * (3 + 2), data.Drives.Count);
            // No drive is left unassigned after filling.
            Assert.Empty(system.UnassignedDrives);
        }

        [Fact]
        public void AssignUnusedDrives_on_one_controller_leaves_aggregate_drives_in_place()
        {
            var system = HaPair(NewModel());
            new AggregateBuilder(system).FillWithAggregates();
            // Deleting the partner controller leaves a single controller owning the aggregates.
            system.Controllers.Last().Delete();
            var aggregateDrives = system.Controllers.Single().Aggregates.SelectMany(a => a.Drives).ToList();
#pragma warning disable 618
            using (var assigner = new AssignsUnusedDrives(system))
                assigner.AssignUnusedDrives();
#pragma warning restore 618
            // Drives already placed in aggregates must not be turned into spares.
            Assert.All(aggregateDrives, d => Assert.NotEqual("spare", d.Role));
        }

        [Fact]
        public void StackBuilder_groups_FC_shelves_by_six_and_SAS_shelves_by_ten()
        {
            var builder = new StorageSystemBuilder().CreateSystem(NewModel(), "FAS6080HA", "8.1");
            // 7 FC shelves and 12 SAS shelves are added through the same builder before it becomes
            // the system.
            builder.WithExternalShelves(Shelf("DS14-MK4-FC"), 7).Containing(Drive("X290A"));
            StorageSystem system = builder.WithExternalShelves(Shelf("DS4243"), 12).Containing(Drive("X291A"));
            new StackBuilder(system).BuildStacks();

            // FC 7 splits into stacks of 6 and 1, and SAS 12 into 10 and 2, giving sizes {1, 6, 2,
            // 10}. Both sides are sorted because stack order is not asserted.
            Assert.Equal(new[] { 1, 6, 2, 10 }.OrderBy(n => n), system.Stacks.Select(s => system.Shelves.Count(sh => sh.Stack == s)).OrderBy(n => n));
            // SAS shelves are numbered 10 through 21 across their stacks.
            Assert.Equal(Enumerable.Range(10, 12), system.Shelves.Where(s => s.Stack.Type == ShelfConnectionType.SAS).Select(s => s.Number).OrderBy(n => n));
            // FC numbers restart in each stack: 1 to 6 in the six-shelf stack and 1 in the
            // single-shelf stack, hence the repeated 1.
            Assert.Equal(new[] { 1, 1, 2, 3, 4, 5, 6 }, system.Shelves.Where(s => s.Stack.Type == ShelfConnectionType.FC).Select(s => s.Number).OrderBy(n => n));
        }

        [Fact]
        public void CardBuilder_adds_SAS_cards_where_the_platform_has_no_SAS_ports()
        {
            var system = HaPair(NewModel());
            new StackBuilder(system).BuildStacks();
            new CardBuilder(system, true).BuildCards();
            // This platform has no SAS ports, so each controller gets one SAS card.
            Assert.All(system.Controllers, c => Assert.Equal("X1001A", c.Cards.Single().PartNumberMask));
            Assert.All(system.Controllers, c => Assert.Equal(1, c.Cards.Single().Slot));
        }

        [Fact]
        public void CardBuilder_builds_one_four_port_card_for_four_ports()
        {
            var builder = new StorageSystemBuilder().CreateSystem(NewModel(), "FAS3140HA", "8.1");
            StorageSystem system = builder.WithExternalShelves(Shelf("DS4243"), 12).Containing(Drive("X291A"));
            new StackBuilder(system).BuildStacks();
            // Twelve SAS shelves need four ports, which one four-port card covers; the single
            // entry's value is 1.
            Assert.Equal(1, new CardBuilder(system, true).GetPCICardRequired().Single().Value);
        }

        [Fact]
        public void Gradual_builder_yields_growing_systems()
        {
            var builder = new GraduallyBuildsStorageSystem(NewModel())
            {
                BoundPlatform = dm.PlatformModel["FAS3140"].VersionedSelves["8.1"],
                FuzzyDrive = new FuzzyDrive { RawMarketingCapacity_GB = 450, DriveType = DriveType.SAS },
                FuzzyShelf = new FuzzyShelf { Name = "DS4243", SlotCount = 24 },
                BuildOptions = new SystemBuildOptions(),
            };
            // Take(30) bounds the sequence. Each value is the total number of aggregate drives in
            // one yielded system.
            var counts = builder.YieldBiggerAndBiggerSystems().Take(30).Select(s => s.Controllers.SelectMany(c => c.Aggregates).Sum(a => a.Drives.Count)).ToList();
            Assert.Equal(30, counts.Count);
            // Pairs each count with the next one. Every step must grow strictly.
            Assert.True(counts.Zip(counts.Skip(1), (a, b) => b > a).All(x => x));
        }

        [Fact]
        public void Gradual_builder_refuses_a_drive_no_configuration_offers()
        {
            var builder = new GraduallyBuildsStorageSystem(NewModel())
            {
                BoundPlatform = dm.PlatformModel["FAS3140"].VersionedSelves["8.1"],
                FuzzyDrive = new FuzzyDrive { RawMarketingCapacity_GB = 99999, DriveType = DriveType.SAS },
                FuzzyShelf = new FuzzyShelf { Name = "DS4243", SlotCount = 24 },
                BuildOptions = new SystemBuildOptions(),
            };
            // No drive in the catalogue matches 99999 GB. First() runs inside the lambda, so
            // Assert.Throws catches the KeyNotFoundException whether it comes from the call or
            // from enumeration.
            Assert.Throws<System.Collections.Generic.KeyNotFoundException>(() => builder.YieldBiggerAndBiggerSystems().First());
        }

        [Fact]
        public void FixEverything_binds_an_imported_system_to_the_nearest_lower_version()
        {
            var model = NewModel();
            var system = new StorageSystem { Model = model };
            // A controller joins the system by pointing at it. Two controllers make the fixer bind
            // to the HA model FAS3140HA.
            new Controller { StorageSystem = system };
            new Controller { StorageSystem = system };
            system.ImportedModel = "FAS3140";
            system.ImportedOperatingSystemVersion = "8.1.2";

            var fixer = new FixesCompatibilityProblems();
            // The imported version 8.1.2 is lowered to 8.1, the nearest catalogue version below
            // it, and a warning describing the change is recorded.
            fixer.FixEverything(system);
            Assert.Equal("FAS3140HA", system.BoundPlatformIfKnown.PlatformModelRow.Name);
            Assert.Equal("8.1", system.ImportedOperatingSystemVersion);
            Assert.Contains("Model FAS3140 version is automatically adjusted from 8.1.2 to 8.1", fixer.WarningMessages());
        }

        [Fact]
        public void FixEverything_warns_once_and_leaves_an_unknown_model_unbound()
        {
            var model = NewModel();
            var system = new StorageSystem { Model = model, ImportedModel = "FAS3140", ImportedOperatingSystemVersion = "8.1.2" };
            new Controller { StorageSystem = system };
            var unknown = new StorageSystem { Model = model, ImportedModel = "NOSUCH", ImportedOperatingSystemVersion = "8.1" };

            // One fixer is reused so its warnings accumulate across both calls.
            var fixer = new FixesCompatibilityProblems();
            fixer.FixEverything(system);
            fixer.FixEverything(unknown);
            // Across both systems the fixer holds a single warning, and the unknown model stays
            // unbound.
            Assert.Single(fixer.WarningMessages());
            Assert.Null(unknown.BoundPlatformIfKnown);
        }

        [Fact]
        public void Names_skip_those_already_taken()
        {
            var model = NewModel();
            var system = HaPair(model);
            var controllers = system.Controllers.ToList();
            controllers[0].Name = "galdalor3";
            // With galdalor3 taken, the next controller name is galdalor4.
            Assert.Equal("galdalor4", DetermineNewControllerName.DetermineControllerName(model));

            new Aggregate { Controller = controllers[1], Name = "aggr0" };
            new Aggregate { Controller = controllers[1], Name = "aggr2" };
            // With aggr0 and aggr2 taken, the next name is aggr3 rather than the gap aggr1, so
            // numbering continues past the highest number in use.
            Assert.Equal("aggr3", DetermineAggregateName.DetermineAggrName(controllers[1]));
        }

        [Fact]
        public void Clone_copies_a_system_and_rewires_every_link_to_the_copies()
        {
            var system = HaPair(NewModel());
            new AggregateBuilder(system).FillWithAggregates();
            new StackBuilder(system).BuildStacks();
            new CardBuilder(system, true).BuildCards();
            var controller = system.Controllers.First();
            var volume = new Volume { Name = "vol1", Controller = controller, Aggregate = controller.Aggregates.First() };
            var lun = new Lun { Name = "lun1", Volume = volume };
            var igroup = new IGroup { Name = "ig1", Controller = controller };
            // A LUN mapping with address 3 links a LUN to an igroup, so the clone must rewire a
            // link that crosses from volumes to igroups.
            new LunMapping { Lun = lun, IGroup = igroup, Address = 3 };

            // The clone is added to the same model as the original, which then holds 2 systems.
            var copy = system.Clone();

            Assert.NotSame(system, copy);
            Assert.Equal(2, ((ScenarioModel)system.Model).StorageSystems.Count);
            Assert.Equal(system.AllDrives.Count, copy.AllDrives.Count);
            // Drive objects are new instances; none is shared with the original.
            Assert.Empty(copy.AllDrives.Intersect(system.AllDrives));
            Assert.All(copy.AllDrives, d => Assert.Contains(d.Shelf, copy.Shelves));
            // Every aggregate drive in the copy is owned by one of the copy's controllers, not the
            // original's.
            Assert.All(copy.Controllers.SelectMany(c => c.Aggregates).SelectMany(a => a.Drives), d => Assert.Contains(d.OwningController, copy.Controllers));
            Assert.Equal(system.Controllers.SelectMany(c => c.Aggregates).Sum(a => a.Drives.Count), copy.Controllers.SelectMany(c => c.Aggregates).Sum(a => a.Drives.Count));
            Assert.All(copy.Controllers, c => Assert.Equal("X1001A", c.Cards.Single().PartNumberMask));
            var mapping = copy.Controllers.SelectMany(c => c.IGroups).Single().LunMappings.Single();
            Assert.Equal(3, mapping.Address);
            // The mapping keeps its address but points at the copied LUN, whose volume is the
            // copy's only volume.
            Assert.NotSame(lun, mapping.Lun);
            Assert.Same(mapping.Lun.Volume, copy.Controllers.SelectMany(c => c.Volumes).Single());
        }
    }
}
