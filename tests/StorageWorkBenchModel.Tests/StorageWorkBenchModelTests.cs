/*
 * Tests the workbench model without view models. It covers shelf groups derived from a system's
 * shelves, shelf adding with auto-built aggregates, report summaries, estimated usable capacity
 * under RAID and spare policies, spare status, PCI card lists, and the settings object with its
 * XML round trip. Each test builds a fresh scenario through NewModel, usually with an HA pair from
 * HaPair. Drives, shelves and platforms are read from the shared catalogue dm by exact name.
 */
using System;
using System.IO;
using System.Linq;
using System.Xml.Serialization;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.RAID;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Model.Building;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.StorageWorkBench.Model;
using Xunit;

namespace StorageWorkBenchModel.Tests
{
    public class StorageWorkBenchModelTests
    {
        static readonly DM dm = LazyDataManagerLoader.DataManager;
        /// <summary>
        /// Single throws unless the catalogue holds exactly one row with that name.
        /// </summary>
        static DM.ShelfRow Shelf(string name) => dm.Shelf.Single(s => s.ShelfName == name);
        static DM.DriveRow Drive(string partNumber) => dm.Drive.Single(d => d.PartNumber == partNumber);
        static BoundedShelfDrive Pair(string shelf, string drive) => new BoundedShelfDrive(Drive(drive), Shelf(shelf));
        /// <summary>
        /// Left at its defaults and passed wherever a test does not switch auto-building on.
        /// </summary>
        static readonly AutoAggregateBuildSetting NoAggregates = new AutoAggregateBuildSetting();

        // An HA pair with two 24-slot shelves of 450 GB SAS drives.
        static StorageSystem HaPair(ScenarioModel model) =>
            new StorageSystemBuilder().CreateSystem(model, "FAS3140HA", "8.1").WithExternalShelves(Shelf("DS4243"), 2).Containing(Drive("X291A"));

        /// <summary>
        /// Each call returns a fresh, empty scenario, so no two tests share systems.
        /// </summary>
        static ScenarioModel NewModel() => new ScenarioModel(new SimpleStorageForModels());

        [Fact]
        public void Shelf_groups_follow_shelf_and_drive_models()
        {
            var system = HaPair(NewModel());
            // Adds a one-shelf group of a second drive and three internal drives of a third drive.
            StorageSystemShelfGroupFactory.AddExternalShelfAndDrives(system, Pair("DS2246", "X421A"), 1, NoAggregates);
            StorageSystemShelfGroupFactory.AddEmbeddedDrives(system, Pair("DS4243", "X298A"), 3, NoAggregates);

            // Without the flag, the internal drives are left out: two groups remain, and the HA
            // pair's two shelves form one of them.
            var groups = StorageSystemShelfGroupFactory.DeriveShelfGroupFromShelvesAndDrives(system);
            Assert.Equal(new[] { "DS2246 (X421A) 600GB SAS 10k", "DS4243 (X291A) 450GB SAS 15k" },
                         groups.Select(g => g.ShelfGroupUniqueName).OrderBy(n => n));
            var sas450 = groups.Single(g => g.ShelfModelName == "DS4243");
            Assert.Equal(2, sas450.NumberOfShelves);
            Assert.Equal(48, sas450.GetNumberOfDisks());
            Assert.Equal(new[] { "X291A", "X298A", "X302A", "X441A" }, sas450.GetCompatibleDrivesSupported().Select(d => d.DriveRow.PartNumber).OrderBy(p => p));
            // Passing true counts the internal drives as a third group.
            Assert.Equal(3, StorageSystemShelfGroupFactory.DeriveShelfGroupFromShelvesAndDrives(system, true).Count);
            // The HA pair's own platform supports every group.
            Assert.True(StorageSystemShelfGroupFactory.IsBoundPlatformSupportAllShelfGroupsInSystem(system.BoundPlatformIfKnown, groups));

            // The FAS2040 takes DS4243 shelves but not the 600 GB drive of the DS2246 group.
            var fas2040 = dm.PlatformModel["FAS2040"].VersionedSelves["8.1"];
            // One unsupported drive is enough to fail the whole check.
            Assert.False(StorageSystemShelfGroupFactory.IsBoundPlatformSupportAllShelfGroupsInSystem(fas2040, groups));
            // The map has one key per shelf model the platform takes. A shelf whose drives the
            // platform takes none of maps to an empty list.
            Assert.Equal(new[] { "DS14-MK4-FC", "DS2246", "DS4243" }, BoundedShelfDriveForNewSystem.CreateShelfSWBDriveMapForStorageSystem(fas2040).Keys.OrderBy(k => k));
            Assert.Empty(BoundedShelfDriveForNewSystem.CreateShelfSWBDriveMapForStorageSystem(fas2040)["DS2246"]);
        }

