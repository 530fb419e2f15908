/*
 * Drives the parse of one support report. It copies the report's non-empty sections, reads the
 * identity section first, and builds that section from SYSCONFIG-A when the report lacks it. It
 * then hands each known section to its own parser type. The identity step captures the sending
 * controller through a callback, and AsupParsingMessenger reads that controller together with
 * CurrentAsup to label what it reports. The section dictionary is replaced on every Parse call, so
 * one instance can handle several reports in turn; Model and the message list stay shared across
 * them.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using com.galdalor.pelnevan.synergy.dbapi20;
using com.galdalor.pelnevan.synergy.ModelPortability;

namespace Synergy.AsupParsing
{
    public class AsupParser
    {
        /// <summary>
        /// Holds the non-empty sections of the report now being parsed. It is null until Parse
        /// first runs, so every private method here depends on Parse having filled it.
        /// </summary>
        private Dictionary<string, string> sectionContentForThisAsup;
        public AsupParser()
            : this(ResourceLoader.LoadDataManagerBasics())
        {
        }
        public AsupParser(DM dataManager)
        {
            DataManager = dataManager;
            Model = new PortableModel() { DataManagerBasics = DataManager };
            // The messenger keeps a reference back to this parser so that it can read the current
            // report and controller when it labels text.
            Messenger = new AsupParsingMessenger(this);
        }

        public DM DataManager { get; private set; }
        public PortableModel Model { get; private set; }
        public PortableModel PortableModel { get { return Model; } }
        public PortableModel.ControllerRow SendingController { get; private set; }
        public AsupContents CurrentAsup { get; private set; }

        public AsupParsingMessenger Messenger { get; private set; }

        /// <summary>
        /// Order matters here. CurrentAsup must be set before any message is added, and sections
        /// must be copied before any lookup. The identity section runs before the others so
        /// SendingController is already known. The remaining sections run in the listed order, and
        /// absent ones are skipped silently.
        /// </summary>
        public void Parse(AsupContents asup)
        {
            CurrentAsup = asup;
            ScrapeAsupToSectionContent(asup);
            ParseAsupInfo();
            ParseSection("SYSCONFIG-M", typeof(ParsesSysConfigM));
            ParseSection("SYSCONFIG-D", typeof(ParsesSysConfigD));
            ParseSection("SYSCONFIG-A", typeof(ParsesSysConfigA));
            ParseSection("SYSCONFIG-R", typeof(ParsesSysConfigR));
            ParseSection("VOL-STATUS", typeof(ParsesVolStatus));
            ParseSection("QTREE-STATUS", typeof(ParseQtreeStatus));
            ParseSection("AGGR-STATUS", typeof(ParsesAggrStatus));
            ParseSection("SNAP-RESERVE", typeof(ParsesSnapReserve));
            ParseSection("SNAP-RESERVE-A", typeof(ParsesSnapReserveA));
            ParseSection("INITIATOR-GROUPS", typeof(ParsesInitiatorGroups));
            ParseSection("LUN-CONFIGURATION", typeof(ParsesLunConfiguration));
            ParseSection("DF", typeof(ParsesDF));
            ParseSection("SNAP-SCHED", typeof(ParsesSnapSched));
            // Both snapshot schedule sections use one parser type, but each gets its own instance
            // with its own text.
            ParseSection("SNAP-SCHED-A", typeof(ParsesSnapSched));
            ParseSection("ENVIRONMENT", typeof(ParsesEnvironment));
            ParseSection("OPTIONS", typeof(ParsesOptions));
            ParseSection("SYSCONFIG-HARDWARE-IDS", typeof(ParsesSysConfigHardwareIds));
            ParseSection("UNOWNED-DISKS", typeof(ParsesUnownedDisks));
            ParseSection("SOFTWARE-LICENSES", typeof(ParsesSoftwareLicenses));
        }

        /// <summary>
        /// Builds the parser by reflection, so each listed type needs a public constructor taking
        /// (AsupParser, string) and must be a ParsesAsupSections.
        /// </summary>
        private void ParseSection(string section, Type parserType)
        {
            if (sectionContentForThisAsup.ContainsKey(section))
            {
                var content = sectionContentForThisAsup[section];
                var parser = Activator.CreateInstance(parserType, this, content) as ParsesAsupSections;
                parser.Parse();
            }
        }

        private void ParseAsupInfo()
        {
            new ParsesAsupInfo(this, FindOrBuildAsupInfoContent())
            {
                // This callback is the only place SendingController is set.
                SendingControllerFoundCallback = controller => { SendingController = controller; }
            }.Parse();
            // When asup_info was absent, the synthetic text was already parsed above, so this
            // second pass only tops up a real asup_info section.
            if (sectionContentForThisAsup.ContainsKey("asup_info") && sectionContentForThisAsup.ContainsKey("SYSCONFIG-A")) // AFTER asup_info is done, override any missing information from synthetic asup_info
                GetMissingAsupInfoFromSYSCONFIG_A();
        }

        private void GetMissingAsupInfoFromSYSCONFIG_A()
        {
            var storageSystemRow = SendingController.StorageSystemRow;
            // Runs only when one of these five identity fields is null or empty. A complete
            // controller and storage system skip both the SYSCONFIG-A scan and the check below.
            if (string.IsNullOrEmpty(SendingController.ImportedSystemID) ||
                string.IsNullOrEmpty(SendingController.ImportedSerialNumber) ||
                string.IsNullOrEmpty(SendingController.Name) ||
                string.IsNullOrEmpty(storageSystemRow.ImportedModel) ||
                string.IsNullOrEmpty(storageSystemRow.ImportedOperatingSystemVersion))
            {
                string syntheticAsupInfo = BuildAsupInfoFromSYSCONFIG_AContent();
                var asupDetails = ExtractAsupDetailsFromAsupInfoContent(syntheticAsupInfo);
                SetMissingAsupInformation(asupDetails);

                // The check receives the details read from SYSCONFIG-A, not the merged row values.
                new RefusesParsingByOntapVersionAndSystemModel(Messenger, asupDetails).Check();
            }
        }

        private void SetMissingAsupInformation(Dictionary<string, string> asupDetails)
        {
            // Fills a field only when it is null or empty and the key exists. For example, an
            // empty Name with hostname:filer1 becomes filer1, while a Name that is already set is
            // kept.
            Func<string, string, string> selectFirstExisting = (field, key) => 
                string.IsNullOrEmpty(field) && asupDetails.ContainsKey(key) ? asupDetails[key].ToString() : field;

            var storageSystemRow = SendingController.StorageSystemRow;
            SendingController.ImportedSystemID = selectFirstExisting(SendingController.ImportedSystemID, "system_id");
            SendingController.ImportedSerialNumber = selectFirstExisting(SendingController.ImportedSerialNumber, "sys_serialno");
            SendingController.Name = selectFirstExisting(SendingController.Name, "hostname");
            storageSystemRow.ImportedModel = selectFirstExisting(storageSystemRow.ImportedModel, "sys_model");
            storageSystemRow.ImportedOperatingSystemVersion = selectFirstExisting(storageSystemRow.ImportedOperatingSystemVersion, "sys_version");
        }

        private Dictionary<string, string> ExtractAsupDetailsFromAsupInfoContent(string asupInfo)
        {
            var asupDetails = new Dictionary<string, string>();
            var lines = asupInfo.Split('\r', '\n');
            foreach (var line in lines)
            {
                // Splitting on both CR and LF leaves blank entries, which fail the two-token test.
                // A line whose value itself contains a colon is also dropped. For a repeated key,
                // the last line wins.
                var tokens = line.Trim().Split(':');
                if (tokens.Length == 2)
                    asupDetails[tokens[0]] = tokens[1];
            }
            return asupDetails;
        }

        private string FindOrBuildAsupInfoContent()
        {
            if (sectionContentForThisAsup.ContainsKey("asup_info"))
            {
                return sectionContentForThisAsup["asup_info"];
            }
            return BuildAsupInfoFromSYSCONFIG_AContent();
        }

        /// <summary>
        /// Expects a SYSCONFIG-A section. A takeover notice anywhere in it ends the whole parse
        /// with a refusal exception before any identity data is built.
        /// </summary>
        private string BuildAsupInfoFromSYSCONFIG_AContent()
        {
            var content = sectionContentForThisAsup["SYSCONFIG-A"];
            if (content.IndexOf("This system has been taken over") >= 0)
            {
                throw Messenger.MakeRefusalException("Cannot parse asups from systems in cluster takeover.");
            }
            var builder = new BuildsSyntheticAsupInfoSection(content);
            return builder.AsupInfo;
        }

        private void ScrapeAsupToSectionContent(AsupContents asup)
        {
            // A fresh dictionary for each report, so sections from an earlier Parse call never
            // linger.
            sectionContentForThisAsup = new Dictionary<string, string>();
            foreach (var pair in asup.SectionContents)
            {
                // Null or empty sections are left out, so the ContainsKey checks treat them as
                // absent.
                if (!string.IsNullOrEmpty(pair.Value))
                {
                    sectionContentForThisAsup[pair.Key] = pair.Value;
                }
            }
        }
    }
}
