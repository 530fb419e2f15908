/*
 * Tests of the portfolio store on a real temporary folder. TempPortfolio implements the location
 * interface and hands itself to CreatesMyPortfolioFileStorage, so projects, scenarios, backups and
 * attachments land under a fresh directory that is deleted on dispose. Tests persist projects and
 * scenarios, then read them back with new persister instances so the disk contents are what gets
 * checked. They cover value equality of contact details, project removal, backup and restore, and
 * password-protected export and import through DotNetZip.
 */
using System;
using System.IO;
using System.Linq;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.MyPortfolio.Interface.ViewModel;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.MyPortfolio.Model.Saver;
using GaldaLor.Synergy.MyPortfolio.Model.Saver.Util;
using GaldaLor.Synergy.Plugin.Interfaces;
using Ionic.Zip;
using Xunit;

namespace MyPortfolio.Tests
{
    /// <summary>A portfolio kept in a fresh temporary folder, through the store the program composes.</summary>
    public sealed class TempPortfolio : IKnowWhereToSaveMyPortfolio, IDisposable
    {
        /// <summary>
        /// The folder exists before the storage is composed. The property initializer has already
        /// set the path when this constructor body runs.
        /// </summary>
        public TempPortfolio() { Directory.CreateDirectory(MyPortfolioFolderPath); Storage = new CreatesMyPortfolioFileStorage(this).MyPortfolioStorage; }
        /// <summary>
        /// A new GUID per instance keeps each test's folder separate.
        /// </summary>
        public string MyPortfolioFolderPath { get; } = Path.Combine(Path.GetTempPath(), "portfolio-" + Guid.NewGuid());
        /// <summary>
        /// The Backup and Attachments folders are not created here.
        /// </summary>
        public string MyPortfolioBackupFolderPath => Path.Combine(MyPortfolioFolderPath, "Backup");
        public string MyPortfolioAttachmentsFolderPath => Path.Combine(MyPortfolioFolderPath, "Attachments");
        public IStoreNamedFiles Storage { get; }
        /// <summary>
        /// Each call builds a new persister and runs its launch initialization, so a second call
        /// reads back what earlier calls saved to disk.
        /// </summary>
        public PersistsProjectsToLocalDisk Projects() { var p = new PersistsProjectsToLocalDisk(Storage); ((INeedInitializationAtLaunch)p).Initialize(); return p; }
        /// <summary>
        /// Writes a file whose content is its own name and returns its full path.
        /// </summary>
        public string File(string name) { var path = Path.Combine(MyPortfolioFolderPath, name); System.IO.File.WriteAllText(path, name); return path; }
        /// <summary>
        /// Deletes the folder recursively, including the backups and exported archives.
        /// </summary>
        public void Dispose() { Directory.Delete(MyPortfolioFolderPath, true); }

        public static Project SampleProject(string name = "Plan")
        {
            var project = new Project { Name = name, CustomerName = "Acme", OpportunityID = "OPP9", GoLiveDate = new DateTime(2012, 5, 1) };
            project.Customer.Addresses.Add(new Address { Street1 = "1 Main St", City = "Springfield", Type = Address.AddressType.Billing });
            var contact = new Contact { FirstName = "Ann", LastName = "Lee", Title = "CTO", IsStakeHolder = true, StakeHolderDisposition = "Sponsor" };
            contact.Emails.Add(new Email { EmailAdress = "ann@acme.example", Type = Email.EmailType.Work });
            contact.Phones.Add(new Phone { Number = "555-0100", Type = Phone.PhoneType.Mobile });
            contact.Addresses.Add(new Address { City = "Shelbyville", Type = Address.AddressType.Customer });
            project.Customer.Contacts.Add(contact);
            // The project's one scenario GUID is the identifier its scenario file is saved under.
            project.AddScenario(new ScenarioMetadata { Name = "Base", LastUpdatedDate = new DateTime(2012, 1, 2) });
            return project;
        }
    }

    public class PortfolioStoreTests
    {
        /// <summary>
        /// Scenario GUIDs are kept as strings and parsed for the persister APIs.
        /// </summary>
        static Guid ScenarioId(Project project) => Guid.Parse(project.Scenarios[0].GUID);

        static void SaveScenarioWithRequirement(IPersistScenarios scenarios, Guid id, string name)
        {
            // A blank scenario gets one requirement so that loading it later can be recognized by
            // the requirement's notes.
            var saved = scenarios.CreateBlankScenario();
            saved.Model.Add(new Requirement { Notes = name });
            saved.Saver.Save(id);
        }

