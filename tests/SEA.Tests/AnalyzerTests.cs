/*
 * Drives the storage efficiency analyzer end to end: ASUP files pass through the parsing wizard
 * into SEAModel as storage systems. The grid and report option view models toggle the shared
 * generateEnabled flag through callbacks, and Generate fills the workbook template with the report
 * engine and saves it as .xlsx. Read, SheetNames and At reopen that file with NPOI, so the tests
 * check sheets and cells by address. xUnit builds a fresh instance per test, so the model, grid,
 * options and flag start anew each time, while other tests call the StorageSystem parsers directly
 * on licence strings and a drive table.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Aspose.Cells;
using AsupWrangler.Tests;
using GaldaLor.Synergy.Asup.Wrangler;
using GaldaLor.Synergy.SEA.Model;
using GaldaLor.Synergy.SEA.Plugin;
using GaldaLor.Synergy.SEA.ViewModel;
using NPOI.SS.UserModel;
using NPOI.XSSF.UserModel;
using Xunit;

namespace SEA.Tests
{
    /// <summary>
    /// The analyzer as its plug-in joins it. SEABehaviorFactory, AddStorageSystemCommand and GenerateReport
    /// hold WPF views and dialogs, which Mono does not load: the tests do what they do around the parts
    /// that load (the wizard, the model work flow, the view models, the report engine).
    /// </summary>
    public class AnalyzerTests
    {
        /// <summary>
        /// The sample ASUP files sit two folders above the test assembly, and the wizard's path
        /// boxes are filled from here.
        /// </summary>
        static readonly string Asups = Path.Combine(Path.GetDirectoryName(typeof(AnalyzerTests).Assembly.Location), "../../Asups/");
        /// <summary>
        /// The grid and the wizard's accept handler share this model, so systems added through the
        /// wizard show in grid.StorageSystems.
        /// </summary>
        readonly SEAModel model = new SEAModel(null);
        readonly StorageSystemGridViewModel grid;
        readonly ReportOptionsViewModel options = new ReportOptionsViewModel();
        /// <summary>The Generate Report button, as the view models and the add command set it.</summary>
        bool generateEnabled;

        public AnalyzerTests()
        {
            // Both callbacks write the same flag, so whichever view model reported last decides
            // the Generate state that the tests read.
            grid = new StorageSystemGridViewModel(model, null, null) { DisableGenerateReportButton = () => generateEnabled = false };
            options.EnableDisableGenerateReportButton = enable => generateEnabled = enable;
        }

        /// <summary>
        /// The wizard reads the ASUP files (a controller and its partner); on Accept, AddStorageSystemCommand's
        /// handler: the parsed controllers become storage systems, added unless their system ID is listed.
        /// </summary>
        void AddThroughWizard(params string[] files)
        {
            // These are declared outside the lambdas so that the accept handler and the later
            // conditions can reach them. dialog is assigned after the handler is wired, but it is
            // read only when the handler runs.
            Form dialog = null;
            AsupSearchAndParseControl wizard = null;
            Ui.Run(() =>
            {
                wizard = new AsupSearchAndParseControl { Dock = DockStyle.Fill, SearchEnabled = false };
                wizard.ResultsAccepted += (sender, e) =>
                {
                    // A generated system is added only if no listed system has its SystemId, so
                    // accepting the same files twice adds nothing.
                    foreach (var storageSystem in e.Model.GenerateStorageSystem(e.AsupMetaData))
                        if (model.StorageSystems.Where(sys => sys.SystemId == storageSystem.SystemId).Count() == 0)
                            model.StorageSystems.Add(storageSystem);
                    // The flag goes on after any accept, even one that added no system.
                    generateEnabled = true;
                    dialog.Close();
                };
                dialog = new Form { Width = 800, Height = 600 };
                dialog.Controls.Add(wizard);
                dialog.Show();
                // Picks the load option by its label, then Next moves to the folder selection
                // page.
                Ui.Find<RadioButton>(wizard, r => r.Text.StartsWith("Load")).Checked = true;
                Ui.Find<Button>(wizard, "NextButton").PerformClick();
                // There is one PathBox per child of the folder selector, in child order. File i
                // goes into box i, so more files than boxes would index past the list.
                var boxes = Ui.Find<AsupSelectFoldersControl>(wizard).Controls.Cast<Control>().Select(c => Ui.Find<TextBox>(c, "PathBox")).ToList();
                for (int i = 0; i < files.Length; i++) boxes[i].Text = Path.Combine(Asups, files[i]);
                Ui.Find<Button>(wizard, "NextButton").PerformClick();
            });
            // The condition holds once the review page exists and the status strip's second item
            // reads "Parsing complete.". The second lambda joins that status text with the review
            // page's messages.
            Ui.WaitFor(() => Ui.Find<AsupParsingResultReviewControl>(wizard) != null && Ui.Find<StatusStrip>(wizard).Items[1].Text == "Parsing complete.",
                       () => Ui.Find<StatusStrip>(wizard).Items[1].Text + " " + string.Join("; ", Ui.Find<AsupParsingResultReviewControl>(wizard)?.Messages.Select(m => m.Message) ?? new string[0]));
            // Next on the review page accepts the results, which raises ResultsAccepted, runs the
            // handler above and closes the dialog.
            Ui.Run(() => Ui.Find<Button>(wizard, "NextButton").PerformClick());
        }

        /// <summary>What GenerateReport does once a file is chosen: the template filled by the report engine, saved.</summary>
        string Generate(string customerName, double costPerKW, double costPerTherm)
        {
            var workbook = new Workbook();
            // The program's folder: the test's (the runner's application folder is its own).
            using (var template = new FileStream(Path.GetDirectoryName(typeof(AnalyzerTests).Assembly.Location) + @"\plugins\Storage Efficiency Analyzer\DocumentTemplates\modeler_Template.xlsx",
                                                 FileMode.Open, FileAccess.Read, FileShare.Read))
                workbook.Open(template);
            // Computes the template's formulas before the engine writes its figures.
            workbook.CalculateFormula(true);
            // The engine reads the systems through the grid view model, so systems deleted there
            // are left out of the report.
            var engine = new GaldaLor.Synergy.SEA.ReportEngine.ReportEngine(workbook, grid.StorageSystems)
            {
                CustomerName = customerName, CostOfKWPerHour = costPerKW, CostIfTherm = costPerTherm
            };
            engine.Create();
            // A GUID name per report keeps several reports in one test from colliding.
            string file = Path.Combine(Ui.TemporaryFolder, Guid.NewGuid().ToString("N") + ".xlsx");
            workbook.Save(file, FileFormatType.Excel2007Xlsx);
            return file;
        }

        static XSSFWorkbook Read(string file)
        {
            // The saved file is reopened with NPOI rather than the Aspose workbook in memory, so
            // the checks read the file as it was written.
            using (var stream = File.OpenRead(file)) return new XSSFWorkbook(stream);
        }

        static string[] SheetNames(IWorkbook book)
        {
            // Names come in workbook order, which the tests compare as sheet order.
            return Enumerable.Range(0, book.NumberOfSheets).Select(book.GetSheetName).ToArray();
        }

        static ICell At(IWorkbook book, string sheet, string cell)
        {
            // CellReference turns an A1 address into zero-based indexes: D96 gives row 95, column
            // 3. A sheet or row the file lacks gives null, and the chained call then throws.
            var reference = new NPOI.SS.Util.CellReference(cell);
            return book.GetSheet(sheet).GetRow(reference.Row).GetCell(reference.Col);
        }

        [Fact]
        public void Two_controllers_added_through_the_wizard_one_deleted_valid_costs_and_the_workbook_generated()
        {
            AddThroughWizard("sea1.txt", "sea2.txt");
            // The host names are sorted so the check doesn't depend on the order the systems were
            // added; the accept handler set the flag.
            Assert.Equal(new[] { "sea1", "sea2" }, grid.StorageSystems.Select(s => s.HostName).OrderBy(n => n));
            Assert.True(generateEnabled);

            // Deleting one of two systems keeps Generate on; only emptying the list turns it off.
            grid.DeleteStorageSystem.Execute(grid.StorageSystems.Single(s => s.HostName == "sea2"));
            Assert.Equal("sea1", grid.StorageSystems.Single().HostName);
            Assert.True(generateEnabled);

            // A trailing non-digit makes the cost invalid, so the options view model turns
            // Generate off; a plain number turns it back on.
            options.CostOfKWPerHour = "0.12x";
            Assert.False(generateEnabled);
            options.CostOfKWPerHour = "0.12";
            Assert.True(generateEnabled);

            // The therm cost is the options default, which D97 shows to be 1.218. One
            // EfficiencyData sheet, named by serial, follows the four summary sheets for the
            // single remaining controller.
            var report = Read(Generate("Acme", double.Parse(options.CostOfKWPerHour), double.Parse(options.CostOfTherm)));
            Assert.Equal(new[] { "Efficiency Report Highlights", "1-Pager", "EfficiencyDashboard", "Software Stickiness", "EfficiencyData-700000101", "Notes" },
                         SheetNames(report));
            Assert.Equal("Efficiency Dashboard for Acme", At(report, "EfficiencyDashboard", "C2").StringCellValue);
            Assert.Equal(0.12, At(report, "EfficiencyDashboard", "D96").NumericCellValue);
            Assert.Equal(1.218, At(report, "EfficiencyDashboard", "D97").NumericCellValue);
            Assert.Equal("1-Pager for Acme", At(report, "1-Pager", "B2").StringCellValue);
            Assert.Equal("\"Software Stickiness\" Dashboard for Acme", At(report, "Software Stickiness", "C2").StringCellValue);
            Assert.StartsWith("Total RAW capacity attached to the GaldaLor storage infrastructure is 1.2TB", At(report, "Efficiency Report Highlights", "C8").StringCellValue);
            Assert.Equal("sea1", At(report, "EfficiencyData-700000101", "C1").StringCellValue);
            Assert.Equal("FAS3140", At(report, "EfficiencyData-700000101", "C2").StringCellValue);
        }

        [Fact]
        public void Each_controller_gets_a_sheet_before_the_notes_and_licences_count_per_controller()
        {
            AddThroughWizard("sea1.txt", "sea2.txt");

            var report = Read(Generate("Acme", 0.15, 1.218));
            var names = SheetNames(report);
            // The four summary sheets come first in a fixed order. Controller sheets follow in an
            // order the test sorts away, and Notes ends the book.
            Assert.Equal(new[] { "Efficiency Report Highlights", "1-Pager", "EfficiencyDashboard", "Software Stickiness" }, names.Take(4));
            Assert.Equal(new[] { "EfficiencyData-700000101", "EfficiencyData-700000102" }, names.Skip(4).Take(2).OrderBy(n => n));
            Assert.Equal("Notes", names.Last());
            Assert.Equal("sea2", At(report, "EfficiencyData-700000102", "C1").StringCellValue);
            // C3 on a controller sheet links to a product details page keyed by that controller's
            // serial.
            Assert.Equal("http://products.example/installed_product_details.php?serial=700000102",
                         At(report, "EfficiencyData-700000102", "C3").Hyperlink.Address);
            // CIFS on both, NFS on sea2, iSCSI on sea1.
            Assert.Equal("2 of 2 controllers (100%)", At(report, "Software Stickiness", "E9").StringCellValue);
            // Each row reads k of n controllers with the share in percent: 1 of 2 gives 50%.
            Assert.Equal("1 of 2 controllers (50%)", At(report, "Software Stickiness", "E10").StringCellValue);
            Assert.Equal("1 of 2 controllers (50%)", At(report, "Software Stickiness", "E11").StringCellValue);
        }

        [Fact]
        public void An_imported_controllers_volumes_aggregates_drives_and_licences_become_its_figures()
        {
            AddThroughWizard("sea1.txt", "sea2.txt");
            var sea1 = grid.StorageSystems.Single(s => s.HostName == "sea1");

            // Volumes are keyed by name, so each volume's figures are checked regardless of import
            // order.
            var volumes = sea1.Volumes.ToDictionary(v => v.Name);
            Assert.Equal(new[] { "vol0", "vol1", "vol2" }, volumes.Keys.OrderBy(n => n));
            // A volume with a guarantee of volume is thick; none and file are thin of that type.
            Assert.False(volumes["vol0"].IsThin);
            Assert.Equal("none", volumes["vol1"].ThinType);
            Assert.Equal("file", volumes["vol2"].ThinType);
            // A volume holding a LUN is SAN; its LUNs count by their igroup's protocol.
            Assert.Equal(new[] { "NAS", "SAN", "SAN" }, new[] { "vol0", "vol1", "vol2" }.Select(n => volumes[n].Type));
            Assert.Equal(new[] { 1, 0 }, new[] { volumes["vol1"].NumberOfFCPLuns, volumes["vol1"].NumberOfiSCSILuns });
            Assert.Equal(new[] { 0, 1 }, new[] { volumes["vol2"].NumberOfFCPLuns, volumes["vol2"].NumberOfiSCSILuns });
            // LunFullSizeInKB over 1024 gives MB: vol1's LUN is 20480 MB, that is 20 GiB.
            Assert.Equal(20480, volumes["vol1"].LunFullSizeInKB / 1024);
            Assert.False(volumes["vol1"].IsLunThin);
            Assert.True(volumes["vol2"].IsLunThin);
            // Space figures (KB), deduplication, and the snapshots' marks (a SnapMirror copy, an smvi_ copy is VMware's).
            Assert.Equal(new[] { 4194304d, 16777216d, 524288d }, new[] { volumes["vol1"].DataUsedInKB, volumes["vol1"].AvailableInKB, volumes["vol1"].SavedInKB });
            Assert.True(volumes["vol1"].IsDeduped);
            Assert.Equal(2, volumes["vol1"].NumberOfSnaps);
            Assert.True(volumes["vol1"].IsSnapMirror);
            Assert.True(volumes["vol1"].IsSMVI);
            Assert.Equal("VMware", volumes["vol1"].Application);

            // Single asserts that sea1 imports exactly one aggregate.
            var aggregate = sea1.Aggregates.Single();
            Assert.Equal("aggr0", aggregate.Name);
            Assert.True(aggregate.IsRaidDP);
            Assert.Equal("FC", aggregate.Type);
            Assert.Equal(new[] { 31457280d, 1347048500d + 72552936d }, new[] { aggregate.UsedInKB, aggregate.AvailableInKB });

            // The 272000 MB drives are right-sized 300GB drives: dparity and parity count as parity.
            var drives = sea1.DiskDetails["300GB"];
            Assert.Equal(new[] { 1, 2, 1 }, new[] { drives.Data, drives.Parity, drives.Spare });
            // Only licences that are licensed and not temporary are listed, in import order: cifs,
            // fcp, iscsi, then a_sis.
            Assert.Equal(new[] { "cifs", "fcp", "iscsi", "a_sis" }, sea1.Licenses.Where(l => l.IsLicensed && !l.IsTemporary).Select(l => l.Name));
        }

        [Fact]
        public void A_volumes_actually_used_space_is_written_in_MB_like_its_other_sizes()
        {
            AddThroughWizard("sea1.txt", "sea2.txt");
            var report = Read(Generate("Acme", 0.15, 1.218));
            // vol1 (thin, guarantee none): 4096 MB of data, 4159 MB used with its metadata.
            Assert.Equal("/vol/vol1/", At(report, "EfficiencyData-700000101", "B14").StringCellValue);
            Assert.Equal(4159, At(report, "EfficiencyData-700000101", "R14").NumericCellValue);
        }

        [Fact]
        public void A_licence_text_tells_whether_it_is_licensed_and_temporary()
        {
            var system = new StorageSystem();
            // Entries are comma-separated name=key pairs, and a trailing parenthesised note marks
            // an expiry.
            system.PopulateLicenses("nfs=XXXXXXX,cifs=XXXXXXX (expired 01 Jan 2009),fcp=XXXXXXX (expires 01 Jan 2030),iscsi=site XXXXXXX");

            // A plain key is licensed and not temporary, and an expired note makes it unlicensed
            // yet temporary. An expires note and a site key both read as licensed and temporary.
            Assert.Equal(new[] { "nfs:True:False", "cifs:False:True", "fcp:True:True", "iscsi:True:True" },
                         system.Licenses.Select(l => l.Name + ":" + l.IsLicensed + ":" + l.IsTemporary));
        }

        [Fact]
        public void Drives_count_by_right_sized_capacity_and_role()
        {
            // The rows go into a PortableModel DiskDrive table, the form that PopulateDiskDetails
            // reads.
            var model = new GaldaLor.Synergy.Model.Portability.PortableModel();
            // The capacities are right-sized KiB. 34603008 KiB is exactly 33 GiB, under the 36GB
            // limit, and 1736157184 KiB (about 1655.7 GiB) lands in the 2000GB bucket. 123456789
            // KiB (about 117.7 GiB) matches no listed drive.
            foreach (var drive in new[] { Tuple.Create(1736157184m, "data"), Tuple.Create(1736157184m, "dparity"), Tuple.Create(1736157184m, "partner"),
                                          Tuple.Create(34603008m, "spare"), Tuple.Create(123456789m, "data") })
            {
                var row = model.DiskDrive.NewDiskDriveRow();
                row.ImportedRightSizedCapacity_KiB = drive.Item1;
                row.Role = drive.Item2;
                model.DiskDrive.AddDiskDriveRow(row);
            }
            var system = new StorageSystem();
            system.PopulateDiskDetails(model.DiskDrive);

            // A role other than data, parity, dparity or spare, and a capacity of no listed drive, count nowhere;
            // a drive of up to 33.691 GiB is a 36GB drive.
            Assert.Equal(new[] { "36GB 0/0/1", "2000GB 1/1/0" }, system.DiskDetails.Where(d => d.Value.Data + d.Value.Parity + d.Value.Spare > 0)
                                                                     .Select(d => d.Key + " " + d.Value.Data + "/" + d.Value.Parity + "/" + d.Value.Spare));
        }

        [Fact]
        public void Deleting_the_last_system_disables_Generate_and_deleting_anything_else_removes_nothing()
        {
            // The system is added straight to the model, bypassing the wizard and its handler, so
            // the flag is set by hand.
            model.StorageSystems.Add(new StorageSystem { HostName = "a" });
            generateEnabled = true;

            // The argument is a string, not a StorageSystem, so nothing is removed and the flag
            // stays on.
            grid.DeleteStorageSystem.Execute("a");
            Assert.Single(grid.StorageSystems);
            Assert.True(generateEnabled);

            // Removing the last system calls DisableGenerateReportButton, which turns the flag
            // off.
            grid.DeleteStorageSystem.Execute(grid.StorageSystems[0]);
            Assert.Empty(grid.StorageSystems);
            Assert.False(generateEnabled);
        }

        [Fact]
        public void Each_cost_field_must_hold_a_number_ending_in_a_digit()
        {
            // The defaults are valid.
            Assert.True(new ReportOptionsViewModel().IsValid);

            var seen = new System.Collections.Generic.List<string>();
            // Each value is judged through the flag that the options view model sets. An empty
            // value or one ending in a dot is invalid; a leading dot or plain digits are valid.
            foreach (var value in new[] { "", "1.", ".5", "12" })
            {
                options.CostOfTherm = value;
                seen.Add(value + ":" + generateEnabled);
            }
            Assert.Equal(new[] { ":False", "1.:False", ".5:True", "12:True" }, seen);
            // The indexer returns the error for a single property, given by name.
            Assert.Equal("Cost of Therm is required", new ReportOptionsViewModel { CostOfTherm = "" }["CostOfTherm"]);

            // One bad field keeps Generate off while the other changes.
            options.CostOfKWPerHour = "abc";
            // The flag reflects both fields: a valid therm cost doesn't re-enable Generate while
            // the kW cost is bad, and Error reports the kW field.
            options.CostOfTherm = "1.5";
            Assert.False(generateEnabled);
            Assert.Equal("Cost of kW/hr should be a numeric value", options.Error);
        }

        [Fact]
        public void Temporary_licences_are_listed_by_system_and_unused_savings_read_Not_Used()
        {
            AddThroughWizard("sea1.txt", "sea2.txt");
            var sea1 = grid.StorageSystems.Single(s => s.HostName == "sea1");
            var sea2 = grid.StorageSystems.Single(s => s.HostName == "sea2");
            // These strings replace the imported licences: sea1 gets a permanent SnapMirror and an
            // expired FlexClone, and sea2 gets a SnapMirror with an expiry. Both marked keys are
            // temporary.
            sea1.PopulateLicenses("snapmirror=XXXXXXX,flex_clone=XXXXXXX (expired 01 Jan 2009)");
            sea2.PopulateLicenses("snapmirror=XXXXXXX (expires 01 Jan 2030)");

            var report = Read(Generate("Acme", 0.15, 1.218));
            // Joins columns C, D and E of one stickiness row: licence name, controller serial and
            // host name.
            Func<int, string> row = r => string.Join("|", new[] { "C", "D", "E" }.Select(c => At(report, "Software Stickiness", c + r).StringCellValue));
            // Rows 42 and 43 list the temporary licences. They are sorted because their order is
            // not fixed.
            Assert.Equal(new[] { "flex_clone|700000101|sea1", "snapmirror|700000102|sea2" }, new[] { row(42), row(43) }.OrderBy(r => r));
            // A temporary key is no licence: only sea1 counts for SnapMirror, none for FlexClone.
            Assert.Equal("1 of 2 controllers (50%)", At(report, "Software Stickiness", "E25").StringCellValue);
            Assert.Equal("0 of 2 controllers (0%)", At(report, "Software Stickiness", "E22").StringCellValue);
            // No clone and no snapshot copy beyond the reserve: those savings are not used.
            Assert.Equal("Not Used", At(report, "EfficiencyDashboard", "J54").StringCellValue);
            Assert.Equal(0.5 / 1024, At(report, "EfficiencyDashboard", "J52").NumericCellValue);
        }

        [Fact]
        public void FlexCache_and_SnapLock_volumes_count_on_the_stickiness_sheet_like_the_other_volume_kinds()
        {
            AddThroughWizard("sea1.txt", "sea2.txt");
            var sea1 = grid.StorageSystems.Single(s => s.HostName == "sea1");
            // Flags set on the imported volumes after the wizard still reach the report, since
            // Generate reads the grid's systems.
            sea1.Volumes.Single(v => v.Name == "vol1").IsFlexCache = true;
            sea1.Volumes.Single(v => v.Name == "vol2").IsSnapLock = true;

            var report = Read(Generate("Acme", 0.15, 1.218));
            // Four volumes on the two controllers: one FlexCache, one SnapLock, as the controller sheet shows them.
            Assert.Equal("YES", At(report, "EfficiencyData-700000101", "S14").StringCellValue);
            // F29 and L30 each count one marked volume out of the four on both controllers: 1 of 4
            // gives 25%.
            Assert.Equal("1 of 4 volumes (25%)", At(report, "Software Stickiness", "F29").StringCellValue);
            Assert.Equal("1 of 4 volumes (25%)", At(report, "Software Stickiness", "L30").StringCellValue);
        }
    }
}
