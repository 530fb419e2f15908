/*
 * Checks the sizing math: RAID aggregate estimates, the fewest drives for a capacity, the
 * aggregate limit finder, RAID bounds by release, release version parsing, spare-count
 * calculators, unit conversions, drive row summaries, fuzzy selection, and the whole drive, shelf
 * and port determination. Most tests build a small DM in memory with Add and Platform, so each
 * gets rows of its own. Fc512 is the common drive, and its 460.8 GiB yield drives most of the
 * worked counts.
 */
using System;
using System.Data;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.RAID;
using GaldaLor.Synergy.CommonMath.Spares;
using GaldaLor.Synergy.CommonMath.Units;
using GaldaLor.Synergy.Data;
using Xunit;
using static GaldaLor.Synergy.Data.DM;

namespace CommonMath.Tests
{
    public class CommonMathTests
    {
        // 512 GiB once the 20.5 MiB per-disk reservation is taken off: 0.5 TiB against aggregate limits
        // and 460.8 GiB of yield after the 10% overhead.
        static readonly DriveSummary Fc512 = new DriveSummary(DriveType.FC_SAS, 10m, 600m, 512.02001953125m, 560m);

        /// <summary>
        /// Fills a new row from alternating column-name and value pairs, adds it to the table and
        /// returns it typed. A test sets only the columns it needs; the others keep their defaults.
        /// </summary>
        static T Add<T>(TypedTableBase<T> table, params object[] nameValues) where T : DataRow
        {
            var row = table.NewRow();
            for (var i = 0; i < nameValues.Length; i += 2)
                row[(string)nameValues[i]] = nameValues[i + 1];
            table.Rows.Add(row);
            return (T)row;
        }

        /// <summary>A two-controller, non-embedded platform on the given release.</summary>
        static BoundPlatformOSRow Platform(string version, decimal maxAggr64_TB)
        {
            // A fresh DM on each call keeps tests from sharing rows. The ids, all 1, link the
            // release, the model and the binding.
            var dm = new DM();
            Add(dm.OperatingSystemRelease, "OSId", 1, "Version", version);
            Add(dm.PlatformModel, "PlatformModelId", 1, "Name", "FAS3240", "ControllerCountPerChassis", 2, "ChassisCount", 1);
            return Add(dm.BoundPlatformOS, "BoundPlatformOSId", 1, "OSId", 1, "PlatformModelId", 1, "Version", version,
                       "MaxAggrSize32bit_TB", 16m, "MaxAggrSize64bit_TB", maxAggr64_TB, "MinRootVolume_GiB", 0m);
        }

        [Fact]
        public void Aggregate_capacity_from_drive_raid_type_group_size_and_count()
        {
            var drive = new DriveSummary(DriveType.FC_SAS, 10m, 120m, 100m, 110m);
            var estimate = PerformsRAIDCalculations.GetAggregateCapacityEstimate(drive, RaidType.RAID_DP, 16, 40, (Proportion)0.05m, false);

            // 16 + 16 + 8 drives: three groups, six parity drives; (100 GiB - 20.5 MiB) * 0.9 per data drive.
            Assert.Equal(34, estimate.DriveCountSummary.DataCount);
            Assert.Equal(6, estimate.DriveCountSummary.ParityCount);
            // 34 × 89.981982421875 = 3059.38740234375 GiB.
            Assert.Equal(34 * 89.981982421875m, estimate.AggregateSize.Value);
            // The 0.05 proportion passed in is taken off the aggregate size to give the usable
            // size.
            Assert.Equal(34 * 89.981982421875m * 0.95m, estimate.UsableSize.Value);
        }

        [Fact]
        public void Fewest_drives_for_a_capacity_fill_whole_aggregates_first()
        {
            // 20000 GiB needs 44 data drives; the 10 TB limit holds 20 per aggregate (24 drives in two groups).
            var drives = PerformsRAIDCalculations.FewestLiveDrivesSatisfyingCapacityRequirementBasedOnRaidType(Fc512, (GiB)20000m, Platform("8.1", 10m), RaidType.RAID_DP);

            Assert.Equal(44, drives.DataCount);
            // Two full aggregates give 40 data and 8 parity drives. The remaining 4 data drives
            // need a third aggregate with 2 parity, for 10 parity in all.
            Assert.Equal(10, drives.ParityCount);
        }

        [Fact]
        public void A_capacity_no_aggregate_can_hold_is_refused()
        {
            // A 0.5 TiB drive on a platform whose aggregates stop at 0.25 TB.
            Assert.Throws<ArgumentOutOfRangeException>(() =>
                PerformsRAIDCalculations.FewestLiveDrivesSatisfyingCapacityRequirementBasedOnRaidType(Fc512, (GiB)1000m, Platform("8.1", 0.25m), RaidType.RAID_DP));
        }

