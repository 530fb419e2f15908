/*
 * Turns one report's section texts into rows of a portable model and collects warnings through a
 * messenger. Parse copies the non-empty sections and refuses wrapped content. It then reads
 * identity details first, from the asup_info section or from text built out of SYSCONFIG-A,
 * because the messenger uses the sending controller found there to label messages and exceptions.
 * Each known section is handed to its own parser class in a fixed order, and a missing section
 * becomes a warning. Traditional volumes and aggregates collected in the public lists during that
 * pass are reported last. Model and Messenger are created once per instance, so repeated Parse
 * calls share them.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.Asup.Parsing.Expressions;
using GaldaLor.Synergy.Model.Portability;
using GaldaLor.Synergy.Data;
using System.Windows.Forms;

namespace GaldaLor.Synergy.Asup.Parsing
{
    /// <summary>
    /// This acts as a central repository of the bits of the ASUP that have been found so far.
    /// As such, its more like a parsing "context", but I couldn't come up with a better name
    /// that was self-descriptive.
    /// </summary>
    public class AsupParser
    {
        /// <summary>
        /// Falls back to the shared, lazily loaded data manager.
        /// </summary>
        public AsupParser()
            : this(LazyDataManagerLoader.DataManager)
        {
        }

        /// <summary>
        /// The messenger receives this instance so it can read CurrentAsup and SendingController
        /// back when it formats messages.
        /// </summary>
        public AsupParser(DM dataManager)
        {
            DataManager = dataManager;
            Model = new PortableModel { DataManagerBasics = DataManager };
            Messenger = new AsupParsingMessenger(this);
            TraditionalVolumesList = new CommaDelimitedDictionary();
            TraditionalAggregatesList = new CommaDelimitedDictionary();
        }

        /// <summary>
        /// Gets or sets a value indicating whether the parser should continue to parse asup with traditional volume found
        /// </summary>
        /// <value>true if the parser should continue to parse asup; otherwise, false.</value>
        public Boolean ContinueParsingWithTraditionalVolume { get; set; }

        /// <summary>
        /// Gets or sets the list of traditional volumes found in the asup. This will remain empty if we didn't find 
        /// any traditional volume.
        /// </summary>
        /// <value>The traditional volumes list.</value>
        public CommaDelimitedDictionary TraditionalVolumesList { get; set; }

        /// <summary>
        /// Gets or sets the list of tradtional aggregates found in the asup. This will remain empty if we didn't find
        /// any traditional aggregates.
        /// </summary>
        /// <value>The traditional aggregates list.</value>
        public CommaDelimitedDictionary TraditionalAggregatesList { get; set; }

        public DM DataManager { get; private set; }

        public PortableModel Model { get; private set; }

        public PortableModel PortableModel
        {
            get
            {
                return Model;
            }
        }

        public PortableModel.ControllerRow SendingController { get; private set; }
        public AsupContents CurrentAsup { get; private set; }

        public AsupParsingMessenger Messenger { get; private set; }

        /// <summary>
        /// Filtered copy of the current report's sections, rebuilt on each Parse; it stays null
        /// until the first Parse call.
        /// </summary>
        private Dictionary<string, string> sectionContentForThisAsup;

        public void Parse(AsupContents asup)
        {
            // CurrentAsup must be set before anything else, because messages and exceptions raised
            // during parsing read its identifier.
            CurrentAsup = asup;
            ScrapeAsupToSectionContent(asup);
            // The wrapping check runs before any section writes to the model, so a rejected report
            // adds no rows.
            if (new DetermineWrappedContent(sectionContentForThisAsup).IsExist)
            {
                throw new ParsingFailureException("The Asup data contains the wrapped lines: Switch to HTTPS delivery or some email mechanism that doesn't wrap lines or use GaldaLor Data Collector (available with GaldaLor Synergy) to extract the information directly from the system");
            }

            // Identity must come first: it sets SendingController, which the messenger uses to
            // label refusal and failure messages for every later section.
            ParseAsupInfo();
            ParseSection("SYSCONFIG-M", typeof(ParsesSysConfigM));
            ParseSection("SYSCONFIG-D", typeof(ParsesSysConfigD));
            ParseSection("SYSCONFIG-A", typeof(ParsesSysConfigA));
            ParseSection("VOL-STATUS", typeof(ParsesVolStatus));
            ParseSection("AGGR-STATUS", typeof(ParsesAggrStatus));
            ParseSection("QTREE-STATUS", typeof(ParseQtreeStatus));
            ParseSection("SYSCONFIG-R", typeof(ParsesSysConfigR));
            ParseSection("SNAP-RESERVE", typeof(ParsesSnapReserve));
            ParseSection("SNAP-RESERVE-A", typeof(ParsesSnapReserveA));
            ParseSection("INITIATOR-GROUPS", typeof(ParsesInitiatorGroups));
            ParseSection("LUN-CONFIGURATION", typeof(ParsesLunConfiguration));
            ParseSection("DF", typeof(ParsesDF));
            ParseSection("SNAP-SCHED", typeof(ParsesSnapSched));
            // SNAP-SCHED-A reuses the SNAP-SCHED parser class, given the aggregate section's text.
            ParseSection("SNAP-SCHED-A", typeof(ParsesSnapSched));
            ParseSection("ENVIRONMENT", typeof(ParsesEnvironment));
            ParseSection("OPTIONS", typeof(ParsesOptions));
            ParseSection("SYSCONFIG-HARDWARE-IDS", typeof(ParsesSysConfigHardwareIds));
            ParseSection("UNOWNED-DISKS", typeof(ParsesUnownedDisks));
            ParseSection("SOFTWARE-LICENSES", typeof(ParsesSoftwareLicenses));
            ParseSection("STORAGE", typeof(ParsesStorageSection));
            ParseSection("DF-R", typeof(ParsesDFR));
            ParseSection("DF-S", typeof(ParsesDFS));
            ParseSection("DF-A", typeof(ParsesDFA));
            ParseSection("SNAP-LIST-N", typeof(ParsesSnapListN));
            ParseSection("SIS-STAT", typeof(ParsesSisStat));
            ParseSection("AGGR-SHOW_SPACE", typeof(ParsesAggrShowSpace));
            // These warnings are added only after every section has run, so each one lists
            // everything collected across the whole report.
            AddWarningMessageIfTraditionalAggregatesFound();
            AddWarningMessageIfTraditionalVolumesFound();
        }

        /// <summary>
        /// The parser type must derive from ParsesAsupSections and have a constructor taking this
        /// parser and the section text; Activator picks that constructor from the two arguments. A
        /// section that was absent or empty is reported as "NAME is missing." instead.
        /// </summary>
        private void ParseSection(string section, Type parserType)
        {
            if (sectionContentForThisAsup.ContainsKey(section))
            {
                string content = sectionContentForThisAsup[section];
                ParsesAsupSections parser = Activator.CreateInstance(parserType, this, content) as ParsesAsupSections;
                parser.Parse();
            }
            else
            {
                Messenger.AddWarning("{0} is missing.", section);
            }
        }

        private void ParseAsupInfo()
        {
            // The callback stores the controller as soon as ParsesAsupInfo identifies it, so
            // SendingController is set before any section parser runs.
            new ParsesAsupInfo(this, FindOrBuildAsupInfoContent()) { SendingControllerFoundCallback = (controller) => SendingController = controller }.Parse();
            // Gaps are back-filled only when a real asup_info section existed; when the text was
            // already built from SYSCONFIG-A, that source is already fully used.
            if (sectionContentForThisAsup.ContainsKey("asup_info"))
            {
                GetMissingAsupInfoFromSYSCONFIG_A();
            }
        }

        private void GetMissingAsupInfoFromSYSCONFIG_A()
        {
            // Requires SendingController from the asup_info pass. If any of the five identity
            // fields is empty and SYSCONFIG-A is present, details are rebuilt once from it, only
            // the empty fields are filled, and the model and version refusal check runs on the
            // extracted values.
            // The storage system is marked imported whether or not anything was missing.
            PortableModel.StorageSystemRow storageSystemRow = this.SendingController.StorageSystemRow;
            if (this.sectionContentForThisAsup.ContainsKey("SYSCONFIG-A") &&
                (string.IsNullOrEmpty(this.SendingController.ImportedSystemID) ||
                string.IsNullOrEmpty(this.SendingController.ImportedSerialNumber) ||
                string.IsNullOrEmpty(this.SendingController.Name) ||
                string.IsNullOrEmpty(storageSystemRow.ImportedModel) ||
                string.IsNullOrEmpty(storageSystemRow.ImportedOperatingSystemVersion)))
            {
                // This can throw a refusal when SYSCONFIG-A reports a cluster takeover.
                string asupInfoSection = this.BuildAsupInfoFromSYSCONFIG_AContent();
                var asupAttributes = ExtractAsupDetailsFromAsupInfoContent(asupInfoSection);
                this.SetMissingAsupInformation(asupAttributes);
                new RefusesParsingByOntapVersionAndSystemModel(this.Messenger, asupAttributes).Check();
            }
            storageSystemRow.IsImported = true;
        }

        private void SetMissingAsupInformation(Dictionary<string, string> asupDetails)
        {
            // Keeps any non-empty current value and takes the extracted one only when the field is
            // empty and the key exists. For example, an empty Name with hostname:filer2 extracted
            // becomes filer2, while a Name already set to filer1 stays filer1.
            var updateAttributeIfMissing = new Func<string, string, string>((field, key) =>
                string.IsNullOrEmpty(field) && asupDetails.ContainsKey(key) ? asupDetails[key].ToString() : field);

            var storageSystemRow = SendingController.StorageSystemRow;
            SendingController.ImportedSystemID = updateAttributeIfMissing(SendingController.ImportedSystemID, "system_id");
            SendingController.ImportedSerialNumber = updateAttributeIfMissing(SendingController.ImportedSerialNumber, "sys_serialno");
            SendingController.Name = updateAttributeIfMissing(SendingController.Name, "hostname");
            storageSystemRow.ImportedModel = updateAttributeIfMissing(storageSystemRow.ImportedModel, "sys_model");
            storageSystemRow.ImportedOperatingSystemVersion = updateAttributeIfMissing(storageSystemRow.ImportedOperatingSystemVersion, "sys_version");
        }

        private Dictionary<string, string> ExtractAsupDetailsFromAsupInfoContent(string asupInfo)
        {
            var asupDetails = new Dictionary<string, string>();
            // Splitting on CR and LF separately leaves empty entries for CRLF text; these drop out
            // because they have no colon.
            var split = asupInfo.Split(new[] { '\r', '\n' });
            foreach (var line in split)
            {
                var pair = line.Trim().Split(new[] { ':' });
                // Only lines with exactly one colon are kept, so a value that itself contains a
                // colon is dropped, and a repeated key keeps its last value. Key and value are not
                // trimmed on their own, so "hostname:filer1" yields filer1, but "hostname: filer1"
                // keeps the leading space.
                if (pair.Length == 2)
                {
                    asupDetails[pair[0]] = pair[1];
                }
            }

            return asupDetails;
        }

        private string FindOrBuildAsupInfoContent()
        {
            // Prefers the report's own asup_info text and builds one only when that section is
            // absent or was empty.
            if (sectionContentForThisAsup.ContainsKey("asup_info"))
            {
                return this.sectionContentForThisAsup["asup_info"];
            }

            return BuildAsupInfoFromSYSCONFIG_AContent();
        }

        private string BuildAsupInfoFromSYSCONFIG_AContent()
        {
            // The indexer throws KeyNotFoundException when SYSCONFIG-A was absent or empty, so
            // this path needs that section.
            var sysConfigA = this.sectionContentForThisAsup["SYSCONFIG-A"];
            // A takeover notice anywhere in SYSCONFIG-A aborts the whole parse with a refusal
            // exception.
            if (sysConfigA.IndexOf("This system has been taken over") >= 0)
            {
                throw Messenger.MakeRefusalException("Cannot parse asups from systems in cluster takeover.");
            }

            return new BuildsSyntheticAsupInfoSection(sysConfigA).AsupInfo;
        }

        private void ScrapeAsupToSectionContent(AsupContents asup)
        {
            this.sectionContentForThisAsup = new Dictionary<string, string>();
            foreach (var section in asup.SectionContents)
            {
                // Null or empty section texts are left out, so later ContainsKey checks treat them
                // exactly like missing sections.
                if (!string.IsNullOrEmpty(section.Value))
                {
                    this.sectionContentForThisAsup[section.Key] = section.Value;
                }
            }
        }

        /// <summary>
        /// Gets answer from user if the user wants to parse a system with traditional vol.
        /// This will keep prompting the user until user selected Yes or No.
        /// </summary>
        /// <returns></returns>
        public Boolean AskToContinueParsingWhenTraditionalVolExists()
        {
            // The dialog appears only while the flag is false. After a Yes, later calls return
            // true without asking; a No leaves the flag false, so the next call asks again.
            // Setting the property to true beforehand suppresses the prompt entirely.
            if (ContinueParsingWithTraditionalVolume == false)
            {
                DialogResult dialogResult = MessageBox.Show("Parser found Traditional Volume." + Environment.NewLine +
                    "Click on Yes to ignore traditional volume and continue to parse rest of information and click on No to refuse parsing.",
                    "Traditional Volume found", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation);
                ContinueParsingWithTraditionalVolume = dialogResult.Equals(DialogResult.Yes) ? true : false;
            }

            return ContinueParsingWithTraditionalVolume;
        }

        private void AddWarningMessageIfTraditionalAggregatesFound()
        {
            if(TraditionalAggregatesList.Count > 0)
            {
                // Uses the dictionary's own text rendering, so one warning lists every collected
                // name.
                this.Messenger.AddWarning("Ignored following tradtional aggregates: {0}", TraditionalAggregatesList.ToString());
            }
        }

        private void AddWarningMessageIfTraditionalVolumesFound()
        {
            if (TraditionalVolumesList.Count > 0)
            {
                this.Messenger.AddWarning("Ignored following tradtional volumes: {0}", TraditionalVolumesList.ToString());
            }
        }
    }
}
