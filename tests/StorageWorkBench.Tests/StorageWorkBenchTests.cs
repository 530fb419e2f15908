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
    /// The Storage Workbench's view models and model as far as they load under Mono: the workspace, storage,
    /// shelf-group, aggregate-dialog and rename view models and the plug-in reach WPF (pictures, message boxes,
    /// the dispatcher, Visibility fields) as they are built, so the layers below them are tested here.
    /// </summary>
    public class StorageWorkBenchTests
    {
        static readonly DM dm = LazyDataManagerLoader.DataManager;
        static readonly AutoAggregateBuildSetting ByHand = new AutoAggregateBuildSetting();

        static BoundedShelfDrive Sas450InDS4243 =>
            new BoundedShelfDrive(dm.Drive.Single(d => d.PartNumber == "X291A"), dm.Shelf.Single(s => s.ShelfName == "DS4243"));

        static StorageSystem HaPair(string platform = "FAS3140HA") =>
            new StorageSystemBuilder().CreateSystem(new ScenarioModel(new SimpleStorageForModels()), platform, "8.1");

        static List<string> Changes(INotifyPropertyChanged source)
        {
            var names = new List<string>();
            source.PropertyChanged += (s, e) => names.Add(e.PropertyName);
            return names;
        }

        [Fact]
        public void A_system_on_a_supported_platform_takes_shelves_and_a_card_and_shows_in_the_results()
        {
            var platform = GaldaLorSupportedPlatform.GetSupportedHASystems().Single(p => p.Name == "FAS3140HA");
            var release = GaldaLorSupportedPlatform.GetBoundedPlatformOSRows(platform).Last();
            var system = HaPair(platform.Name);
            StorageSystemShelfGroupFactory.AddExternalShelfAndDrives(system, Sas450InDS4243, 2, ByHand);

            var cards = new PCICardViewModel(system);
            var nic = dm.SysConfigCard.Single(c => c.PartNumberMask == "X1003A");
            cards.PCICardViews.First().AssignPCICard(nic.PartNumberMask, nic.Description);

            var reporter = new DetermineReportSummary(system.Model as ScenarioModel);
            reporter.ReCalculateSystem(system);
            var results = new ResultSummaryViewModel();
            results.BuildResult(reporter.GetModelDriveCountAndCapacity());

            Assert.Equal("8.1", release.Version);
            Assert.Equal(new[] { "10GbE NIC, 2-port", "10GbE NIC, 2-port" }, system.Controllers.SelectMany(c => c.Cards).Select(c => c.Description));
            Assert.Equal(21.6m, results.Summary.MarketingCapacity_TB);
            Assert.Equal(48, results.DiskCountChartSeries.Sum(s => s.Value));
            Assert.Equal(new[] { "Usable (TiB)", "Marketed (TB)" }, results.CapacityChartSeries.Select(s => s.ItemName));
            Assert.Equal("Black", results.DiskStatusTextColor);
        }

        [Fact]
        public void Supported_platforms_leave_out_models_past_end_of_availability_and_list_releases_oldest_first()
        {
            Assert.True(dm.PlatformModel["FAS3040HA"].IsPastKnownEndOfAvailability());
            Assert.Equal(new[] { "FAS3140HA", "FAS6080HA" }, GaldaLorSupportedPlatform.GetSupportedHASystems().Select(p => p.Name));
            Assert.Equal(new[] { "FAS2040", "FAS3140" }, GaldaLorSupportedPlatform.GetSupportedStandAloneSystems().Select(p => p.Name));
            Assert.DoesNotContain(dm.PlatformModel["FAS3040HA"], GaldaLorSupportedPlatform.GetGaldaLorSupportPlatform());
            Assert.Equal(new[] { "7.3.1", "8.1" }, GaldaLorSupportedPlatform.GetBoundedPlatformOSRows(dm.PlatformModel["FAS6080HA"]).Select(b => b.Version));
        }

        [Fact]
        public void Drives_in_hand_built_aggregates_may_go_only_while_enough_matching_spares_remain()
        {
            var system = HaPair();
            var held = StorageSystemShelfGroupFactory.AddExternalShelfAndDrives(system, Sas450InDS4243, 2, ByHand);
            new AggregateBuilder(system).FillWithAggregates(false);
            var shelves = held.Shelves.ToList();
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
            var before = system.Controllers.SelectMany(c => c.Aggregates).ToList();
            before.First().Name = "mine";
            before.First().SnapReserve = 0.05m;
            var sizes = before.ToDictionary(a => a.Name, a => (a.Controller, a.Drives.Count));

            new DriveDeleteHelper(system, ByHand).DeleteDrivesAndReAllocateAggregateIfNeeded(held, 1);

            Assert.Equal(1, held.NumberOfShelves);
            Assert.Equal(48, system.AllDrives.Count);
            var after = system.Controllers.SelectMany(c => c.Aggregates).ToList();
            Assert.Empty(after.Intersect(before));
            var mine = after.Single(a => a.Name == "mine");
            Assert.Equal(0.05m, (decimal)mine.SnapReserve);
            Assert.All(after, a => Assert.Equal(sizes[a.Name], (a.Controller, a.Drives.Count)));
        }

        [Fact]
        public void PCI_slots_follow_the_platform_and_a_card_fills_its_slot_on_every_controller()
        {
            var system = HaPair("FAS6080HA");
            var nic = dm.SysConfigCard.Single(c => c.PartNumberMask == "X1003A");

            // A clustered platform shares its slots between the two controllers: 16 slots give 8 each.
            var cards = new PCICardViewModel(system);
            Assert.Equal(Enumerable.Range(1, 8), cards.PCICardViews.Select(v => v.SlotNumber));
            cards.PCICardViews[5].AssignPCICard(nic.PartNumberMask, nic.Description);
            Assert.All(system.Controllers, c => Assert.Equal(6, c.Cards.Single().Slot));

            // The slot list of a system that already holds a card shows it.
            var reopened = new PCICardViewModel(system);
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
            var summary = new ReportSummary
            {
                UsableSize_TiB = 10m,
                MarketingCapacity_TB = 20m,
                DriveCountSummary = new DriveCountSummary(40, 4) { PolicyBasedSpareCount = 2, ShelfRoundingSpareCount = 2 },
                DiskAssignmentStatus = "Over_Drive_Limit"
            };
            results.BuildResult(summary);

            Assert.Subset(new HashSet<string>(changes), new HashSet<string> { "UsableCapacity_TiB", "UsableCapacity_TB", "DiskStatusTextColor" });
            Assert.Equal("Red", results.DiskStatusTextColor);
            Assert.Equal(new[] { 10m, 20m }, results.CapacityChartSeries.Select(s => s.Value));
            // Both kinds of spares make one slice; mirrored drives show only when there are any.
            Assert.Equal(new[] { "Data=40", "Parity=4", "Spares=4", "Dedicated=0" }, results.DiskCountChartSeries.Select(s => s.ItemName + "=" + s.Value));

            results.SelectedResultsUnitsIndex = 1;
            Assert.Equal("TB", results.SelectedResultsUnits);
            Assert.Equal((99, 0), (results.CapacityZIndexTB, results.CapacityZIndexTiB));
            Assert.Equal("Usable (TB)", results.CapacityChartSeries[0].ItemName);
            Assert.Equal(results.UsableCapacity_TB, results.CapacityChartSeries[0].Value);
            Assert.Equal(10.995m, decimal.Round(results.UsableCapacity_TB, 3));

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
            aggregates[0].SnapReserve = 0.2m;

            var row = new AggregateConfigurationViewModel(aggregates[0], null);
            var changes = Changes(row);
            var size = aggregates[0].SumYieldFromDataDrives();
            Assert.Equal((decimal)size * 0.8m, row.AggregateUsableSize);
            Assert.Equal("20.0", row.SnapReserve.Substring(0, 4));
            Assert.Equal(aggregates[0].Drives.Count + "*" + aggregates[0].Drives.First().CapacitySummary, row.DiskConfiguration);

            row.ResetValues(aggregates[1]);
            Assert.Equal(aggregates[1].Name, row.AggregateName);
            Assert.Equal(new[] { "Aggregate", "AggregateName", "SyncMirrored", "SnapReserve", "AggregateUsableSize", "DiskConfiguration" }, changes);
        }

        [Fact]
        public void Dialog_messages_reach_the_handler_under_its_own_names_and_stay_apart_from_My_Portfolio_s()
        {
            var received = new List<string>();
            Mediator.Instance.Register(x => received.Add("create " + x), Messages.CreateAggregateDialog);
            Mediator.Instance.Register(x => received.Add("close " + x), Messages.CloseAggregateDialog);
            Mediator.Instance.Register(x => received.Add("rename " + x), Messages.EditStorageSystemNameDialog);
            Mediator.Instance.Register(x => received.Add("confirm " + x), Messages.AddDriveConfirmDialog);

            Mediator.Instance.NotifyColleagues(Messages.ShowAddAggregate, 1);
            Mediator.Instance.NotifyColleagues(Messages.CloseActiveModalDialog, 2);
            Mediator.Instance.NotifyColleagues(Messages.ShowEditStorageSystemName, 3);
            Mediator.Instance.NotifyColleagues(Messages.ChangeStorageSystemName, 4);
            Mediator.Instance.NotifyColleagues(Messages.ShowAddDriveConfirmDialog, 5);
            Mediator.Instance.NotifyColleagues(Messages.RefreshViewModel, 6);
            // My Portfolio's first message has the same number as the workbench's first.
            Mediator.Instance.NotifyColleagues(ViewModelMessages.OpenAddProjectDialogBox, 7);

            Assert.Equal(new[] { "create 1", "close 2", "rename 3", "close 4", "confirm 5", "close 6" }, received);
        }
    }
}
