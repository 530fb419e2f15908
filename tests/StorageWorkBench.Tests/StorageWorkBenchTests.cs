/*
 * Tests the Storage Workbench view models, and the model helpers behind them, against the drive,
 * shelf and platform catalogue loaded once into dm. Most tests build systems in one of two ways:
 * through a workspace view model, which wraps each scenario system in a storage view model, or
 * directly with StorageSystemBuilder and the shelf-group factory. The tests then act as the views
 * would, by executing commands, setting bound properties or calling dialog steps directly. Changes
 * records PropertyChanged names in the order they are raised. ByHand is a setting left at its
 * defaults, and the tests contrast it with one that sets AutoAggregateBuild.
 */
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Model.Building;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.MyPortfolio.Interface.Utility;
using GaldaLor.Synergy.StorageWorkBench.Model;
using GaldaLor.Synergy.StorageWorkBench.ViewModel;
using Xunit;
using Messages = GaldaLor.Synergy.StorageWorkBench.Util.ViewModelMessages;

namespace StorageWorkBench.Tests
{
    /// <summary>
    /// The Storage Workbench's view models and model as far as they run under Mono. The workspace, storage and
    /// shelf-group view models load (their pictures are left out where WPF cannot be loaded); the add-aggregate
    /// and rename dialogs' view models and the plug-in do not (Visibility fields, WPF members), and every path that
    /// asks with a message box or reverts through the dispatcher stops there, so those steps are tested below it.
    /// </summary>
    public class StorageWorkBenchTests
    {
        /// <summary>
        /// Shared by every test. Each part number, shelf name and platform key looked up with
        /// Single must appear in it exactly once, or Single throws.
        /// </summary>
        static readonly DM dm = LazyDataManagerLoader.DataManager;
        /// <summary>
        /// Never modified, so one instance serves every test that leaves aggregate building to the
        /// caller.
        /// </summary>
        static readonly AutoAggregateBuildSetting ByHand = new AutoAggregateBuildSetting();

        /// <summary>
        /// An expression-bodied property, so each read makes a new pairing of the drive row and the
        /// shelf row.
        /// </summary>
        static BoundedShelfDrive Sas450InDS4243 =>
            new BoundedShelfDrive(dm.Drive.Single(d => d.PartNumber == "X291A"), dm.Shelf.Single(s => s.ShelfName == "DS4243"));

        /// <summary>
        /// Each call creates a new system in its own empty scenario on release 8.1. The default
        /// platform is the HA pair that most tests use.
        /// </summary>
        static StorageSystem HaPair(string platform = "FAS3140HA") =>
            new StorageSystemBuilder().CreateSystem(new ScenarioModel(new SimpleStorageForModels()), platform, "8.1");

        /// <summary>
        /// A null scenario is replaced by a fresh empty one. The end of the workspace test shows
        /// that an empty scenario starts with one default system.
        /// </summary>
        static SWBWorkspaceViewModel Workspace(ScenarioModel scenario = null) =>
            new SWBWorkspaceViewModel(scenario ?? new ScenarioModel(new SimpleStorageForModels()), new StorageWorkbenchSettings());

        /// <summary>
        /// The handler is attached before the caller changes anything, so the returned list fills
        /// in the order notifications are raised. The handler stays attached for as long as the
        /// source lives.
        /// </summary>
        static List<string> Changes(INotifyPropertyChanged source)
        {
            var names = new List<string>();
            source.PropertyChanged += (s, e) => names.Add(e.PropertyName);
            return names;
        }

