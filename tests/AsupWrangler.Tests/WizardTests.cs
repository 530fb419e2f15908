/*
 * Drives the ASUP import wizard control, hosted in a shown form, through its three entry paths:
 * searching the repository, generating from live systems, and loading a file. Each path is checked
 * on the review screen, in the status strip and through the events the control raises. xUnit
 * builds a new instance of the class for each test, so every test gets a fresh form and an empty
 * event record, and Dispose closes that form. Every read or change of a control goes through
 * Ui.Run or Ui.Get, and waits for background work go through Ui.WaitFor with Seen as the progress
 * report. The helpers find the current screen as the single child of MainPanel and the status as
 * the second item of the status strip.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using com.galdalor.pelnevan.synergy.AsupWrangler;
using GaldaLor.Synergy.Asup.Wrangler;
using GaldaLor.Synergy.Metrics;
using GaldaLor.Synergy.Model.Portability;
using Synergy.AsupFetch;
using Xunit;

namespace AsupWrangler.Tests
{
    /// <summary>
    /// The wizard in a form, against the stand-in storage systems, ASUP repository and REST search
    /// service (stubs/servers, started by build.sh), as a host shows it (032 frmAsupImporter).
    /// </summary>
    public class WizardTests : IDisposable
    {
        Form form;
        AsupSearchAndParseControl wizard;
        /// <summary>
        /// The names of the events in the order they were raised, so a test can assert the exact
        /// sequence and that nothing else fired.
        /// </summary>
        readonly List<string> events = new List<string>();
        /// <summary>
        /// Written only by the ResultsAccepted handler; it stays null in a test that never accepts.
        /// </summary>
        PortableModel acceptedModel;
        List<AsupMetaData> acceptedAsups;

        public WizardTests()
        {
            // The handlers attached here are the only code that writes events, acceptedModel and
            // acceptedAsups.
            Ui.Run(() =>
            {
                form = new Form { Width = 800, Height = 600 };
                // SearchEnabled is set before the form is shown, so the first wizard screen
                // includes the Search choice that the first test picks.
                wizard = new AsupSearchAndParseControl { Dock = DockStyle.Fill, SearchEnabled = true };
                wizard.CancelRequested += (s, e) => events.Add("CancelRequested");
                wizard.ResultsAccepted += (s, e) =>
                {
                    events.Add("ResultsAccepted");
                    acceptedModel = e.Model;
                    // ToList copies the metadata sequence at acceptance time, so later assertions
                    // do not enumerate the event arguments again.
                    acceptedAsups = e.AsupMetaData.ToList();
                };
                form.Controls.Add(wizard);
                form.Show();
            });
        }

        public void Dispose()
        {
            // Closing goes through Ui.Run like every other control access in this class.
            Ui.Run(form.Close);
        }

        Button Button(string name) => Ui.Find<Button>(wizard, name);
        /// <summary>
        /// The screen is whatever single control MainPanel holds. The result is null while the
        /// panel is empty, and SingleOrDefault throws if two screens are present at once.
        /// </summary>
        Control Screen => Ui.Find<Panel>(wizard, "MainPanel").Controls.Cast<Control>().SingleOrDefault();
        /// <summary>
        /// The status text is read from the strip's second item.
        /// </summary>
        string Status => Ui.Find<StatusStrip>(wizard, "statusStrip").Items[1].Text;
        /// <summary>
        /// Describes what the wizard shows for a failed wait: the screen type or "no screen", the
        /// status, and up to three items from a list box. When there is no list box, the null
        /// lookup falls back to an empty array.
        /// </summary>
        string Seen() => (Screen == null ? "no screen" : Screen.GetType().Name) + ", status: " + Status + ", lines: "
            + string.Join("; ", (Ui.Find<ListBox>(wizard)?.Items.Cast<object>() ?? new object[0]).Take(3));

        void Choose(string method)
        {
            Ui.Run(() =>
            {
                // The radio button is matched by the start of its text, and the choice and the
                // press of Next happen in one UI action.
                Ui.Find<RadioButton>(wizard, r => r.Text.StartsWith(method)).Checked = true;
                Button("NextButton").PerformClick();
            });
        }

        /// <summary>Waits for the download and the parse; returns the messages on the review screen.</summary>
        string[] ReviewMessages()
        {
            // Both conditions are needed. The prefix "Pars" covers "Parsing complete." and
            // "Parsing was refused.", which the tests assert later.
            Ui.WaitFor(() => Screen is AsupParsingResultReviewControl && Status.StartsWith("Pars"), Seen);
            // Ui.Get runs the read on the same route as Ui.Run and returns its value to the test.
            return Ui.Get(() => ((AsupParsingResultReviewControl)Screen).Messages.Select(m => m.Message).ToArray());
        }

        [Fact]
        public void A_search_downloads_the_chosen_ASUP_and_its_partners_then_Accept_hands_on_the_parsed_model()
        {
            Choose("Search");
            Ui.Run(() =>
            {
                Ui.Find<TextBox>(Screen).Text = "filer01";
                Ui.Find<Button>(Screen, b => b.Text == "Search").PerformClick();
            });
            // Search results arrive asynchronously, so the tree is read only after this status
            // text appears.
            Ui.WaitFor(() => Status == "Searching complete. Found some data.", Seen);
            Ui.Run(() =>
            {
                var tree = Ui.Find<TreeView>(Screen);
                Assert.Equal("filer01 (serial number 700000123401, system ID 0151700001)", tree.Nodes.Cast<TreeNode>().Single().Text);
                // Selecting the first child of the one system node picks an ASUP under that
                // system, and that selection enables Next.
                tree.SelectedNode = tree.Nodes[0].Nodes[0];
                Assert.True(Button("NextButton").Enabled);
                Button("NextButton").PerformClick();
            });

            var messages = ReviewMessages();
            Ui.Run(() =>
            {
                Assert.Equal("Parsing complete.", Status);
                Assert.Contains("Sanity check: Passed.", messages);
                // The partner controller's ASUP is found and downloaded without being picked; its
                // host shows in textHost2.
                Assert.Equal("filer02 (700000123402)", Ui.Find<TextBox>(Screen, "textHost2").Text);
                Button("NextButton").PerformClick();
            });

            // Next on the review screen accepts, raising ResultsAccepted once and nothing else.
            Assert.Equal(new[] { "ResultsAccepted" }, events);
            // The controller names are sorted because the model's order is not part of what is
            // checked.
            Assert.Equal(new[] { "filer01", "filer02" }, acceptedModel.Controller.Select(c => c.Name).OrderBy(n => n));
            Assert.Equal("FAS3140", acceptedModel.StorageSystem[0].ImportedModel);
            // The pair's two shelves of fourteen drives, each controller owning one shelf's, every drive one the
            // catalogue holds (the analyzer and the design studio read its type there).
            Assert.Equal(new[] { "SHX0000001 14", "SHX0000002 14" }, acceptedModel.Shelf.Select(s => s.ImportedSerialNumber + " " + s.GetDiskDriveRows().Length));
            Assert.Equal(new[] { "filer01 14 FC", "filer02 14 FC" }, acceptedModel.DiskDrive.GroupBy(d => d.ControllerRow.Name)
                .Select(g => g.Key + " " + g.Count() + " " + string.Join(",", g.Select(d => d.DriveModel.DriveType).Distinct())).OrderBy(s => s));
            // The chosen ASUP comes first, then its partner.
            Assert.Equal(new[] { "AE2024030110001", "AE2024030110002" }, acceptedAsups.Select(a => a.ShortIdentifier));
            // The result is logged to the metrics file, under the fetch method and the system's serial number.
            var logged = File.ReadAllLines(SynergyMetricsLog.Instance.FileName).Last().Split('\t');
            Assert.Equal(new[] { "com.galdalor.sepo.synergy.SynergyApp", "401" }, logged.Skip(1).Take(2));
            // Field 4 starts with the fetch method and serial number and ends with the review
            // messages joined by semicolons.
            Assert.StartsWith("SearchRepository(700000123401) :", logged[4]);
            Assert.EndsWith(";Sanity check: Passed.;", logged[4]);
        }

        [Fact]
        public void A_system_is_tested_with_its_login_before_its_controllers_are_read()
        {
            Choose("Generate");
            Ui.Run(() =>
            {
                Ui.Find<ComboBox>(Screen, "TransportComboBox").Text = "HTTPS";
                var controller1 = Ui.Find<AsupSystemControl>(Screen, "asupSystemControl1");
                Ui.Find<TextBox>(controller1, "HostnameTextBox1").Text = "filer01.example";
                // Testing with the prefilled login fails. The error lands on the password box, and
                // Next stays disabled.
                Ui.Find<Button>(controller1, "TestButton1").PerformClick();
                var errors = (ErrorProvider)Ui.Field(controller1, "ErrorProvider");
                // The prefilled login is not this system's.
                Assert.Equal("asupsim", Ui.Find<TextBox>(controller1, "UsernameTextBox1").Text);
                Assert.Equal("Authorization failed", errors.GetError(Ui.Find<TextBox>(controller1, "PasswordTextBox1")));
                Assert.False(Button("NextButton").Enabled);

                // Next is enabled only after both controllers have been tested with the right
                // login.
                foreach (var controller in new[] { controller1, Ui.Find<AsupSystemControl>(Screen, "asupSystemControl2") })
                {
                    var n = controller == controller1 ? "1" : "2";
                    Ui.Find<TextBox>(controller, "HostnameTextBox1").Text = "filer0" + n + ".example";
                    Ui.Find<TextBox>(controller, "UsernameTextBox1").Text = "root";
                    Ui.Find<TextBox>(controller, "PasswordTextBox1").Text = "filer-pw";
                    Ui.Find<Button>(controller, "TestButton1").PerformClick();
                }
                Assert.True(Button("NextButton").Enabled);
                Button("NextButton").PerformClick();
            });

            Assert.Contains("Sanity check: Passed.", ReviewMessages());
            Ui.Run(() => Button("NextButton").PerformClick());
            // Each generated ASUP is identified by the hostname typed for its controller.
            Assert.Equal(new[] { "filer01.example", "filer02.example" }, acceptedAsups.Select(a => a.Identifier));
            Assert.Equal(2, acceptedModel.Controller.Count);
        }

        [Fact]
        public void One_file_of_a_two_controller_system_is_refused_and_Cancel_asks_the_host_to_close()
        {
            var folder = Ui.TemporaryFolder;
            var asup = Path.Combine(folder, "filer01.txt");
            // The console program's own output for one controller.
            var stdout = Console.Out;
            using (var file = new StreamWriter(asup))
            {
                Console.SetOut(file);
                Assert.Equal(0, Program.Main(new[] { "filer01.example", "root", "filer-pw" }));
            }
            Console.SetOut(stdout);

            var readOnly = Path.Combine(folder, "old.txt");
            // A read-only copy of the same file checks that the Load screen refuses such files
            // before parsing.
            File.Copy(asup, readOnly);
            File.SetAttributes(readOnly, FileAttributes.ReadOnly);

            Choose("Load");
            Ui.Run(() =>
            {
                Ui.Find<TextBox>(Screen, "PathBox").Text = readOnly;
                // The refusal shows as soon as the path is typed, before Next is pressed.
                Assert.Equal("Can't open a Read-Only file", Ui.Find<Label>(Screen, "MessageLabel").Text);
                Assert.False(Button("NextButton").Enabled);
                Ui.Find<TextBox>(Screen, "PathBox").Text = asup;
                Button("NextButton").PerformClick();
            });

            // A file from one controller of a clustered system is parsed only far enough to be
            // refused.
            Assert.Contains("Parsing refused: Parsing of clustered system requires two matching Asups", ReviewMessages());
            Ui.Run(() =>
            {
                Assert.Equal("Parsing was refused.", Status);
                // After a refusal Next stays disabled, so only Cancel leaves the screen, and it
                // raises only CancelRequested.
                Assert.False(Button("NextButton").Enabled);
                Button("CancelButton").PerformClick();
            });
            Assert.Equal(new[] { "CancelRequested" }, events);
        }
    }
}
