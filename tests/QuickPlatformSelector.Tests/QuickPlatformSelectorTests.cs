/*
 * Drives QPSViewModel the way its views do: first capacity, units and SAN share, then drive, shelf
 * and ONTAP version picked from the offered lists. The tests check the storage pool size, which
 * platforms are listed as fitting, each platform's disk and shelf consumption, the results
 * summary, saving into a plug-in's scenario, and Word and PDF exports read back with the Open XML
 * SDK. Choices must come in the order drive, shelf, version, because each list is narrowed by the
 * one before it and choosing a new drive resets the later choices. Most tests start from Sized or
 * HundredTB, and Exported returns a report's custom properties and table texts.
 */
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Linq;
using DocumentFormat.OpenXml.CustomProperties;
using DocumentFormat.OpenXml.Packaging;
using W = DocumentFormat.OpenXml.Wordprocessing;
using com.galdalor.pelnevan.synergy.pluginAPI;
using GaldaLor.Synergy.CommonMath.Units;
using GaldaLor.Synergy.QuickPlatformSelector;
using GaldaLor.Synergy.QuickPlatformSelector.Model;
using GaldaLor.Synergy.QuickPlatformSelector.Reports;
using GaldaLor.Synergy.QuickPlatformSelector.ViewModel;
using Xunit;

namespace QuickPlatformSelector.Tests
{
    public class QuickPlatformSelectorTests
    {
        /// <summary>
        /// The Quick Platform Selector's view model after the user's choices, made as its views make them:
        /// capacity and units, SAN share, then drive, shelf and ONTAP version from the offered lists.
        /// </summary>
        static QPSViewModel Sized(int capacity, string units, string sanPercent, string drive, string shelf, string version)
        {
            var qps = new QPSViewModel();
            qps.StorageRequirementVM.RequestedCapacity = capacity;
            // Units and SAN share go through the same commands the views use, with string
            // arguments.
            qps.StorageRequirementVM.SetRequestedCapacityUnits.Execute(units);
            qps.StorageRequirementVM.SetSANPercent.Execute(sanPercent);
            var disk = qps.SelectDiskVM;
            // Entries are matched by display text. Single throws unless exactly one entry matches.
            disk.SelectedDrive = disk.Drives.Single(d => d.ToString() == drive);
            disk.SelectedShelf = disk.Shelves.Single(s => s.ToString() == shelf);
            disk.SelectedOperatingSystem = version;
            return qps;
        }

        /// <summary>
        /// The baseline for several tests: 100 TB with a 30% SAN share, 2000 GB SATA drives in
        /// DS4243 shelves, ONTAP 8.1.
        /// </summary>
        static QPSViewModel HundredTB() => Sized(100, "TB", "30", "2000GB SataHDD", "DS4243", "8.1");

        /// <summary>
        /// Joins the listed model numbers in list order, so one assertion can compare the whole
        /// list.
        /// </summary>
        static string Platforms(QPSViewModel qps) => string.Join(" ", qps.SelectPlatformVM.Platforms.Select(p => p.Model.ModelNumber));