        [Fact]
        public void A_system_with_shelves_shows_in_the_results()
        {
            var system = HaPair();
            // Two shelves of the 450 GB drive give the 48 drives counted below, and 48 × 450 GB is
            // the 21.6 TB marketed capacity.
            StorageSystemShelfGroupFactory.AddExternalShelfAndDrives(system, Sas450InDS4243, 2, ByHand);

            var reporter = new DetermineReportSummary(system.Model as ScenarioModel);
            // ReCalculateSystem has to run before GetModelDriveCountAndCapacity. A system that was
            // never recalculated reports zero drives.
            reporter.ReCalculateSystem(system);
            var results = new ResultSummaryViewModel();
            results.BuildResult(reporter.GetModelDriveCountAndCapacity());

            Assert.Equal(21.6m, results.Summary.MarketingCapacity_TB);
            Assert.Equal(48, results.DiskCountChartSeries.Sum(s => s.Value));
            Assert.Equal(new[] { "Usable (TiB)", "Marketed (TB)" }, results.CapacityChartSeries.Select(s => s.ItemName));
            // A status within limits shows in black. The result-summary test shows
            // Over_Drive_Limit turning it red.
            Assert.Equal("Black", results.DiskStatusTextColor);
        }

        [Fact]
        public void Supported_platforms_leave_out_models_past_end_of_availability_and_list_releases_oldest_first()
        {
            // The older HA platform is past its end of availability, so it is absent from every
            // supported list that follows.
            Assert.True(dm.PlatformModel["FAS3040HA"].IsPastKnownEndOfAvailability());
            Assert.Equal(new[] { "FAS3140HA", "FAS6080HA" }, GaldaLorSupportedPlatform.GetSupportedHASystems().Select(p => p.Name));
            Assert.Equal(new[] { "FAS2040", "FAS3140" }, GaldaLorSupportedPlatform.GetSupportedStandAloneSystems().Select(p => p.Name));
            Assert.DoesNotContain(dm.PlatformModel["FAS3040HA"], GaldaLorSupportedPlatform.GetGaldaLorSupportPlatform());
            Assert.Equal(new[] { "7.3.1", "8.1" }, GaldaLorSupportedPlatform.GetBoundedPlatformOSRows(dm.PlatformModel["FAS6080HA"]).Select(b => b.Version));
        }

        [Fact]
        public void The_workspace_wraps_the_scenario_s_systems_and_builds_each_chosen_platform_on_its_newest_release()
        {
            var scenario = new ScenarioModel(new SimpleStorageForModels());
            // The system is built on the older release before the workspace exists, so the
            // workspace has to wrap it rather than create it.
            StorageSystem existing = new StorageSystemBuilder().CreateSystem(scenario, "FAS3140HA", "7.3.1");
            var workspace = Workspace(scenario);
            // Until a platform is chosen, only the scenario's existing system is listed.
            Assert.Single(workspace.SelectedSystems);

            // Each setter adds a new system on the chosen platform after the existing ones. Both
            // new systems land on release 8.1.
            workspace.SelectedHAPlatform = dm.PlatformModel["FAS6080HA"];
            workspace.SelectedStandAlonePlatform = dm.PlatformModel["FAS2040"];

            var systems = workspace.SelectedSystems.Select(v => v.SelectedSystem).ToList();
            // The view models wrap the scenario's own system objects, in scenario order.
            Assert.Equal(scenario.StorageSystems, systems);
            Assert.Equal(new[] { "FAS3140HA 7.3.1", "FAS6080HA 8.1", "FAS2040 8.1" }, systems.Select(s => s.BoundPlatformIfKnown.PlatformModel + " " + s.BoundPlatformIfKnown.Version));
            // The scenario's unnamed controllers are named too, and no two controllers share a name.
            var names = systems.SelectMany(s => s.Controllers).Select(c => c.Name).ToList();
            // Two HA pairs of two controllers each plus one stand-alone controller give 2 + 2 + 1
            // = 5 distinct non-empty names.
            Assert.Equal(5, names.Distinct().Count(n => !string.IsNullOrEmpty(n)));
            // A storage view model lists releases newest first, the reverse of
            // GetBoundedPlatformOSRows above.
            Assert.Equal(new[] { "8.1", "7.3.1" }, workspace.SelectedSystems[1].SupportedBoundPlatform.Select(b => b.Version));

            // A system the scenario drops leaves the workspace; an empty scenario starts with a FAS6080HA.
            existing.Delete();
            // The workspace follows the scenario: deleting the first system removes its view model
            // and keeps the others in order.
            Assert.Equal(systems.Skip(1), workspace.SelectedSystems.Select(v => v.SelectedSystem));
            // A workspace over an empty scenario gets one system on the default HA platform.
            Assert.Equal("FAS6080HA", Workspace().SelectedSystems.Single().SelectedPlatform.Name);
        }