        [Fact]
        public void Aggregate_limit_finder_picks_largest_layout_and_walks_down_to_a_data_count()
        {
            var finder = new AggregateLimitFinder(Platform("8.1", 10m), Fc512);

            // The 24 drives are two groups of 12, each with 10 data and 2 parity drives, which
            // gives the 20 data drives the limit allows.
            Assert.Equal(24, finder.LargestPossibleDriveCount);
            Assert.Equal(12, finder.SelectedRaidSize);
            Assert.Equal(2, finder.RaidGroupsAtSelectedRaidSize);
            Assert.Equal(20, finder.DataDrivesAtSelectedRaidSize);
            // The answer is a drive count: 12 data drives plus one group's 2 parity drives.
            Assert.Equal(14, finder.SelectAsCloseAsPossibleToThisDataDriveCount(12));
        }

        [Fact]
        public void Aggregate_limit_finder_keeps_a_small_drive_count_within_the_policy_raid_size()
        {
            var finder = new AggregateLimitFinder(Platform("8.1", 10m), Fc512);
            finder.RaidSizePolicyMaximum = 10;

            // 14 drives fit one preferred group of 20, but the policy allows 10: two groups of 7.
            finder.SelectedDriveCount = 14;

            // 14 / 2 = 7, so each group has 5 data and 2 parity drives.
            Assert.Equal(7, finder.SelectedRaidSize);
            Assert.Equal(2, finder.RaidGroupsAtSelectedRaidSize);
        }

        [Fact]
        public void Aggregate_details_follow_the_requested_raid_type()
        {
            // 9000 GiB needs 20 data drives; RAID 4 groups hold at most 8 drives, one of them parity.
            var aggregate = Fc512.GetDetailsOfAggregatesRequiredToSatisfyCapacityRequirement((GiB)9000m, Platform("8.1", 10m), RaidType.RAID_4).Single();

            Assert.Equal(8, aggregate.RaidSize);
            Assert.Equal(20, aggregate.DriveCountSummary.DataCount);
            // 20 data drives over groups of at most 7 data drives make 7, 7 and 6, with one parity
            // drive each.
            Assert.Equal(3, aggregate.DriveCountSummary.ParityCount);
        }

        [Fact]
        public void A_raid_size_past_its_bounds_is_refused()
        {
            var finder = new AggregateLimitFinder(Platform("8.1", 10m), Fc512);

            // The aggregate limit allows 20 data drives plus 2 parity in one group.
            Assert.Throws<ArgumentOutOfRangeException>(() => finder.SelectedRaidSize = 23);
        }

        [Fact]
        public void Raid_bounds_for_sata_raid_dp_widen_from_8_0_1()
        {
            // The static method and the DriveType extension give the same kind of bounds. In
            // order, the checked values are default, lowest preferred, highest preferred and hard
            // maximum; only the upper two change between the releases.
            var bounds81 = RAIDBounds.FromAggregateDetails(DriveType.SATA, RaidType.RAID_DP, (OntapVersion)"8.1");
            var bounds73 = DriveType.SATA.GetRAIDBounds(RaidType.RAID_DP, (OntapVersion)"7.3.2");

            Assert.Equal(new[] { 14, 12, 20, 20 }, new[] { bounds81.DefaultSetting, bounds81.LowestPreferred, bounds81.HighestPreferred, bounds81.HardMaximum });
            Assert.Equal(new[] { 14, 12, 16, 16 }, new[] { bounds73.DefaultSetting, bounds73.LowestPreferred, bounds73.HighestPreferred, bounds73.HardMaximum });
        }

        [Fact]
        public void Ontap_versions_parse_and_compare()
        {
            // Missing parts parse as 0, the suffix is kept apart, and ToString gives the text back
            // unchanged.
            var version = (OntapVersion)"8.1.2P3";

            Assert.Equal(new[] { 8, 1, 2, 0 }, new[] { version.Epic, version.Major, version.Minor, version.Point });
            Assert.Equal("P3", version.Suffix);
            Assert.Equal("8.1.2P3", version.ToString());
            // A version compares with a plain number, a suffix sorts after none, and a trailing
            // ".0" does not change equality.
            Assert.True((OntapVersion)"7.3.5" < 8.0);
            Assert.True((OntapVersion)"8.1" < (OntapVersion)"8.1P3");
            Assert.True((OntapVersion)"8.1" == (OntapVersion)"8.1.0");
        }