        [Fact]
        public void A_capacity_and_hardware_choice_list_the_conforming_platforms_and_the_chosen_ones_results()
        {
            var qps = HundredTB();

            // 100 TB are 90.95 TiB; with the default 20% snapshot reserve the pool is 113.69 TiB.
            Assert.Equal(113.69m, decimal.Round(qps.StoragePoolRequirement.Value, 2));
            var list = qps.SelectPlatformVM;
            // The FAS2040 is absent here; it is listed for the smaller 20 TiB requirement below.
            Assert.Equal("FAS3140 FAS3140HA FAS6080HA", Platforms(qps));
            Assert.True(list.PlatformsListIsEnabled);
            Assert.Equal(string.Empty, list.WarningMessage);
            var fas3140 = list.Platforms[0];
            // The 91 disks split into 77 data, 12 parity and 2 policy spares, held in 4 external
            // shelves.
            Assert.Equal(new[] { 91, 77, 12, 2 }, new[] { fas3140.Consumption.ConsumedDisks.TotalCount, fas3140.Consumption.ConsumedDisks.DataCount, fas3140.Consumption.ConsumedDisks.ParityCount, fas3140.Consumption.ConsumedDisks.PolicyBasedSpareCount });
            Assert.Equal(4, fas3140.Consumption.ConsumedShelvesAndPorts.ExternalShelfCount);
            Assert.Equal(new[] { 329, 238 }, new[] { fas3140.HeadRoom.RemainingDisks, fas3140.HeadRoom.RemainingRawTB });
            Assert.Equal(3080m, fas3140.RoughPerformanceInformation.RoughlyEstimatedRandomReadsFromDisk_IOPS);

            // Choosing a platform fills the results summary with the same figures: 4 shelves in
            // one stack on one SAS port, with no FC ports.
            list.SelectedPlatformModelNumber = "FAS3140";
            var summary = qps.ResultsVM.ResultsSummaryVM;
            Assert.Equal("FAS3140", summary.PlatformModel);
            Assert.Equal(new[] { 77, 12, 2, 91, 4, 1, 1, 0 }, new[] { summary.DataDisks, summary.ParityDisks, summary.PolicySpareDisks, summary.TotalDisks, summary.DiskShelfCount, summary.StackCount, summary.SASPortCount, summary.FCPortCount });
            Assert.Equal(3080m, summary.IOPS);
            // Hard-drive results are labelled at 20 ms; the SSD case below is labelled at 1 ms.
            Assert.Equal("Disk IOPS (@20ms)", summary.IOPSLabel);
            // The yield needed is the pool requirement itself, and the platform must provide at
            // least that much.
            Assert.Equal(qps.StoragePoolRequirement.Value, summary.YieldNeededTiB);
            Assert.True(summary.YieldProvidedTiB >= summary.YieldNeededTiB);
        }

        [Fact]
        public void Saving_builds_the_chosen_system_with_its_licences_in_the_plugins_scenario()
        {
            var qps = HundredTB();
            // The plug-in is looked up by name, and its ScenarioModel is where SaveResults builds
            // the system.
            var plugin = (QuickPlatformSelectorPlugin)SynergyPluginManager.findPlugin("GaldaLor.Synergy.QuickPlatformSelector");
            var saver = new SaveQpsToStorageSystem(plugin, qps);
            // With no platform chosen, saving is disallowed and SaveResults adds nothing to the
            // scenario.
            Assert.False(saver.CanSaveResults);
            saver.SaveResults();
            Assert.Empty(plugin.ScenarioModel.StorageSystems);

            qps.SelectPlatformVM.SelectedPlatformModelNumber = "FAS3140HA";
            var licences = qps.SelectLicensesVM;
            foreach (var licence in licences.LicenseOptionSelections.Where(l => l.LicenseOption.LicenseIdentifier == "nfs" || l.LicenseOption.LicenseIdentifier == "cifs"))
                licence.IsChecked = true;
            // Checking the boxes is followed by the LicenseChanged command, the same step the
            // licence view takes.
            licences.LicenseChanged.Execute(null);
            saver.SaveResults();

            var system = plugin.ScenarioModel.StorageSystems.Single();
            Assert.Equal("Quick Platform Selector", system.Name);
            Assert.Equal("FAS3140HA", system.BoundPlatformIfKnown.PlatformModel);
            Assert.Equal(new[] { "DS4243" }, system.Shelves.Select(s => s.ShelfModelIfKnown.ShelfName).Distinct());
            Assert.Equal(4, system.Shelves.Count);
            Assert.Equal(93, system.AllDrives.Count());
            Assert.Equal(1, system.Stacks.Count);
            var creation = qps.Results.CreationInformation.ControllerAggregateCreationInformation;
            // Controllers are paired with their creation information by position.
            foreach (var (controller, info) in system.Controllers.Zip(creation, (c, i) => (c, i)))
            {
                Assert.NotEmpty(controller.Cards);
                Assert.Equal(info.Aggregates.Select(a => a.DriveCountSummary.TotalCount), controller.Aggregates.Select(a => a.Drives.Count));
                // Spares are counted as drives with role "policyspare" owned by this controller.
                Assert.Equal(info.Spares, system.AllDrives.Count(d => d.Role == "policyspare" && d.OwningController == controller));
                // Only the two licences checked above are present, compared in sorted order.
                Assert.Equal(new[] { "cifs", "nfs" }, controller.Licenses.Keys.OrderBy(k => k));
                Assert.Equal("XXXXXXX", controller.Licenses["nfs"]);
            }
        }