        [Fact]
        public void Internal_drives_fill_the_embedded_shelf_and_a_restored_internal_shelf_can_grow_to_the_maximum()
        {
            var workspace = Workspace();
            workspace.SelectedStandAlonePlatform = dm.PlatformModel["FAS2040"];
            var embedded = workspace.SelectedSystems.Last();
            // The HA system's platform offers no internal drives, so both its maximum and its
            // drive list are zero.
            Assert.Equal((0, 0), (workspace.SelectedSystems[0].MaxInternalDisks, workspace.SelectedSystems[0].SupportedInternalDisks.Count));
            // The stand-alone platform lists three internal drive types. Index 1 below picks the
            // second of them.
            Assert.Equal(new[] { "X291A", "X298A", "X302A" }, embedded.SupportedInternalDisks.Select(d => d.DriveRow.PartNumber));

            // Choosing a drive fills the internal shelf to the platform's maximum.
            embedded.SelectedInternalDisk = embedded.SupportedInternalDisks[1];
            // The setter fills the shelf to the maximum of 12. The drives then show up both in the
            // system and in its storage summary.
            Assert.Equal(12, embedded.NumberOfInternalDisks);
            Assert.Equal(12, embedded.SelectedSystem.AllDrives.Count(d => d.PhysicalModelIfKnown.PartNumber == "X298A"));
            Assert.Equal(12, embedded.StorageSummary.Summary.DriveCountSummary.TotalCount);

            // A scenario's system with six internal drives opens with them selected; raising the count adds the rest.
            var scenario = new ScenarioModel(new SimpleStorageForModels());
            StorageSystem system = new StorageSystemBuilder().CreateSystem(scenario, "FAS2040", "8.1");
            // Six internal drives are put into the scenario before any workspace sees it.
            StorageSystemShelfGroupFactory.AddEmbeddedDrives(system, embedded.SupportedInternalDisks[0], 6, ByHand);
            var reopened = Workspace(scenario).SelectedSystems.Single();
            Assert.Equal(("X291A", 6), (reopened.SelectedInternalDisk.DriveRow.PartNumber, reopened.NumberOfInternalDisks));
            // Raising the count adds six more of the same drive, so the system holds 12.
            reopened.NumberOfInternalDisks = 12;
            Assert.Equal(12, system.AllDrives.Count);
        }