        [Fact]
        public void Aggregate_limits_count_data_drives_only_after_7_3_and_before_10()
        {
            // Versions convert from a number as well as from a string. Exactly 7.3 still counts
            // parity drives, while 7.3.1 counts data drives only.
            Assert.Equal(AggregateLimitType.ByDataAndParityDrives, ((OntapVersion)7.3).GetAggregateLimitType());
            Assert.Equal(AggregateLimitType.ByDataDrives, ((OntapVersion)"7.3.1").GetAggregateLimitType());
            Assert.Equal(AggregateLimitType.ByDataAndParityDrives, ((OntapVersion)10).GetAggregateLimitType());
        }

        [Fact]
        public void TR3838_spares_follow_drive_count_raid_groups_and_level()
        {
            // The result follows properties set after construction: a higher level doubles it, and
            // more drives raise it.
            var calculator = new TR3838SpareCountCalculator { DriveCount = 200, RaidGroupCount = 3 };
            Assert.Equal(2, calculator.QualifyingSparesRequired);

            calculator.SparesLevel = SparesLevel.Maximum;
            Assert.Equal(4, calculator.QualifyingSparesRequired);

            calculator.DriveCount = 1200;
            Assert.Equal(8, calculator.QualifyingSparesRequired);
        }

        [Fact]
        public void Spare_count_is_repeated_until_the_spares_themselves_change_nothing()
        {
            // 299 drives need 2 spares; with them the system passes 300 drives and needs 4.
            Assert.Equal(4, DeterminesDriveCountSummary.DetermineSparesCount(299));
        }

        [Fact]
        public void Manual_spares_are_drives_per_spare_rounded_up_but_at_least_the_minimum()
        {
            var calculator = new ManualSpareCountCalculator { DriveCount = 200 };
            Assert.Equal(3, calculator.QualifyingSparesRequired);

            calculator.CustomLimitOnDrivesPerSpare = 150;
            // With 150 drives per spare, 200 / 150 rounds up to 2.
            Assert.Equal(2, calculator.QualifyingSparesRequired);
        }

        [Fact]
        public void Units_convert_between_binary_and_decimal_prefixes()
        {
            TiB half = (GiB)512m;
            TB tb = (GB)2500m;

            // 512 GiB is half of 1024 GiB; 2500 GB is 2.5 TB.
            Assert.Equal(0.5m, half.Value);
            Assert.Equal(2.5m, tb.Value);
            // 1000 GB is 10^12 bytes, and 10^12 / 2^30 is exactly this value in decimal.
            Assert.Equal(931.322574615478515625m, ((GiB)(GB)1000m).Value);
            Assert.Equal(3m, new[] { (GiB)1m, (GiB)2m }.Sum().Value);
            // A proportion above 1 is refused when converted.
            Assert.Throws<ArgumentOutOfRangeException>(() => (Proportion)1.5m);
        }

        [Fact]
        public void Drive_row_summary_classifies_and_converts_capacities()
        {
            var dm = new DM();
            var row = Add(dm.Drive, "DriveId", 1, "PartNumber", "X1", "DriveType", "SAS", "DriveSpeed", 15m,
                          "MarketingCapacity_GB", 600m, "RightSizedCapacity_KiB", 2097152m, "HighPhysCapacity_KiB", 3145728m);

            var summary = row.GetCapacitySummary();

            // "SAS" in the row is classed as FC_SAS.
            Assert.Equal(DriveType.FC_SAS, summary.DriveType);
            // The KiB columns come out in GiB: 2097152 KiB = 2 GiB and 3145728 KiB = 3 GiB.
            Assert.Equal(2m, summary.RightSizedCapacity.Value);
            Assert.Equal(3m, summary.HighPhysCapacity.Value);
        }

        [Fact]
        public void An_unknown_drive_type_is_refused()
        {
            var dm = new DM();
            var row = Add(dm.Drive, "DriveId", 1, "PartNumber", "T1", "DriveType", "TAPE");

            // A type string the classifier does not know throws NotImplementedException.
            Assert.Throws<NotImplementedException>(() => row.GetDriveClass());
        }