        /// <summary>The exported Word file's custom properties and the texts of its tables' rows.</summary>
        static (Dictionary<string, string>, List<string[]>) Exported(QPSViewModel qps, string name)
        {
            // The caller's name fixes the file name, so each call overwrites its own earlier
            // output.
            var file = Path.Combine(Path.GetTempPath(), name + ".doc");
            Assert.True(new EngineWordExporter(qps, QuickPlatformSelectorForm.ReportTemplate).ExportToWord(file));
            // Opened read-only. Each table becomes one string per row, formed by joining all of
            // the row's text runs with no separator. That is why "ItemQuantity" and "FAS31401"
            // (model FAS3140, quantity 1) appear as single strings.
            using (var word = WordprocessingDocument.Open(file, false))
                return (word.CustomFilePropertiesPart.Properties.Elements<CustomDocumentProperty>().ToDictionary(p => p.Name.Value, p => p.InnerText),
                        word.MainDocumentPart.Document.Body.Elements<W.Table>().Select(t => t.Elements<W.TableRow>().Select(r => string.Concat(r.Descendants<W.Text>().Select(x => x.Text))).ToArray()).ToList());
        }

        [Fact]
        public void The_report_is_exported_to_Word_and_PDF()
        {
            var qps = HundredTB();
            qps.SelectPlatformVM.SelectedPlatformModelNumber = "FAS3140";
            // Only the first offered licence is checked, and the export reports NFS as Y and CIFS
            // as N.
            qps.SelectLicensesVM.LicenseOptionSelections.First().IsChecked = true;

            var (properties, tables) = Exported(qps, "qps-report");
            // Every property is text: the capacity as entered, the SAN label in the same format as
            // SANPercentLabel, and the default 20% snapshot reserve.
            Assert.Equal("100", properties["_UsableTB"]);
            Assert.Equal("70% NAS  /  30% SAN", properties["_NasSanPct"]);
            Assert.Equal("20%", properties["_SnapReserve"]);
            Assert.Equal("8.1", properties["_ONTAPVersion"]);
            Assert.Equal("91", properties["_DiskCount"]);
            Assert.Equal(new[] { "Y", "N" }, new[] { properties["_License_NFS"], properties["_License_CIFS"] });
            // The fields show the values; the bill of materials keeps the controller, shelves and both
            // cable rows (4 shelves in one stack: 6 shelf-to-shelf cables) and drops the PCI card row.
            Assert.Contains("ControllerFAS3140", tables[1]);
            Assert.Equal(new[] { "ItemQuantity", "FAS31401", "DS4243  (Capacity:  24)4", "QSFP to QSFP Cable (controller to shelf)1", "QSFP to QSFP Cable (shelf to shelf)6" }, tables[2]);

            var pdf = Path.Combine(Path.GetTempPath(), "qps-report.pdf");
            Assert.True(new EngineWordExporter(qps, QuickPlatformSelectorForm.ReportTemplate).ExportToPDF(pdf));
            // Only the PDF file's header "%PDF" in its first four characters is checked.
            Assert.Equal("%PDF", File.ReadAllText(pdf).Substring(0, 4));

            // One SSD shelf in one stack needs no shelf-to-shelf cables: that row goes too.
            var ssd = Sized(1, "TB", "100", "100GB Ssd", "DS4243", "8.1");
            ssd.SelectPlatformVM.SelectedPlatformModelNumber = "FAS3140";
            // Item2 is the list of tables, and index 2 is the bill of materials.
            Assert.Equal(new[] { "ItemQuantity", "FAS31401", "DS4243  (Capacity:  24)1", "QSFP to QSFP Cable (controller to shelf)1" }, Exported(ssd, "qps-ssd").Item2[2]);
        }

        [Fact]
        public void A_platform_with_one_external_shelf_beside_its_internal_one_needs_no_shelf_to_shelf_cables()
        {
            // 5 TiB of 450 GB drives on a FAS2040 running 7.3.1.
            var qps = Sized(5, "TiB", "0", "450GB FC_SAS_HDD", "DS4243", "7.3.1");
            qps.SelectPlatformVM.SelectedPlatformModelNumber = "FAS2040";
            var (properties, _) = Exported(qps, "qps-internal");
            // The 2 shelves here are the platform's internal one and one external shelf.
            Assert.Equal("2", properties["_ShelfQuantity"]);
            Assert.Equal("0", properties["_Cables_ShelfToShelf"]);
        }

