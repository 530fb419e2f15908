/*
 * Builds scenario models of requirements, runs them through ExportDocumentEngine to Word and PDF
 * files in the temp folder, and checks the Word text for expected lines and their order. Add
 * builds and registers each requirement, and Export writes a file and asserts that the engine
 * reported success. WordText reads that file back as plain text and deletes it, and InOrder and
 * Count check the text. Whether an editor was opened on a requirement decides whether its unset
 * figures print as defaults or as 0.
 */
using System;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.RequirementsWorkbench.CIFSApplication.ViewModel;
using GaldaLor.Synergy.RequirementsWorkbench.CustomApplication.ViewModel;
using GaldaLor.Synergy.RequirementsWorkbench.Plugin.Reports;
using GaldaLor.Synergy.RequirementsWorkbench.VirtualDesktopApplication.ViewModel;
using Xunit;

namespace RequirementsWorkbench.Tests
{
    /// <summary>
    /// The requirements report. The CIFS, custom application and virtual desktop editors open on each
    /// new requirement and write its defaults, as the workbench does when one is added (with no list row
    /// behind them: the row, RequirementViewModel, is WPF-typed and does not load under Mono); the
    /// database and Exchange editors do not load either, so those requirements hold the options their
    /// editors write.
    /// </summary>
    public class ExportTests
    {
        /// <summary>
        /// Requirements join the model in call order, yet the report groups them by kind, as the
        /// first test's InOrder shows.
        /// </summary>
        static Requirement Add(ScenarioModel model, string type, params string[] options)
        {
            var requirement = EditorTests.Saved(type, options);
            model.Add(requirement);
            return requirement;
        }

        static string Export(ScenarioModel model, Func<ExportDocumentEngine, string, bool> export, string extension)
        {
            // Each call gets a random temp name, so repeated runs never share a file; the callers
            // delete it.
            var file = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() + extension);
            Assert.True(export(new ExportDocumentEngine(model, new Project { Name = "Datacenter refresh", CustomerName = "Example Corp" }), file));
            return file;
        }

        static string WordText(ScenarioModel model)
        {
            var file = Export(model, (engine, name) => engine.ExportToWord(name), ".doc");
            // the text of the document, each field by its result
            try { return Regex.Replace(new Aspose.Words.Document(file).GetText(), "\u0013[^\u0014]*\u0014|\u0015", string.Empty); }
            finally { File.Delete(file); }
        }

        static void InOrder(string text, params string[] parts)
        {
            // Each search starts where the previous part was found, so the parts must appear in
            // the given order. Because at is not moved past a match, two parts may begin at the
            // same position.
            int at = 0;
            foreach (var part in parts)
            {
                at = text.IndexOf(part, at, StringComparison.Ordinal);
                Assert.True(at >= 0, "missing or out of order: " + part);
            }
        }

        /// <summary>
        /// Escape makes the part a literal, so "Workload " counts occurrences of the text, not of a
        /// pattern.
        /// </summary>
        static int Count(string text, string part) => Regex.Matches(text, Regex.Escape(part)).Count;