        [Fact]
        public void Added_external_shelves_can_be_filled_with_aggregates_and_emptied_of_them()
        {
            var model = NewModel();
            StorageSystem system = new StorageSystemBuilder().CreateSystem(model, "FAS3140HA", "8.1");
            // Auto-building with a root aggregate puts aggregates named auto_aggr… on each
            // controller.
            var group = StorageSystemShelfGroupFactory.AddExternalShelfAndDrives(system, Pair("DS4243", "X291A"), 2,
                new AutoAggregateBuildSetting { AutoAggregateBuild = true, RootAggregate = true });

            Assert.Equal(2, group.NumberOfShelves);
            Assert.Equal(48, system.AllDrives.Count);
            Assert.All(system.Controllers, c => Assert.Contains(c.Aggregates, a => a.Name.StartsWith("auto_aggr")));
            // Only auto-built aggregates exist at this point, and the flag decides whether they
            // count as manual.
            Assert.False(system.HasManualCreatedAggregate(true));
            Assert.True(system.HasManualCreatedAggregate(false));

            // Setting Controller in the initializer attaches the new aggregate to that controller.
            // The object itself is not kept.
            new Aggregate { Name = "mine", Controller = system.Controllers.First() };
            Assert.True(system.HasManualCreatedAggregate(true));
            // Removes the auto-built aggregates and keeps the one made by hand.
            system.RemoveAutoBuildAggrOnly();
            Assert.Equal("mine", system.Controllers.SelectMany(c => c.Aggregates).Single().Name);
        }

        [Fact]
        public void Report_summary_adds_up_the_recalculated_systems()
        {
            var model = NewModel();
            var first = HaPair(model);
            var second = HaPair(model);
            var report = new DetermineReportSummary(model);
            report.ReCalculateSystem(first);
            // Recalculating the same system twice does not double its figures: the count stays at
            // 48 drives.
            report.ReCalculateSystem(first);

            var one = report.GetSystemDriveCountAndCapacity(first);
            Assert.Equal(48, one.DriveCountSummary.TotalCount);
            Assert.Equal(2, one.NumberofShelves);
            Assert.Equal(2, one.NumberofContollers);
            // 48 × 450 GB gives 21.6 TB marketed, and usable TiB is lower than that.
            Assert.Equal(21.6m, one.MarketingCapacity_TB);
            Assert.True(one.UsableSize_TiB > 0 && one.UsableSize_TiB < 21.6m);
            // A system that has not been recalculated reports zero.
            Assert.Equal(0, report.GetSystemDriveCountAndCapacity(second).DriveCountSummary.TotalCount);

            report.ReCalculateSystem(second);
            var total = report.GetModelDriveCountAndCapacity();
            Assert.Equal(96, total.DriveCountSummary.TotalCount);
            Assert.Equal(4, total.NumberofShelves);
            // The two systems are identical, so the total is twice one system's usable TiB.
            Assert.Equal(2 * one.UsableSize_TiB, total.UsableSize_TiB);
            Assert.Equal("Sufficient", total.DiskAssignmentStatus);
            Assert.Equal("Maximum_Spares", total.SpareDiskStatus);
        }