        [Fact]
        public void The_storage_pool_follows_the_units_the_SAN_share_and_the_options()
        {
            var qps = new QPSViewModel();
            // A local function that varies one option at a time over 10 units of data. Casts turn
            // the decimals into Proportion values.
            decimal Pool(string units, decimal san, decimal snapReserve, decimal fractionalReserve, decimal deduplication) =>
                qps.GetStoragePoolSize(new StorageRequirementSelections
                {
                    TotalDataSize = 10, UserPreferredUnits = units, SANProportion = (Proportion)san, SnapReserve = (Proportion)snapReserve,
                    FractionalReserve = (Proportion)fractionalReserve, DeduplicationSavingsPercent = (Proportion)deduplication
                }).Value;

            Assert.Equal(10m, Pool("TiB", 0, 0, 0, 0));
            // 10 TB is 10 × 10^12 / 2^40 TiB, which rounds to 9.09.
            Assert.Equal(9.09m, decimal.Round(Pool("TB", 0, 0, 0, 0), 2));
            // A snapshot reserve divides rather than multiplies: 10 / (1 − 0.2) = 12.5, not 10 ×
            // 1.2. The same rule gives 90.95 / 0.8 = 113.69 in the first test.
            Assert.Equal(12.5m, Pool("TiB", 0, 0.2m, 0, 0));
            // The fractional reserve doubles only the SAN half; deduplication halves what is stored.
            Assert.Equal(15m, Pool("TiB", 0.5m, 0, 1, 0));
            // 10 × (1 − 0.5) = 5.
            Assert.Equal(5m, Pool("TiB", 0, 0, 0, 0.5m));

            // The same rules from the views' inputs, split into the NAS and SAN pools.
            qps.StorageRequirementVM.RequestedCapacity = 10;
            qps.StorageRequirementVM.SetSANPercent.Execute("50");
            qps.SelectOptionsVM.FractionalReservePercent = 100;
            // The views keep the default 20% snapshot reserve. NAS is 5 / 0.8 = 6.25, SAN is 5 × 2
            // / 0.8 = 12.5, and the total is 18.75.
            Assert.Equal(new[] { 6.25m, 12.5m, 18.75m }, new[] { qps.NASPoolRequirement.Value, qps.SANPoolRequirement.Value, qps.StoragePoolRequirement.Value });
        }

        [Fact]
        public void Options_and_licences_change_the_platform_list_and_the_inputs()
        {
            var qps = Sized(20, "TiB", "0", "2000GB SataHDD", "DS4243", "8.1");
            var list = qps.SelectPlatformVM;
            Assert.Equal("FAS2040 FAS3140 FAS3140HA FAS6080HA", Platforms(qps));

            // 90% snapshot reserve makes a 200 TiB pool, past the FAS2040's 136 TB of raw capacity.
            list.SelectedPlatformModelNumber = "FAS2040";
            // 20 / (1 − 0.9) = 200 TiB.
            qps.SelectOptionsVM.SnapshotReservePercent = 90;
            Assert.Equal(200m, qps.StoragePoolRequirement.Value);
            Assert.Equal("FAS3140 FAS3140HA FAS6080HA", Platforms(qps));
            // A chosen platform that drops off the list is deselected, both in the list and in the
            // inputs.
            Assert.Null(list.Platform);
            Assert.Null(qps.Inputs.SelectedModel);

            // A platform that still fits stays chosen, with the new counts.
            list.SelectedPlatformModelNumber = "FAS3140";
            int disks = list.Platform.Consumption.ConsumedDisks.TotalCount;
            // Deduplication shrinks the pool, so the same platform needs fewer disks and stays
            // chosen.
            qps.SelectOptionsVM.DeduplicationSavingsPercent = 50;
            Assert.Equal("FAS3140", qps.Inputs.SelectedModel.ModelNumber);
            Assert.True(list.Platform.Consumption.ConsumedDisks.TotalCount < disks);

            var raised = new List<string>();
            // Subscribing only now records just the licence change, which must raise exactly
            // Inputs and then Outputs.
            qps.PropertyChanged += (sender, e) => raised.Add(e.PropertyName);
            qps.SelectLicensesVM.LicenseOptionSelections.Single(l => l.LicenseOption.LicenseIdentifier == "snapmirror").IsChecked = true;
            qps.SelectLicensesVM.LicenseChanged.Execute(null);
            Assert.Equal(new[] { "Inputs", "Outputs" }, raised);
            Assert.Equal(new[] { "snapmirror" }, qps.Inputs.LicenseOptionSelections.Where(l => l.IsChecked).Select(l => l.LicenseOption.LicenseIdentifier));
        }

