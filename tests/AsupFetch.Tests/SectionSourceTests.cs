/*
 * Checks the section providers that read ASUP sections from a folder, a single text file, a zip
 * archive and a web repository, the loader that runs them under filter options with progress
 * reports and cancellation, and the chooser that picks a provider for a given file. LoadAll hands
 * one provider to a new loader and turns the loaded items into a dictionary keyed by section name.
 * Most expected contents come from Device.Output, so every source is compared against the same
 * reference text. Folders and files are created with Device.NewFolder, which gives each test its
 * own empty directory.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Ionic.Zip;
using Synergy.AsupFetch;
using Xunit;

namespace AsupFetch.Tests
{
    public class SectionSourceTests
    {
        /// <summary>
        /// Ends with '/'; the refusal test further down shows that the repository constructor
        /// throws without it.
        /// </summary>
        const string Repository = "http://asup-archive.example/asupdw/asupEmails/20240301/AE2024030110001/";
        /// <summary>
        /// Read once, when the class is first used, and shared by every test as the reference
        /// SYSCONFIG-A text.
        /// </summary>
        static readonly string SysconfigA = Device.Output("filer01", "sysconfig -a");

        /// <summary>
        /// With options left null the loader's defaults apply; the skip-options test shows that
        /// these keep SYSCONFIG-A and VOL-STATUS but drop MESSAGES, FC-STATS and EMS-LOG.gz.
        /// </summary>
        static Dictionary<string, string> LoadAll(ProvidesAsupSectionContent provider, AsupSectionFilterOptions options = null)
        {
            var loader = new LoadsAsupSectionsViaProvidersAndReportsProgress();
            loader.AddConfiguredProvider(provider);
            // ToDictionary throws on a repeated section name, so a provider that yields one
            // section twice fails here.
            return loader.Load(options).ToDictionary(d => d.Section, d => d.Content);
        }

        [Fact]
        public void Sections_load_from_a_folder_the_programs_own_output_a_zip_and_the_web_folder()
        {
            var folder = Device.NewFolder();
            // A file without an extension is read as a section named after the file.
            File.WriteAllText(Path.Combine(folder, "SYSCONFIG-A"), SysconfigA);
            // The .txt extension is dropped from the section name, giving "asup_info".
            File.WriteAllText(Path.Combine(folder, "asup_info.txt"), "hostname:filer01\n");
            // A .gz file is not taken as a section, so the folder yields exactly two.
            File.WriteAllText(Path.Combine(folder, "MESSAGES.gz"), "not a section: the extension is neither none nor .txt");
            var fromFolder = LoadAll(new ProvidesAsupSectionContentFromDirectory(folder));
            // The older Pelberia reader of a folder finds the same sections.
            var fromFiles = new Pelberia.AsupFetch.ProvidesAsupSectionContentFromFiles(folder);
            // Both key sets are sorted ordinally, so only which sections are found matters, not
            // the order each reader gives them in.
            Assert.Equal(fromFolder.Keys.OrderBy(k => k, StringComparer.Ordinal), fromFiles.Keys.OrderBy(k => k, StringComparer.Ordinal));
            Assert.Equal(SysconfigA, fromFiles["SYSCONFIG-A"]);

            var textFile = Path.Combine(folder, "filer01.txt");
            // The program's own standard output becomes the input file, so this checks that the
            // text file reader reads back what the program writes.
            File.WriteAllText(textFile, CommandLineTests.Run("filer01.example", Device.User, Device.Password).Item2);
            var fromTextFile = LoadAll(new ProvidesAsupSectionContentFromSingleTextFile(textFile));

            var zipFile = Path.Combine(folder, "filer01.zip");
            using (var zip = new ZipFile())
            {
                // The entry sits in a subfolder and ends in .txt; the section is still named
                // "SYSCONFIG-A".
                zip.AddEntry("filer01/SYSCONFIG-A.txt", SysconfigA);
                zip.AddEntry("filer01/SYSCONFIG-R", "Aggregate aggr0 (online, raid_dp) (block checksums)\n");
                zip.Save(zipFile);
            }
            var fromZip = LoadAll(new ProvidesAsupSectionContentFromZipFile(zipFile));

            // SkipNothing is needed because the default filter would leave out MESSAGES, which is
            // asserted below.
            var fromWeb = LoadAll(new ProvidesAsupSectionContentFromRepository(Repository, "weekly", new DateTime(2024, 3, 1)), new AsupSectionFilterOptions { SkipOptions = SectionSkipOptions.SkipNothing });

            Assert.Equal(new[] { "SYSCONFIG-A", "asup_info" }, fromFolder.Keys.OrderBy(k => k, StringComparer.Ordinal));
            Assert.Equal(SysconfigA, fromFolder["SYSCONFIG-A"]);
            // One section per command the program runs, so the reader neither merges nor splits
            // any.
            Assert.Equal(ProvidesAsupSectionContentFromStorageSystem.CommandsBySectionTitle.Count, fromTextFile.Count);
            // Each section ends with the blank line the program writes after it.
            Assert.Equal(SysconfigA + "\n", fromTextFile["SYSCONFIG-A"].Replace(Environment.NewLine, "\n"));
            Assert.Equal(new[] { "SYSCONFIG-A", "SYSCONFIG-R" }, fromZip.Keys.OrderBy(k => k));
            Assert.Equal(SysconfigA, fromZip["SYSCONFIG-A"]);
            Assert.StartsWith("Aggregate aggr0", fromZip["SYSCONFIG-R"]);
            Assert.Equal(SysconfigA, fromWeb["SYSCONFIG-A"]);
            Assert.Contains("MESSAGES", fromWeb.Keys);
        }

        [Fact]
        public void The_skip_options_choose_the_sections()
        {
            var file = Path.Combine(Device.NewFolder(), "asup.txt");
            // Sections are joined with "\n", so the last one, EMS-LOG.gz, has no trailing newline.
            File.WriteAllText(file, string.Join("\n", new[] { "SYSCONFIG-A", "VOL-STATUS", "MESSAGES", "FC-STATS", "EMS-LOG.gz" }.Select(s => "===== " + s + " =====\ntext")));
            var provider = new ProvidesAsupSectionContentFromSingleTextFile(file);
            Func<SectionSkipOptions, string[], string> sections = (skip, specified) => string.Join(" ",
                LoadAll(provider, new AsupSectionFilterOptions { SkipOptions = skip, SpecifiedSections = specified }).Keys);
            var messages = new[] { "MESSAGES" };

            // The expected strings assume keys come out in file order. Traced: the defaults keep
            // SYSCONFIG-A and VOL-STATUS; SkipNothing keeps all five even with MESSAGES specified;
            // SkipCompressedOnly drops only EMS-LOG.gz; LoadSpecifiedSections adds MESSAGES to the
            // default pair; LoadOnlySpecifiedSections keeps MESSAGES alone.
            Assert.Equal("SYSCONFIG-A VOL-STATUS", string.Join(" ", LoadAll(provider).Keys));
            Assert.Equal("SYSCONFIG-A VOL-STATUS MESSAGES FC-STATS EMS-LOG.gz", sections(SectionSkipOptions.SkipNothing, messages));
            Assert.Equal("SYSCONFIG-A VOL-STATUS MESSAGES FC-STATS", sections(SectionSkipOptions.SkipCompressedOnly, null));
            Assert.Equal("SYSCONFIG-A VOL-STATUS MESSAGES", sections(SectionSkipOptions.LoadSpecifiedSections, messages));
            Assert.Equal("MESSAGES", sections(SectionSkipOptions.LoadOnlySpecifiedSections, messages));
        }

        [Fact]
        public void Loading_reports_progress_per_section_and_stops_when_told_to_cancel()
        {
            var loader = new LoadsAsupSectionsViaProvidersAndReportsProgress();
            loader.AddConfiguredProvider(new ProvidesAsupSectionContentFromRepository(Repository, "weekly", DateTime.Today));
            var reports = new List<string>();
            loader.ProgressReported += (s, e) => reports.Add(e.NumberOfSectionsLoaded + "/" + e.ExpectedNumberOfSections + " " + e.RecentlyLoadedSection.Section);
            // Polled by the loader; after the first progress report it answers true, so only
            // SYSCONFIG-A is fetched.
            loader.TellsMeWhetherToCancel = () => reports.Count == 1;

            // ToList forces the whole lazy load here, before the assertions read reports.
            var loaded = loader.Load(new AsupSectionFilterOptions { SkipOptions = SectionSkipOptions.SkipNothing }).ToList();

            // The report's expected total equals loaded.Count, so the loader still yields an item
            // for every expected section after cancelling.
            Assert.Equal(new[] { "1/" + loaded.Count + " SYSCONFIG-A" }, reports);
            Assert.Equal(SysconfigA, loaded[0].Content);
            // Sections not fetched because of the cancel are returned with null Content rather
            // than left out.
            Assert.All(loaded.Skip(1), d => Assert.Null(d.Content));
        }

        [Fact]
        public void Cancel_from_a_progress_handler_stops_the_load()
        {
            var file = Path.Combine(Device.NewFolder(), "asup.txt");
            File.WriteAllText(file, "===== SYSCONFIG-A =====\ntext\n===== VOL-STATUS =====\ntext\n");
            var loader = new LoadsAsupSectionsViaProvidersAndReportsProgress();
            loader.AddConfiguredProvider(new ProvidesAsupSectionContentFromSingleTextFile(file));
            // Cancel is called from inside the progress event, after the first section has loaded.
            loader.ProgressReported += (s, e) => loader.Cancel();

            // Load(null) keeps both sections under the default filter, so index 1 exists and its
            // content was never read.
            Assert.Null(loader.Load(null).ToList()[1].Content);
        }

        [Fact]
        public void Sibling_folders_are_named_by_their_own_names_and_a_report_open_for_writing_still_loads()
        {
            var parent = Device.NewFolder();
            foreach (var name in new[] { "case1", "case2" })
            {
                Directory.CreateDirectory(Path.Combine(parent, name));
                File.WriteAllText(Path.Combine(parent, name, "SYSCONFIG-A"), SysconfigA);
            }
            var file = Path.Combine(parent, "asup.txt");
            File.WriteAllText(file, "===== SYSCONFIG-A =====\n" + SysconfigA);

            // ShortIdentifier comes from the folder's own name, not its parent's, so sibling
            // folders are told apart.
            Assert.Equal("case1", new ProvidesAsupSectionContentFromDirectory(Path.Combine(parent, "case1")).AsupMetaData.ShortIdentifier);
            Assert.Equal("case2", new Pelberia.AsupFetch.ProvidesAsupSectionContentFromFiles(Path.Combine(parent, "case2")).AsupMetaData.ShortIdentifier);
            // The file stays open for writing, with reading shared, while it is read; the provider
            // has to open it with sharing that allows another writer.
            using (new FileStream(file, FileMode.Open, FileAccess.Write, FileShare.Read))
                Assert.Contains("SYSCONFIG-A", new ProvidesAsupSectionContentFromSingleTextFile(file).Keys);
        }

        [Fact]
        public void A_folder_without_SYSCONFIG_A_and_a_read_only_file_are_refused()
        {
            var folder = Device.NewFolder();
            File.WriteAllText(Path.Combine(folder, "VOL-STATUS"), "text");
            var readOnly = Path.Combine(folder, "asup.zip");
            File.WriteAllText(readOnly, "text");
            File.SetAttributes(readOnly, FileAttributes.ReadOnly);

            // The folder provider refuses in its constructor when SYSCONFIG-A is missing, with
            // this exact message.
            Assert.Equal("The folder holds no SYSCONFIG-A file.", Assert.Throws<ArgumentException>(() => new ProvidesAsupSectionContentFromDirectory(folder)).Message);
            // The chooser reports a read-only file through ErrorMessage and a null ChosenProvider
            // instead of throwing.
            Assert.Equal("Can't open a Read-Only file", new ChoosesFileBasedAsupSectionProvider(readOnly).ErrorMessage);
            Assert.Null(new ChoosesFileBasedAsupSectionProvider(readOnly).ChosenProvider);
            Assert.Throws<ArgumentOutOfRangeException>(() => new ProvidesAsupSectionContentFromRepository(Repository.TrimEnd('/'), "weekly", DateTime.Today));
        }

        [Fact]
        public void A_chosen_file_is_read_by_its_folder_then_as_text_then_as_a_zip()
        {
            var folder = Device.NewFolder();
            var text = Path.Combine(folder, "asup.txt");
            File.WriteAllText(text, "===== SYSCONFIG-A =====\n" + SysconfigA);
            // The .bundle extension is unknown, yet the file is a zip archive, so the chooser must
            // judge it by its content.
            var zip = Path.Combine(folder, "asup.bundle");
            using (var bundle = new ZipFile())
            {
                bundle.AddEntry("SYSCONFIG-A", SysconfigA);
                bundle.Save(zip);
            }
            var other = Path.Combine(folder, "notes.doc");
            File.WriteAllText(other, "no sections here");
            var withSysconfig = Device.NewFolder();
            File.WriteAllText(Path.Combine(withSysconfig, "SYSCONFIG-A"), SysconfigA);

            Assert.IsType<ProvidesAsupSectionContentFromSingleTextFile>(new ChoosesFileBasedAsupSectionProvider(text).ChosenProvider);
            Assert.IsType<ProvidesAsupSectionContentFromZipFile>(new ChoosesFileBasedAsupSectionProvider(zip).ChosenProvider);
            // Choosing a file inside a folder that holds SYSCONFIG-A makes the chooser read the
            // whole folder.
            Assert.IsType<ProvidesAsupSectionContentFromDirectory>(new ChoosesFileBasedAsupSectionProvider(Path.Combine(withSysconfig, "SYSCONFIG-A")).ChosenProvider);
            // A file that no reader accepts gives this message.
            Assert.Equal("The selected file does not contain ASUP content.", new ChoosesFileBasedAsupSectionProvider(other).ErrorMessage);
        }
    }
}