        [Fact]
        public void Fuzzy_selection_offers_only_choices_that_resolve_to_catalogue_rows()
        {
            // Each choice feeds the next: the first drive, the first shelf offered for it, and the
            // first release offered for both.
            var drive = FuzzyDriveShelfAndSystemSelectionForNewSystems.GetAvailableDrives().First();
            var shelf = FuzzyDriveShelfAndSystemSelectionForNewSystems.GetAvailableShelvesGivenDriveChoice(drive).First();
            var release = FuzzyDriveShelfAndSystemSelectionForNewSystems.GetAvailableOperatingSystemsGivenDriveAndShelfChoice(drive, shelf).First();

            var resolved = FuzzyDriveShelfAndSystemSelectionForNewSystems.ResolveModelInformation(drive, shelf, release.Version).First();
            // A resolution fills either the external or the internal drive; the check takes
            // whichever is set.
            var driveRow = resolved.ExternalDrive ?? resolved.InternalDrive;

            Assert.Equal(release, resolved.BoundPlatform.OperatingSystemReleaseRow);
            // The drive row's marketing capacity, cut to an int, equals the choice's raw value.
            Assert.Equal(drive.RawMarketingCapacity_GB, (int)driveRow.MarketingCapacity_GB);
            Assert.Equal(drive.DriveType, drive.GetFuzzyDriveSizingDetails().DriveCapacitySummary.DriveType);
        }

        [Fact]
        public void Ssd_drives_on_an_embedded_platform_fill_external_shelves_without_internal_padding()
        {
            // An embedded platform with 12 internal slots; SSDs go to external shelves only.
            var dm = new DM();
            // Row 2 is the internal shelf that the platform's EmbeddedShelfId points to. The
            // external shelf is row 1 with 24 slots.
            Add(dm.Shelf, "ShelfId", 2, "ShelfName", "internal", "DriveSlotCount", 12);
            Add(dm.OperatingSystemRelease, "OSId", 1, "Version", "8.1");
            Add(dm.PlatformModel, "PlatformModelId", 1, "Name", "FAS2240", "ControllerCountPerChassis", 2, "ChassisCount", 1, "EmbeddedShelfId", 2);
            var determiner = new DeterminesDriveCountSummary
            {
                DriveSummary = new DriveSummary(DriveType.SSD, 0m, 200m, 186.26m, 190m),
                ShelfModel = Add(dm.Shelf, "ShelfId", 1, "ShelfName", "DS4243", "DriveSlotCount", 24),
                DataCapacityRequired = (GiB)100m,
                BoundModel = Add(dm.BoundPlatformOS, "BoundPlatformOSId", 1, "OSId", 1, "PlatformModelId", 1, "Version", "8.1",
                                 "MaxAggrSize32bit_TB", 16m, "MaxAggrSize64bit_TB", 10m, "MinRootVolume_GiB", 0m),
                BuildOptions = new SystemBuildOptions { WholeDiskShelf = true }
            };

            var summary = determiner.DetermineDriveShelfAndPortCounts();

            // Every planned drive is external, and the rest of the one shelf is rounding spares.
            var planned = summary.DriveCountSummary.TotalCount - summary.DriveCountSummary.ShelfRoundingSpareCount;
            Assert.Equal(0, summary.ShelfAndPortCountSummary.InternalDiskCount);
            Assert.Equal(planned, summary.ShelfAndPortCountSummary.ExternalDiskCount);
            // WholeDiskShelf fills the one external shelf, so the total is its 24 slots.
            Assert.Equal(24, summary.DriveCountSummary.TotalCount);
        }

        [Fact]
        public void Drive_shelf_and_port_counts_for_a_two_controller_system()
        {
            var dm = new DM();
            var determiner = new DeterminesDriveCountSummary
            {
                DriveSummary = Fc512,
                ShelfModel = Add(dm.Shelf, "ShelfId", 1, "ShelfName", "DS4243", "DriveSlotCount", 24),
                DataCapacityRequired = (GiB)4000m,
                BoundModel = Platform("8.1", 10m),
                BuildOptions = new SystemBuildOptions { MultiPathHighAvailability = true }
            };

            var summary = determiner.DetermineDriveShelfAndPortCounts();

            // Each controller: one 7-drive aggregate (5 data, 2 parity) for half of 4000 GiB plus a root volume,
            // and 2 spares.
            Assert.Equal(10, summary.DriveCountSummary.DataCount);
            Assert.Equal(4, summary.DriveCountSummary.ParityCount);
            // Each controller's 7 aggregate drives plus 2 spares make 18 drives, which fit one
            // 24-slot shelf in one stack.
            Assert.Equal(18, summary.DriveCountSummary.TotalCount);
            Assert.Equal(2, summary.CreationInfo.ControllerAggregateCreationInformation.Count);
            Assert.Equal(1, summary.ShelfAndPortCountSummary.ExternalShelfCount);
            Assert.Equal(1, summary.ShelfAndPortCountSummary.ExternalStackCount);
            Assert.Equal(4, summary.ShelfAndPortCountSummary.PortsConsumed[ShelfConnectionType.SAS]);
            Assert.Equal(1000m, summary.RoughlyEstimatedRandomReadsFromDisk_IOPS);
        }
    }
}