        [Fact]
        public void The_platform_list_asks_for_the_hardware_first_and_says_when_nothing_fits()
        {
            var qps = new QPSViewModel();
            // Before any hardware is chosen, the list is disabled and asks for the disk, shelf and
            // version.
            Assert.Equal("Please specify your disk, shelf and operating system.", qps.SelectPlatformVM.WarningMessage);
            Assert.False(qps.SelectPlatformVM.PlatformsListIsEnabled);

            // 2500 TiB of 300 GB drives is past every platform's drive and capacity limits.
            var tooLarge = Sized(2000, "TiB", "50", "300GB FC_SAS_HDD", "DS14", "8.1");
            Assert.Empty(tooLarge.SelectPlatformVM.Platforms);
            Assert.Equal("There are no platforms that match your requirements.", tooLarge.SelectPlatformVM.WarningMessage);
            Assert.False(tooLarge.SelectPlatformVM.PlatformsListIsEnabled);
        }

        [Fact]
        public void Drive_shelf_and_version_choices_narrow_in_turn_and_a_new_drive_resets_them()
        {
            // A new selector starts on the prompt entry for drives and offers no shelves.
            var disk = new SelectDiskViewModel();
            Assert.Equal("Select a drive", disk.SelectedDrive.ToString());
            Assert.Empty(disk.Shelves);

            disk.SelectedDrive = disk.Drives.Single(d => d.ToString() == "450GB FC_SAS_HDD");
            // The first shelf entry is a prompt, so index 1 is the real DS4243.
            Assert.Equal(new[] { "Select a Shelf", "DS4243" }, disk.Shelves.Select(s => s.ToString()));
            disk.SelectedShelf = disk.Shelves[1];
            Assert.Equal(new[] { "Select Version", "7.3.1", "8.1" }, disk.OperatingSystems);
            // The version stays empty until chosen, even though the offered list starts with a
            // prompt.
            Assert.Equal(string.Empty, disk.Selections.SelectedOperatingSystem);
            disk.SelectedOperatingSystem = "8.1";
            Assert.Equal("8.1", disk.Selections.SelectedOperatingSystem);
            Assert.Equal("DS4243", disk.Selections.SelectedShelf.Name);

            // An SSD needs other drives beside it; a new drive puts the shelf back to the prompt.
            disk.SelectedDrive = disk.Drives.Single(d => d.ToString() == "100GB Ssd");
            // With an SSD chosen, the selector shows its note, the selected shelf is the
            // unselectable prompt, and no versions are offered.
            Assert.StartsWith("Note:  A system with SSD disks", disk.SelectDiskErrorMessage);
            Assert.False(disk.SelectedShelf.IsSelectable);
            Assert.Empty(disk.OperatingSystems);
            // Drives[0] is the prompt entry. Choosing it clears the shelves and the note.
            disk.SelectedDrive = disk.Drives[0];
            Assert.Empty(disk.Shelves);
            Assert.Equal(string.Empty, disk.SelectDiskErrorMessage);
        }

        [Fact]
        public void A_new_drive_withdraws_the_old_drive_shelf_and_version_from_the_platform_list()
        {
            var qps = HundredTB();
            var disk = qps.SelectDiskVM;
            disk.SelectedDrive = disk.Drives.Single(d => d.ToString() == "450GB FC_SAS_HDD");
            // On a fully sized model, a new drive resets the shelf to null and the version to
            // empty, which empties the platform list.
            Assert.Null(disk.Selections.SelectedShelf);
            Assert.Equal(string.Empty, disk.Selections.SelectedOperatingSystem);
            Assert.Empty(qps.SelectPlatformVM.Platforms);
        }