        [Fact]
        public void Shelves_are_added_by_model_with_their_largest_drive_and_narrow_the_releases_and_platforms_offered()
        {
            var storage = Workspace().SelectedSystems.Single();
            var shelves = storage.SelectedShelfGroups;
            // Each command adds one shelf of its model, with the drive part number named in the
            // assert below.
            shelves.AddDS14MK2FCShelfCommand.Execute(null);
            shelves.AddDS2246ShelfCommand.Execute(null);
            shelves.AddDS4243ShelfCommand.Execute(null);
            // A second shelf of the same drive joins its group.
            shelves.AddDS4243ShelfCommand.Execute(null);
            Assert.Equal(new[] { "DS14-Mk2-FC X290A 1", "DS2246 X421A 1", "DS4243 X302A 2" },
                shelves.ShelfGroupViews.Select(g => g.ShelfModelName + " " + g.MyDrive.DriveRow.PartNumber + " " + g.NumberOfShelves));

            // Only release 8.1 of the FAS6080HA takes DS14-Mk2-FC shelves.
            Assert.Equal(new[] { "8.1" }, storage.SupportedBoundPlatform.Select(b => b.Version));
            // Once the older shelf is present, a single HA platform is left on offer.
            Assert.Equal(new[] { "FAS6080HA" }, storage.SupportedPlatforms.Select(p => p.Name));

            // A group grows by shelves of its drive; fewer than one shelf is ignored.
            var ds4243 = shelves.ShelfGroupViews[2];
            // The setter ignores 0, so the group keeps 4 shelves, which at 24 drives each make 96.
            ds4243.NumberOfShelves = 4;
            ds4243.NumberOfShelves = 0;
            Assert.Equal(4, ds4243.NumberOfShelves);
            // The last summary entry sums every group: 14 + 24 + 96 = 134 drives.
            Assert.Equal(14 + 24 + 96, shelves.DiskDriveCapacitySummary.Last().DriveCountAndCapacitySummary.DriveCountSummary.TotalCount);

            // Dropping the first group removes its 14 drives (134 − 14 = 120) and lifts the
            // release limit, so the older release is offered again.
            shelves.DeleteShelf(shelves.ShelfGroupViews[0]);
            Assert.Equal(120, storage.SelectedSystem.AllDrives.Count);
            Assert.Equal(new[] { "8.1", "7.3.1" }, storage.SupportedBoundPlatform.Select(b => b.Version));
        }

        [Fact]
        public void Aggregates_built_as_the_dialog_builds_them_show_in_the_controller_s_list_and_go_when_deleted()
        {
            var workspace = Workspace();
            workspace.SelectedHAPlatform = dm.PlatformModel["FAS3140HA"];
            var storage = workspace.SelectedSystems.Last();
            var system = storage.SelectedSystem;
            // Two shelves of one drive give the pool that the aggregate is built from.
            storage.SelectedShelfGroups.AddDS4243ShelfCommand.Execute(null);
            storage.SelectedShelfGroups.AddDS4243ShelfCommand.Execute(null);
            // This capacity summary picks the matching controller drive group below through
            // Equals.
            var drive = system.AllDrives.First().CapacitySummary;

            // The dialog's limiter: a 32-bit aggregate holds fewer drives, and a count past the maximum is refused.
            var limiter = new AggregateLimitFinder(system.BoundPlatformIfKnown, drive) { SelectedAggregateType = AggregateType.B64 };
            var largest64 = limiter.LargestPossibleDriveCount;
            limiter.SelectedAggregateType = AggregateType.B32;
            Assert.True(limiter.LargestPossibleDriveCount < largest64);
            // The setter checks against the current largest count and throws rather than clamping.
            Assert.Throws<System.ArgumentOutOfRangeException>(() => limiter.SelectedDriveCount = limiter.LargestPossibleDriveCount + 1);

            var aggregates = storage.SelectedAggregates;
            var builder = new AggregateBuilder(system);
            // First throws if no drive group of the primary controller matches the drive.
            var pool = builder.GetDriveGroupsForController(aggregates.PrimaryController).First(g => g.GetOverallDriveSummary().Equals(drive));
            // The limiter's RAID type, RAID size, drive count and aggregate type pass into the
            // plan unchanged, so the drive count checked below is the limiter's.
            var aggregate = builder.BuildNewAggregatePlan(pool, limiter.SelectedRaidType, limiter.SelectedRaidSize, limiter.SelectedDriveCount, limiter.SelectedAggregateType)
                .CreatePlannedAggregateAndPolicySpares("data1");
            // SnapReserve is a fraction, so 0.05 means 5%.
            aggregate.SnapReserve = 0.05m;
            // After AcceptAddAggregate, the primary controller's list shows the aggregate that the
            // plan created.
            aggregates.AcceptAddAggregate();

            var row = aggregates.PrimaryAggregates.Single();
            Assert.Equal(("data1", limiter.SelectedDriveCount), (row.AggregateName, aggregate.Drives.Count));
            // With no partner aggregates, the total equals the primary usable space.
            Assert.Equal((decimal)aggregates.PrimaryUsableSpace, (decimal)aggregates.TotalUsableSpace);
            Assert.True((decimal)aggregates.PrimaryUsableSpace > 0);
            Assert.Empty(aggregates.PartnerAggregates);

            // Deleting the only aggregate empties the list and drops the total to zero.
            aggregates.DeleteAggregate(row);
            Assert.Empty(aggregates.PrimaryAggregates);
            Assert.Equal(0m, (decimal)aggregates.TotalUsableSpace);
        }