        [Fact]
        public void Requirements_of_every_kind_export_to_word_after_the_title_page_kind_by_kind_and_to_pdf()
        {
            // The report's "Prepared by" line takes the logged-in user's name, which is set here
            // on the shared LoginUtil instance.
            LoginUtil.Instance.User.FirstName = "Ada";
            LoginUtil.Instance.User.LastName = "Lovelace";
            var model = new ScenarioModel(new SimpleStorageForModels());
            Add(model, "Virtual Desktop", "AppInstanceName", "Desktops");
            Add(model, "Database", "AppInstanceName", "Orders", "Application", "Oracle 11g", "DatabaseSizeInGB", "250");
            Add(model, "Database", "AppInstanceName", "Ledger", "DatabaseDetails", "Advanced", "ReadGrowthRate", "7");
            Add(model, "Exchange", "AppInstanceName", "Mail", "NumberofMailbox1", "900");
            Add(model, "Exchange", "AppInstanceName", "Archive", "ExchangeDetails", "Advanced", "NumberofMailbox3", "40");
            Add(model, "CIFS", "AppInstanceName", "Shares");
            Add(model, "Custom Application", "AppInstanceName", "Batch");
            // This type has no report section, and the test checks that its instance name never
            // reaches the report.
            Add(model, "Data Warehouse", "AppInstanceName", "Unknown kind");
            // These editors are opened only so they write their defaults into the three
            // requirements; the view models themselves are dropped. Database and Exchange get no
            // editor, so the options given above are all the report sees for them.
            new VirtualDesktopViewModel(model.Requirements.First(r => r.RequirementTypeIdentifier == "Virtual Desktop"), null);
            new CIFSViewModel(model.Requirements.First(r => r.RequirementTypeIdentifier == "CIFS"), null);
            new CustomApplicationViewModel(model.Requirements.First(r => r.RequirementTypeIdentifier == "Custom Application"), null);

            var text = WordText(model);

            // The title page comes first, then sections by kind in this order: CIFS, Exchange,
            // custom application, database, virtual desktops, whatever order the requirements were
            // added in.
            InOrder(text, "Project: Datacenter refresh", "Customer: Example Corp", "Prepared by Ada Lovelace, GaldaLor",
                   "CIFS file services: Shares (CIFS File Services)", "Profile 1: 1 Light users, home directories of 1 GB, 1% concurrent",
                   "Exchange: Mail", "Mailboxes: 900 of", "Exchange: Archive", "Profile 3: 40 mailboxes",
                   "Custom application: Batch", "Workload 1: FCP, 1 GB, throughput 0 MB/Sec", "Sequential reads 0% of 32 KB",
                   "Database: Orders (Oracle 11g)", "Database size: 250 GB", "Database: Ledger", "Growth: reads 7%",
                   "Virtual desktops: Desktops (Virtual Desktop)", "Profile 1: 1 Light Task Worker users, 2 IOPS each", "Protocol: FCP, snap reserve: 0%",
                   "End of the application requirements");
            // Only Ledger, marked Advanced, prints a growth line, and only Mail prints the
            // Mailboxes total. Archive, marked Advanced, lists per-profile mailboxes instead.
            Assert.Equal(1, Count(text, "Growth:"));
            Assert.Equal(1, Count(text, "Mailboxes:"));
            Assert.DoesNotContain("Unknown kind", text);

            var pdf = Export(model, (engine, name) => engine.ExportToPDF(name), ".pdf");
            // A PDF file begins with the ASCII bytes %PDF, so the first four bytes show that a PDF
            // was written.
            try { Assert.Equal("%PDF", System.Text.Encoding.ASCII.GetString(File.ReadAllBytes(pdf), 0, 4)); }
            finally { File.Delete(pdf); }
        }

        [Fact]
        public void Profiles_beyond_the_requirements_count_are_left_out_of_the_report()
        {
            var model = new ScenarioModel(new SimpleStorageForModels());
            // No editor is opened in this test, so unset figures print as 0, as in "Profile 2: 0
            // Heavy users".
            Add(model, "CIFS", "NumberofUserProfiles", "2", "UserType2", "Heavy");
            Add(model, "Custom Application", "NumberofWorkloads", "2", "Protocol2", "NFS");
            Add(model, "Virtual Desktop", "NumberofUserProfiles", "3", "UserType3", "Power User");

            var text = WordText(model);

            // There is one line per profile or workload, up to each requirement's count: 2 for
            // CIFS, 2 for the custom application, 3 for virtual desktops.
            Assert.Equal(2, Count(text, "home directories of"));
            Assert.Equal(2, Count(text, "Workload "));
            Assert.Equal(3, Count(text, "IOPS each"));
            InOrder(text, "Profile 2: 0 Heavy users", "Virus scanning:", "Workload 2: NFS", "Notes:", "Profile 3: 0 Power User users", "Protocol:");
        }
    }
}