        [Fact]
        public void The_SAN_share_and_units_commands_take_only_valid_values()
        {
            var requirement = new StorageRequirementViewModel();
            // The SAN share starts at 0%, and the label shows both shares.
            Assert.Equal("100% NAS  /  0% SAN", requirement.SANPercentLabel);
            requirement.SetSANPercent.Execute("40");
            Assert.Equal("60% NAS  /  40% SAN", requirement.SANPercentLabel);
            // Values above 100, negative values, non-numbers and null are all ignored, so the
            // share stays 40.
            foreach (var refused in new object[] { "150", "-5", "abc", null })
                requirement.SetSANPercent.Execute(refused);
            Assert.Equal(40, requirement.SANPercent);

            // The units start as TiB. After TB is set, a null argument is ignored and TB stays.
            Assert.True(requirement.IsRequestedCapacityUnitsTiB);
            requirement.SetRequestedCapacityUnits.Execute(requirement.CapacityUnitsTB);
            requirement.SetRequestedCapacityUnits.Execute(null);
            Assert.Equal(new[] { false, true }, new[] { requirement.IsRequestedCapacityUnitsTiB, requirement.IsRequestedCapacityUnitsTB });
        }

        [Fact]
        public void The_results_summary_switches_units_and_shows_nothing_before_a_platform_is_chosen()
        {
            // Before a platform is chosen, the SSD model's summary shows zeros, an empty model
            // name and the 1 ms label.
            var qps = Sized(1, "TB", "100", "100GB Ssd", "DS4243", "8.1");
            var summary = qps.ResultsVM.ResultsSummaryVM;
            Assert.Equal(new[] { 0, 0, 0 }, new[] { summary.TotalDisks, summary.DiskShelfCount, summary.SASPortCount });
            Assert.Equal(0m, summary.YieldProvidedTiB);
            Assert.Equal(string.Empty, summary.PlatformModel);
            Assert.Equal("Disk IOPS (@1ms)", summary.IOPSLabel);

            var raised = new List<string>();
            summary.PropertyChanged += (sender, e) => raised.Add(e.PropertyName);
            qps.SelectPlatformVM.SelectedPlatformModelNumber = "FAS3140";
            Assert.Contains("TotalDisks", raised);
            Assert.Equal(20, summary.TotalDisks);

            // Index 1 selects TB and swaps the z-indexes to 0 and 99, putting the TB figures on
            // top.
            summary.SelectedResultsUnitsIndex = 1;
            Assert.Equal(new object[] { 0, 99, "TB" }, new object[] { summary.CapacityZIndexTiB, summary.CapacityZIndexTB, summary.SelectedResultsUnits });
            // 1 TiB is 2^40 bytes, which is 1.099511627776 TB.
            Assert.Equal(decimal.Round(summary.YieldNeededTiB * 1.099511627776m, 6), decimal.Round(summary.YieldNeededTB, 6));
        }

        [Fact]
        public void Saving_a_platform_with_internal_drives_trims_the_extra_drives_from_its_external_shelf()
        {
            var qps = Sized(5, "TiB", "0", "450GB FC_SAS_HDD", "DS4243", "7.3.1");
            qps.SelectPlatformVM.SelectedPlatformModelNumber = "FAS2040";
            // 24 disks in total: 12 internal and the rest in one external shelf.
            Assert.Equal(new[] { 24, 12, 1 }, new[] { qps.Results.Consumption.ConsumedDisks.TotalCount, qps.Results.Consumption.ConsumedShelvesAndPorts.InternalDiskCount, qps.Results.Consumption.ConsumedShelvesAndPorts.ExternalShelfCount });

            // A new plug-in instance, so its scenario starts with no systems.
            var plugin = new QuickPlatformSelectorPlugin();
            new SaveQpsToStorageSystem(plugin, qps).SaveResults();

            var system = plugin.ScenarioModel.StorageSystems.Single();
            // Sorting by !IsEmbedded puts the embedded shelf first, because false sorts before
            // true. Both shelves hold 12 drives, which splits the 24 evenly.
            Assert.Equal(new[] { 12, 12 }, system.Shelves.OrderBy(s => !s.IsEmbedded).Select(s => s.Drives.Count));
            Assert.True(system.Shelves.OrderBy(s => !s.IsEmbedded).First().IsEmbedded);
        }
    }
}