        [Fact]
        public void Renaming_a_system_names_its_controllers_and_a_name_held_by_another_system_is_taken()
        {
            var workspace = Workspace();
            workspace.SelectedStandAlonePlatform = dm.PlatformModel["FAS2040"];
            var pair = workspace.SelectedSystems[0];
            var single = workspace.SelectedSystems[1];

            // Editing is switched on first. The asserts show it switches back off after the
            // rename.
            pair.CanEditName = true;
            // A backslash splits the name into one name per controller, in controller order.
            pair.StorageSystemName = @"north\south";
            single.StorageSystemName = "east";

            Assert.Equal(new[] { "north", "south" }, pair.SelectedSystem.Controllers.Select(c => c.Name));
            Assert.Equal((@"north\south", false), (pair.StorageSystemName, pair.CanEditName));
            Assert.Equal("east", single.SelectedSystem.Controllers.Single().Name);
            // IsSystemNameExists looks only at other systems. The single system sees the pair's
            // "south", while the pair ignores its own. The match is case-sensitive, since "East"
            // does not match "east".
            Assert.True(single.IsSystemNameExists("south"));
            Assert.False(pair.IsSystemNameExists("south"));
            Assert.False(pair.IsSystemNameExists("East"));
        }

        [Fact]
        public void Drives_in_hand_built_aggregates_may_go_only_while_enough_matching_spares_remain()
        {
            var system = HaPair();
            // held keeps the shelf group so that its shelves can be passed to the delete helper.
            var held = StorageSystemShelfGroupFactory.AddExternalShelfAndDrives(system, Sas450InDS4243, 2, ByHand);
            new AggregateBuilder(system).FillWithAggregates(false);
            var shelves = held.Shelves.ToList();
            // The two helpers differ only in the auto-build setting they apply when judging a
            // deletion.
            var byHand = new DriveDeleteHelper(system, ByHand);
            var automatic = new DriveDeleteHelper(system, new AutoAggregateBuildSetting { AutoAggregateBuild = true });

            // Every drive of the two shelves is taken: removing one shelf's 24 would break the aggregates.
            Assert.True(byHand.IsAggregateAffectedIfDriveDeleted(system, shelves, 24));
            // With auto-building on, the builder's own aggregates are rebuilt, so they hold nothing back.
            Assert.False(automatic.IsAggregateAffectedIfDriveDeleted(system, shelves, 48));

            // A third shelf brings 24 spares of the same drive: one shelf may go, two may not.
            var spares = StorageSystemShelfGroupFactory.AddExternalShelfAndDrives(system, Sas450InDS4243, 1, ByHand);
            Assert.False(byHand.IsAggregateAffectedIfDriveDeleted(system, shelves, 24));
            Assert.True(byHand.IsAggregateAffectedIfDriveDeleted(system, shelves, 48));
            // Shelves whose drives are all spares never touch an aggregate.
            Assert.False(byHand.IsAggregateAffectedIfDriveDeleted(system, spares.Shelves.ToList(), 24));
        }