        [Fact]
        public void Contact_details_with_blank_fields_equal_themselves_and_their_copies_and_are_found_by_hash()
        {
            var address = new Address { City = "Shelbyville" };
            var email = new Email();
            var phone = new Phone();
            var contact = new Contact();

            // Objects with unset fields must equal themselves and their clones without failing on
            // null members.
            Assert.True(address.Equals(address) && address.Clone().Equals(address));
            Assert.True(email.Equals(email) && email.Clone().Equals(email));
            Assert.True(phone.Equals(phone) && phone.Clone().Equals(phone));
            Assert.True(contact.Equals(contact));
            var set = new System.Collections.Generic.HashSet<object> { address, email, phone };
            // Finding a clone in the set requires equal hash codes, not only Equals.
            Assert.True(set.Contains(address.Clone()) && set.Contains(email.Clone()) && set.Contains(phone.Clone()));
        }

        [Fact]
        public void Projects_and_scenarios_are_kept_in_MyPortfolio_xml_and_guid_scn_and_read_back()
        {
            using (var portfolio = new TempPortfolio())
            {
                var project = TempPortfolio.SampleProject();
                project.AddAttachment(new Attachment { FilePath = portfolio.File("notes.txt") });
                // Adding the project writes the portfolio file at once.
                portfolio.Projects().Add(project);
                var scenarios = new PersistsScenariosToLocalDisk(portfolio.Storage);
                SaveScenarioWithRequirement(scenarios, ScenarioId(project), "Exchange");

                Assert.True(File.Exists(Path.Combine(portfolio.MyPortfolioFolderPath, "MyPortfolio.xml")));
                // A new persister rereads MyPortfolio.xml, so every value below comes from disk.
                var read = portfolio.Projects().Projects.Single();
                Assert.Equal(project.GUID, read.GUID);
                Assert.Equal(new DateTime(2012, 5, 1), read.GoLiveDate);
                Assert.Equal("Springfield", read.Customer.Addresses.Single().City);
                var contact = read.Customer.Contacts.Single();
                // The reloaded contact is compared by value with the original contact.
                Assert.Equal(project.Customer.Contacts[0], contact);
                Assert.Equal("ann@acme.example", contact.Emails.Single().EmailAdress);
                Assert.Equal(Phone.PhoneType.Mobile, contact.Phones.Single().Type);
                Assert.Equal(Address.AddressType.Customer, contact.Addresses.Single().Type);
                // Only the file's name is kept on the attachment, not its full path.
                Assert.Equal("notes.txt", read.Attachments.Single().FileName);
                Assert.Equal("Base", read.Scenarios.Single().Name);

                var loaded = new PersistsScenariosToLocalDisk(portfolio.Storage).LoadScenario(ScenarioId(read));
                Assert.Equal("Exchange", loaded.Model.Requirements.Single().Notes);
                // Loading sets the model's identifier to the scenario id it was loaded from.
                Assert.Equal(ScenarioId(read), loaded.Model.Identifier);
            }
        }

        [Fact]
        public void Removing_a_project_deletes_its_scenario_files_and_keeps_the_others()
        {
            using (var portfolio = new TempPortfolio())
            {
                var projects = portfolio.Projects();
                var kept = TempPortfolio.SampleProject("Kept");
                var removed = TempPortfolio.SampleProject("Removed");
                projects.Add(kept);
                projects.Add(removed);
                var scenarios = new PersistsScenariosToLocalDisk(portfolio.Storage);
                SaveScenarioWithRequirement(scenarios, ScenarioId(kept), "a");
                SaveScenarioWithRequirement(scenarios, ScenarioId(removed), "b");

                // Removing a project also deletes its scenario files; the other project's file
                // stays.
                projects.Remove(removed);

                Assert.Equal(new[] { "Kept" }, portfolio.Projects().Projects.Select(p => p.Name));
                Assert.True(portfolio.Storage.HasFileNamed(kept.Scenarios[0].GUID + ".scn", false));
                Assert.False(portfolio.Storage.HasFileNamed(removed.Scenarios[0].GUID + ".scn", false));
            }
        }