        [Fact]
        public void Estimated_usable_capacity_splits_drives_into_data_system_and_spares()
        {
            var model = NewModel();
            var system = HaPair(model);
            var sas = Drive("X291A");
            // Per-drive yield after overheads, taken from the drive's right-sized capacity.
            var yield = (decimal)PerformsRAIDCalculations.PerDiskYieldAfterOverheads(sas.GetCapacitySummary().RightSizedCapacity);

            // Without a custom RAID size the drives count as one partition per controller.
            var small = DetermineEstimatedUsableCapacity.CalculateEstimatedUsableCapacity(sas, 24, system);
            int spares = DeterminesDriveCountSummary.DeterminSparesCountGivenLiveDriveInformation(24, 2);
            Assert.Equal(4, small.DriveCountSummary.ParityCount);
            Assert.Equal(spares, small.DriveCountSummary.ShelfRoundingSpareCount);
            // Data drives are 24 − 4 parity − spares. Usable GiB is yield × data drives × 0.98.
            Assert.Equal(20 - spares, small.DriveCountSummary.DataCount);
            Assert.Equal(yield * (20 - spares) * 0.98m, (decimal)small.EstimatedUsableCapacity_GiB);

            // Groups of 16: 40 drives make two full groups and a partial one; custom spares count per controller.
            var raidPolicy = new RaidPolicy { StorageSystem = system, Model = model };
            raidPolicy.SetCustomLimitOnRaidSizeByDriveType(sas.GetDriveClass(), 16);
            new SpareDrivePolicy { StorageSystem = system, Model = model, IsFollowBestPractice = false, CustomMinimumSparesPerDriveTypePerController = 1 };
            var large = DetermineEstimatedUsableCapacity.CalculateEstimatedUsableCapacity(sas, 40, system);
            // With 16-drive groups, 40 = 16 + 16 + 8 makes three groups, and 2 parity drives each
            // give 6. One spare per controller × 2 controllers gives 2, leaving 40 − 6 − 2 = 32
            // data drives.
            Assert.Equal(6, large.DriveCountSummary.ParityCount);
            Assert.Equal(2, large.DriveCountSummary.ShelfRoundingSpareCount);
            Assert.Equal(32, large.DriveCountSummary.DataCount);

            // Six drives yield no usable capacity at all.
            Assert.Equal(0m, (decimal)DetermineEstimatedUsableCapacity.CalculateEstimatedUsableCapacity(sas, 6, system).EstimatedUsableCapacity_GiB);
        }

        [Fact]
        public void Estimated_usable_capacity_of_several_groups_needs_no_bound_platform()
        {
            var model = NewModel();
            var system = HaPair(model);
            var sas = Drive("X291A");
            new RaidPolicy { StorageSystem = system, Model = model }.SetCustomLimitOnRaidSizeByDriveType(sas.GetDriveClass(), 16);
            // The platform is cleared after the RAID limit is set, so the calculation runs without
            // one.
            system.BoundPlatformIfKnown = null;

            // 40 drives in groups of 16 make three groups, which need no controller count from the platform.
            Assert.Equal(6, DetermineEstimatedUsableCapacity.CalculateEstimatedUsableCapacity(sas, 40, system).DriveCountSummary.ParityCount);
        }