        [Fact]
        public void Deleting_a_shelf_rebuilds_the_hand_built_aggregates_it_held_from_the_remaining_drives()
        {
            var system = HaPair();
            var held = StorageSystemShelfGroupFactory.AddExternalShelfAndDrives(system, Sas450InDS4243, 2, ByHand);
            new AggregateBuilder(system).FillWithAggregates(false);
            StorageSystemShelfGroupFactory.AddExternalShelfAndDrives(system, Sas450InDS4243, 1, ByHand);
            // The first aggregate gets its name and snap reserve by hand, so the rebuild can be
            // checked to carry them over. ToDictionary throws on duplicate names, so the names
            // must be unique.
            var before = system.Controllers.SelectMany(c => c.Aggregates).ToList();
            before.First().Name = "mine";
            before.First().SnapReserve = 0.05m;
            var sizes = before.ToDictionary(a => a.Name, a => (a.Controller, a.Drives.Count));

            // Removes one shelf of the held group: 72 drives less 24 leave 48. The aggregates that
            // used it are rebuilt from the drives that remain.
            new DriveDeleteHelper(system, ByHand).DeleteDrivesAndReAllocateAggregateIfNeeded(held, 1);

            Assert.Equal(1, held.NumberOfShelves);
            Assert.Equal(48, system.AllDrives.Count);
            var after = system.Controllers.SelectMany(c => c.Aggregates).ToList();
            // The rebuild makes new aggregate objects, and none of the old ones survive.
            Assert.Empty(after.Intersect(before));
            var mine = after.Single(a => a.Name == "mine");
            Assert.Equal(0.05m, (decimal)mine.SnapReserve);
            // Looked up by name, each rebuilt aggregate keeps its controller and its drive count.
            Assert.All(after, a => Assert.Equal(sizes[a.Name], (a.Controller, a.Drives.Count)));
        }

        [Fact]
        public void Deleting_part_of_a_group_keeps_aggregates_on_kept_shelves_and_auto_building_counts_spares_as_free()
        {
            var system = HaPair();
            var group = StorageSystemShelfGroupFactory.AddExternalShelfAndDrives(system, Sas450InDS4243, 1, ByHand);
            new AggregateBuilder(system).FillWithAggregates(false);
            var kept = system.Controllers.SelectMany(c => c.Aggregates).ToList();
            // Unique names keep the aggregates apart. The same objects are compared after the
            // delete.
            kept.ForEach(a => a.Name = "mine" + kept.IndexOf(a));
            // The group's first shelf holds only spares; the aggregates live on its second.
            group.Shelves.Insert(0, StorageSystemShelfGroupFactory.AddExternalShelfAndDrives(system, Sas450InDS4243, 1, ByHand).Shelves.Single());

            // With auto-building on, the 24 spares may stand in for the hand-built aggregates' shelf.
            var automatic = new DriveDeleteHelper(system, new AutoAggregateBuildSetting { AutoAggregateBuild = true });
            // Skip(1) passes only the shelf that holds the aggregates.
            Assert.False(automatic.IsAggregateAffectedIfDriveDeleted(system, group.Shelves.Skip(1).ToList(), 24));

            // After the delete, 24 drives remain and the aggregate objects are unchanged, so the
            // shelf removed was the spares shelf at the front.
            new DriveDeleteHelper(system, ByHand).DeleteDrivesAndReAllocateAggregateIfNeeded(group, 1);
            Assert.Equal(24, system.AllDrives.Count);
            Assert.Equal(kept, system.Controllers.SelectMany(c => c.Aggregates));
        }

        [Fact]
        public void An_empty_internal_shelf_takes_the_chosen_internal_drives()
        {
            var scenario = new ScenarioModel(new SimpleStorageForModels());
            var builder = new StorageSystemBuilder().CreateSystem(scenario, "FAS2040", "8.1");
            // Adds an internal shelf that holds no drives.
            builder.WithEmbeddedShelf();
            var storage = Workspace(scenario).SelectedSystems.Single();
            // Picking a drive for the empty shelf fills it to the maximum of 12.
            storage.SelectedInternalDisk = storage.SupportedInternalDisks[0];
            // The drives are read from the system that the builder created.
            Assert.Equal(12, ((StorageSystem)builder).AllDrives.Count);
        }