        [Fact]
        public void A_backup_save_leaves_the_scenario_file_and_restoring_it_puts_it_over_that_file()
        {
            using (var portfolio = new TempPortfolio())
            {
                var projects = portfolio.Projects();
                var project = TempPortfolio.SampleProject();
                projects.Add(project);
                var scenarios = new PersistsScenariosToLocalDisk(portfolio.Storage);
                var id = ScenarioId(project);
                SaveScenarioWithRequirement(scenarios, id, "saved");
                var open = scenarios.LoadScenario(id);
                open.Model.Add(new Requirement { Notes = "unsaved" });
                // With IsBackup set, Save writes to the Backup folder instead of the scenario
                // file. It is reset straight after so later loads read the main file.
                scenarios.IsBackup = true;
                open.Saver.Save(id);
                scenarios.IsBackup = false;
                var backup = scenarios.GetOldestBackupFile(id);
                Assert.Equal(Path.Combine(portfolio.MyPortfolioBackupFolderPath, id + ".scn"), backup);
                // The main file still holds only the requirement saved earlier.
                Assert.Single(scenarios.LoadScenario(id).Model.Requirements);

                var list = new ProjectsListViewModel(projects, null, null, portfolio.Storage, portfolio);
                var restore = new RestoreBackupViewModel(project.Scenarios[0], backup, list, portfolio.Storage);
                // Restoring copies the backup over the scenario file, deletes the backup and
                // stamps the scenario's LastUpdatedDate, which is checked to be within the last
                // minute.
                restore.RestoreOverScenarioFile(restore.ScenarioFile);

                Assert.False(File.Exists(backup));
                Assert.Equal(2, scenarios.LoadScenario(id).Model.Requirements.Count());
                Assert.True(portfolio.Projects().Projects.Single().Scenarios[0].LastUpdatedDate > DateTime.Now.AddMinutes(-1));
            }
        }

        [Fact]
        public void A_project_exported_with_a_password_imports_only_with_that_password()
        {
            using (var portfolio = new TempPortfolio())
            {
                var project = TempPortfolio.SampleProject();
                var attachment = new Attachment { FilePath = portfolio.File("quote.pdf") };
                project.AddAttachment(attachment);
                // Only attachments listed here go into the archive.
                project.AttachmentsToExport = new[] { attachment }.ToList();
                SaveScenarioWithRequirement(new PersistsScenariosToLocalDisk(portfolio.Storage), ScenarioId(project), "Exchange");
                var spz = Path.Combine(portfolio.MyPortfolioFolderPath, "plan.spz");

                // Exports the project, its scenario file and attachment into a zip protected by
                // the given password.
                new ZipUnzip(spz, "secret").Zip(project, portfolio.Storage);

                // Built with only a path, for reading an existing archive.
                var import = new ZipUnzip(spz);
                Assert.True(import.CheckZipFileIsPasswordProtected());
                // DotNetZip throws BadPasswordException when an entry is extracted with the wrong
                // password.
                Assert.Throws<BadPasswordException>(() => import.UnZip<Project>("wrong"));
                var imported = (Project)import.UnZip<Project>("secret");
                Assert.Equal(project.GUID, imported.GUID);
                Assert.Equal("Ann Lee", imported.Customer.Contacts.Single().Name);
                // Scenario entries are keyed by scenario GUID. The one entry must hold the same
                // bytes as the scenario file on disk.
                Assert.Equal(new[] { project.Scenarios[0].GUID }, import.Plugins.Keys);
                Assert.Equal(portfolio.Storage.LoadFromFile(project.Scenarios[0].GUID + ".scn"), ReadAll(import.Plugins.Values.Single(), "secret"));
                Assert.Equal("quote.pdf", import.AttachmentEntries.Single().FileName);
            }
        }

        [Fact]
        public void An_export_without_a_password_is_not_protected_and_one_from_another_version_is_refused()
        {
            using (var portfolio = new TempPortfolio())
            {
                var project = TempPortfolio.SampleProject();
                var spz = Path.Combine(portfolio.MyPortfolioFolderPath, "plan.spz");
                // An empty password produces an archive with no protection, which imports with an
                // empty password.
                new ZipUnzip(spz, string.Empty).Zip(project, portfolio.Storage);
                Assert.False(new ZipUnzip(spz).CheckZipFileIsPasswordProtected());
                Assert.Equal(project.GUID, ((Project)new ZipUnzip(spz).UnZip<Project>(string.Empty)).GUID);

                using (var zip = ZipFile.Read(spz))
                {
                    // Replaces the manifest with one claiming product version 0.1, keeping the
                    // same project GUID.
                    zip.UpdateEntry("Manifest.xml", "<Manifest><ProductVersion>0.1</ProductVersion><ProjectGUID>" + project.GUID + "</ProjectGUID></Manifest>");
                    zip.Save();
                }
                // An archive whose manifest names another product version imports as null rather
                // than throwing.
                Assert.Null(new ZipUnzip(spz).UnZip<Project>(string.Empty));
            }
        }

        /// <summary>
        /// Extracts one entry into memory with the given password and returns its bytes.
        /// </summary>
        static byte[] ReadAll(ZipEntry entry, string password)
        {
            using (var stream = new MemoryStream()) { entry.ExtractWithPassword(stream, password); return stream.ToArray(); }
        }
    }
}