        [Fact]
        public void Spare_status_falls_as_spares_are_taken_away()
        {
            var model = NewModel();
            var system = HaPair(model);
            // A new HA pair has no aggregates, so its spare status is at the maximum.
            Assert.Equal(DiskSpareStatus.Maximum_Spares, DetermineDiskSpareStatus.DetermineDiskSpareStatusForSystem(system));

            // Called with default arguments here, unlike the FillWithAggregates(false) calls
            // elsewhere.
            new AggregateBuilder(system).FillWithAggregates();
            // Both spare roles count as spares.
            var spares = system.AllDrives.Where(d => d.Role == "policyspare" || d.Role == "spare").ToList();
            Assert.NotEmpty(spares);
            // Two RAID groups per controller ask for 2 (minimum and AVL) or 4 (maximum) spares each:
            // 4 spares in all are at least the AVL count of 4 but short of the maximum of 8.
            Assert.Equal(4, spares.Count);
            Assert.Equal(DiskSpareStatus.Balanced, DetermineDiskSpareStatus.DetermineDiskSpareStatusForSystem(system));

            // Once every spare is deleted, both the system and its scenario read Insufficient.
            spares.ForEach(d => d.Delete());
            Assert.Equal(DiskSpareStatus.Insufficient, DetermineDiskSpareStatus.DetermineDiskSpareStatusForSystem(system));
            Assert.Equal(DiskSpareStatus.Insufficient, DetermineDiskSpareStatus.DetermineDiskSpareStatusForScenarioModel(model));
        }

        [Fact]
        public void PCI_card_lists_come_from_the_catalogue()
        {
            var platform = dm.PlatformModel["FAS3140HA"].VersionedSelves["8.1"];
            var all = dm.SysConfigCard.ToList();
            // For this platform, disk adapters and other cards are the whole catalogue in
            // catalogue order, and network cards are its first ten.
            Assert.Equal(all, FetchBoundedPCICardsForSystem.FetchBoundedDiskAdapters(platform));
            Assert.Equal(all, FetchBoundedPCICardsForSystem.FetchBoundedOtherCards(platform));
            Assert.Equal(all.Take(10), FetchBoundedPCICardsForSystem.FetchBoundedNetWorkCards(platform));
        }

        [Fact]
        public void Settings_announce_changes_and_survive_XML()
        {
            var system = HaPair(NewModel());
            var settings = new StorageWorkbenchSettings();
            object sender = null;
            // The handler records the sender, which the asserts expect to be the changed system.
            settings.SettingChanged += (s, e) => sender = s;
            // A system with no stored setting reads as auto-building off.
            Assert.False(settings.GetSystemAutoAggrBuildSetting(system).AutoAggregateBuild);

            settings.SetAutoAggrBuild(system, new AutoAggregateBuildSetting { AutoAggregateBuild = true });
            // A second set for the same system replaces the first, so the reloaded setting has
            // RootAggregate on.
            settings.SetAutoAggrBuild(system, new AutoAggregateBuildSetting { AutoAggregateBuild = true, RootAggregate = true });
            Assert.Same(system, sender);

            // The StorageWorkBench plug-in keeps the settings as XML.
            var serializer = new XmlSerializer(typeof(StorageWorkbenchSettings));
            var text = new StringWriter();
            serializer.Serialize(text, settings);
            var loaded = (StorageWorkbenchSettings)serializer.Deserialize(new StringReader(text.ToString()));
            Assert.True(loaded.GetSystemAutoAggrBuildSetting(system).RootAggregate);

            // Removing the only entry empties the stored collection, and the system falls back to
            // the default.
            settings.RemoveAutoAggrBuild(system);
            Assert.Empty(settings.UserWantsAutoAggrBuildForSystem);
            Assert.False(settings.GetSystemAutoAggrBuildSetting(system).AutoAggregateBuild);
        }

        [Fact]
        public void Settings_take_changes_while_nobody_listens()
        {
            var system = HaPair(NewModel());
            var settings = new StorageWorkbenchSettings();
            settings.SetAutoAggrBuild(system, new AutoAggregateBuildSetting { AutoAggregateBuild = true });
            Assert.True(settings.GetSystemAutoAggrBuildSetting(system).AutoAggregateBuild);
            settings.RemoveAutoAggrBuild(system);
            Assert.Empty(settings.UserWantsAutoAggrBuildForSystem);
        }
    }
}