        [Fact]
        public void PCI_slots_follow_the_platform_and_a_card_fills_its_slot_on_every_controller()
        {
            var system = HaPair("FAS6080HA");
            // Single throws unless exactly one catalogue card has this part number mask.
            var nic = dm.SysConfigCard.Single(c => c.PartNumberMask == "X1003A");

            // A clustered platform shares its slots between the two controllers: 16 slots give 8 each.
            var cards = new PCICardViewModel(system);
            // Slot numbers start at 1, not 0.
            Assert.Equal(Enumerable.Range(1, 8), cards.PCICardViews.Select(v => v.SlotNumber));
            // The view at index 5 is slot 6. Assigning a card there puts it in slot 6 of both
            // controllers.
            cards.PCICardViews[5].AssignPCICard(nic.PartNumberMask, nic.Description);
            Assert.All(system.Controllers, c => Assert.Equal(6, c.Cards.Single().Slot));

            // The slot list of a system that already holds a card shows it.
            var reopened = new PCICardViewModel(system);
            // A new view model reads the existing cards back from the controllers.
            Assert.Equal(new[] { 6 }, reopened.PCICardViews.Where(v => v.IsOccupied).Select(v => v.SlotNumber));
            Assert.Equal("X1003A", reopened.PCICardViews[5].PartNumber);

            // A platform with fewer slots drops the slots past its count, and their cards with them.
            system.BoundPlatformIfKnown = dm.PlatformModel["FAS3140HA"].VersionedSelves["8.1"];
            reopened.UpdatePCICards();
            Assert.Equal(4, reopened.PCICardViews.Count);
            Assert.All(system.Controllers, c => Assert.Empty(c.Cards));
        }

        [Fact]
        public void Result_summary_announces_new_results_and_shows_them_in_the_chosen_units()
        {
            var results = new ResultSummaryViewModel();
            var changes = Changes(results);
            // The handler is subscribed before BuildResult so that every name it raises is
            // recorded. DriveCountSummary(40, 4) gives the 40 data drives and 4 parity drives seen
            // in the slices below.
            var summary = new ReportSummary
            {
                UsableSize_TiB = 10m,
                MarketingCapacity_TB = 20m,
                DriveCountSummary = new DriveCountSummary(40, 4) { PolicyBasedSpareCount = 2, ShelfRoundingSpareCount = 2 },
                DiskAssignmentStatus = "Over_Drive_Limit"
            };
            results.BuildResult(summary);

            // Subset is used because BuildResult may raise more names than these.
            Assert.Subset(new HashSet<string>(changes), new HashSet<string> { "UsableCapacity_TiB", "UsableCapacity_TB", "DiskStatusTextColor" });
            // The Over_Drive_Limit status shows in red.
            Assert.Equal("Red", results.DiskStatusTextColor);
            // With TiB units chosen, the first slice is usable TiB and the second is marketed TB.
            Assert.Equal(new[] { 10m, 20m }, results.CapacityChartSeries.Select(s => s.Value));
            // Both kinds of spares make one slice; mirrored drives show only when there are any.
            Assert.Equal(new[] { "Data=40", "Parity=4", "Spares=4", "Dedicated=0" }, results.DiskCountChartSeries.Select(s => s.ItemName + "=" + s.Value));

            // Index 1 switches the units to TB.
            results.SelectedResultsUnitsIndex = 1;
            Assert.Equal("TB", results.SelectedResultsUnits);
            // The chosen unit's series is drawn on top, with z-index 99 for TB and 0 for TiB.
            Assert.Equal((99, 0), (results.CapacityZIndexTB, results.CapacityZIndexTiB));
            Assert.Equal("Usable (TB)", results.CapacityChartSeries[0].ItemName);
            Assert.Equal(results.UsableCapacity_TB, results.CapacityChartSeries[0].Value);
            // 10 TiB is 10 × 2^40 bytes, about 10.995 × 10^12 bytes, which is 10.995 TB.
            Assert.Equal(10.995m, decimal.Round(results.UsableCapacity_TB, 3));

            // Setting MirrorCount on the same summary and building again adds a final Mirrored
            // slice.
            summary.DriveCountSummary.MirrorCount = 44;
            results.BuildResult(summary);
            Assert.Equal("Mirrored", results.DiskCountChartSeries.Last().ItemName);
        }

        [Fact]
        public void Aggregate_rows_show_the_usable_size_net_of_snap_reserve_and_announce_an_updated_aggregate()
        {
            var system = HaPair();
            StorageSystemShelfGroupFactory.AddExternalShelfAndDrives(system, Sas450InDS4243, 2, ByHand);
            new AggregateBuilder(system).FillWithAggregates(false);
            var aggregates = system.Controllers.SelectMany(c => c.Aggregates).ToList();
            // A reserve of 0.2 means 20%, which leaves 80% of the data-drive yield usable.
            aggregates[0].SnapReserve = 0.2m;

            var row = new AggregateConfigurationViewModel(aggregates[0], null);
            var changes = Changes(row);
            var size = aggregates[0].SumYieldFromDataDrives();
            // Usable size is the data-drive yield less the reserve: size × (1 − 0.2).
            Assert.Equal((decimal)size * 0.8m, row.AggregateUsableSize);
            // The reserve displays as a percentage, so 0.2 gives text that begins "20.0".
            Assert.Equal("20.0", row.SnapReserve.Substring(0, 4));
            // The configuration text is the drive count, a star, then the first drive's capacity
            // summary.
            Assert.Equal(aggregates[0].Drives.Count + "*" + aggregates[0].Drives.First().CapacitySummary, row.DiskConfiguration);

            // ResetValues moves the row to another aggregate and raises one notification per shown
            // property, in this order. The reads above raised none, so the list holds only these.
            row.ResetValues(aggregates[1]);
            Assert.Equal(aggregates[1].Name, row.AggregateName);
            Assert.Equal(new[] { "Aggregate", "AggregateName", "SyncMirrored", "SnapReserve", "AggregateUsableSize", "DiskConfiguration", "RootAggregateStr", "EditDeleteVisible" }, changes);
        }

        [Fact]
        public void Dialog_messages_reach_the_handler_under_its_own_names_and_stay_apart_from_My_Portfolio_s()
        {
            var received = new List<string>();
            // Each handler tags what it receives, so the asserts can tell which message reached
            // which handler.
            Mediator.Instance.Register(x => received.Add("create " + x), Messages.CreateAggregateDialog);
            Mediator.Instance.Register(x => received.Add("close " + x), Messages.CloseAggregateDialog);
            Mediator.Instance.Register(x => received.Add("rename " + x), Messages.EditStorageSystemNameDialog);
            Mediator.Instance.Register(x => received.Add("confirm " + x), Messages.AddDriveConfirmDialog);

            // Closing the modal dialog, changing the system name and refreshing all reach the
            // close-aggregate-dialog registration.
            Mediator.Instance.NotifyColleagues(Messages.ShowAddAggregate, 1);
            Mediator.Instance.NotifyColleagues(Messages.CloseActiveModalDialog, 2);
            Mediator.Instance.NotifyColleagues(Messages.ShowEditStorageSystemName, 3);
            Mediator.Instance.NotifyColleagues(Messages.ChangeStorageSystemName, 4);
            Mediator.Instance.NotifyColleagues(Messages.ShowAddDriveConfirmDialog, 5);
            Mediator.Instance.NotifyColleagues(Messages.RefreshViewModel, 6);
            // My Portfolio's first message has the same number as the workbench's first.
            Mediator.Instance.NotifyColleagues(ViewModelMessages.OpenAddProjectDialogBox, 7);

            // Message 7 is missing because messages are told apart by type as well as by number.
            Assert.Equal(new[] { "create 1", "close 2", "rename 3", "close 4", "confirm 5", "close 6" }, received);
        }
    }
}
