/*
 * Builds AsupContents from plain text in the single-file "===== NAME =====" form and runs
 * AsupParser on them, checking the portable model it builds, the refusals and failures it throws,
 * the warnings it records, and the sanity checks run afterwards. Several Parse calls on one
 * AsupParser add to one model, which is how two controllers of one system end up in a single
 * StorageSystem row. SanityChecksAsupParsingResults takes the parser after parsing and throws when
 * the combined result breaks its rules. Larger ASUPs come from embedded resources; small ones are
 * written inline, most starting with Info. The traditional-volume test answers a message box from
 * a timer, so that parse runs a modal dialog on the test thread.
 */
using System;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using GaldaLor.Synergy.Asup.Parsing;
using GaldaLor.Synergy.Asup.Parsing.SanityChecks;
using GaldaLor.Synergy.Model.Portability;
using Xunit;

namespace AsupParsing.Tests
{
    public class AsupParserTests
    {
        /// <summary>
        /// asup_info of a one-controller system, the start of most small test ASUPs.
        /// </summary>
        const string Info = "===== asup_info =====\nsystem_id:0151234509\nsys_model:FAS3140\nsys_serialno:700000009\nhostname:filer9\nsys_version:7.3.1\n";

        /// <summary>
        /// Splits text at "===== NAME =====" lines (the ASUP fetcher's single-file form) into sections.
        /// </summary>
        static AsupContents Asup(string id, string text)
        {
            // The id becomes the AsupID of the messages the parser records; the two-controller
            // test finds its warning by "filer1".
            var asup = new AsupContents(id);
            string section = null;
            // Removing '\r' lets CRLF resources parse like LF text. Splitting "a\n" gives "a" and
            // "", and the empty last piece appends one more "\n", so the last section ends in
            // "a\n\n".
            foreach (var line in text.Replace("\r", "").Split('\n'))
            {
                // Only a whole line of exactly this form is a header; text before the first header
                // is dropped because section is still null.
                var header = Regex.Match(line, "^===== (.+) =====$");
                if (header.Success)
                    asup.SectionContents[section = header.Groups[1].Value] = "";
                else if (section != null)
                    asup.SectionContents[section] += line + "\n";
            }
            return asup;
        }

        static AsupContents Sample(string name)
        {
            // The manifest resource name is just name plus ".txt", so the samples must be embedded
            // under that logical name.
            using (var reader = new StreamReader(typeof(AsupParserTests).Assembly.GetManifestResourceStream(name + ".txt")))
                return Asup(name, reader.ReadToEnd());
        }

        static AsupParser Parse(string text, bool continueWithTraditionalVolumes = false)
        {
            // When true, the parser does not ask about a traditional volume; it leaves it out and
            // records a warning.
            var parser = new AsupParser { ContinueParsingWithTraditionalVolume = continueWithTraditionalVolumes };
            parser.Parse(Asup("test", text));
            return parser;
        }

        [Fact]
        public void TwoControllerAsupsBecomeOnePortableModel()
        {
            var parser = new AsupParser();
            parser.Parse(Sample("filer1"));
            parser.Parse(Sample("filer2"));
            // Run after both Parse calls, since the checks look at the combined result.
            new SanityChecksAsupParsingResults(parser).Check();

            var model = parser.Model;
            var system = model.StorageSystem.Single();
            Assert.Equal("FAS3140", system.ImportedModel);
            Assert.Equal("7.3.1", system.ImportedOperatingSystemVersion);
            // Controllers are looked up by system ID.
            var filer1 = system.GetControllerBySystemId("0151234501");
            var filer2 = system.GetControllerBySystemId("0151234502");
            Assert.Equal(new[] { "filer1", "filer2" }, new[] { filer1.Name, filer2.Name });
            Assert.Equal("700000002", filer2.ImportedSerialNumber);
            Assert.Equal("0a=FC,0c=FC", filer1.CommaDelimitedOnboardPortConfiguration);

            var shelf1 = model.Shelf.Single(s => s.ImportedSerialNumber == "SHX0000001");
            Assert.Equal(2, model.Shelf.Count);
            Assert.Equal(14, shelf1.DriveSlotCount);
            Assert.Equal(1, shelf1.Number);
            Assert.Equal(2, shelf1.GetShelfModuleRows().Length);
            // ImportedChannel is a comma-delimited dictionary keyed by controller system ID,
            // giving each controller's channel to the shelf.
            Assert.Equal("0a", new CommaDelimitedDictionary(shelf1.ImportedChannel)["0151234501"]);
            Assert.Equal(4, shelf1.GetDiskDriveRows().Length);

            Assert.Equal(9, model.DiskDrive.Count);
            var parity = model.DiskDrive.Single(d => d.ImportedSerialNumber == "3LM0A001");
            Assert.Equal("dparity", parity.Role);
            Assert.Equal(15m, parity.ImportedDriveSpeed);
            Assert.Equal(278528000m, parity.ImportedRightSizedCapacity_KiB);
            Assert.Equal(filer1, parity.ControllerRow);
            Assert.Equal("aggr0", parity.RaidGroupRow.AggregateRow.Name);
            Assert.Equal(filer2, model.DiskDrive.Single(d => d.ImportedSerialNumber == "3LM0A005").ControllerRow);
            Assert.Equal("unowned", model.DiskDrive.Single(d => d.ImportedSerialNumber == "3LM0A009").Role);

            Assert.Equal(2, model.Aggregate.Count);
            Assert.Equal(2, model.RaidGroup.Count);
            // The name alone is not the key; the lookup also takes the owning controller's ID.
            var aggr0 = model.Aggregate.FindAggregateOwnedByController("aggr0", filer1.ControllerId);
            Assert.Equal("raid_dp", new CommaDelimitedDictionary(aggr0.CommaDelimitedOptions)["raidtype"]);
            Assert.Equal(5, aggr0.SnapReserve);
            Assert.Equal(31457280, aggr0.AggregateConsumptionInformation.UsedByData);

            Assert.Equal(3, model.Volume.Count);
            var vol1 = filer1.GetVolumeRows().Single(v => v.Name == "vol1");
            Assert.Equal(aggr0, vol1.AggregateRow);
            Assert.Equal("state=on", vol1.CommaDelimitedSnapshotAutoDeleteSettings);
            // 20971520 × 1024 = 21474836480 bytes, the same 20 GiB as the LUN size below.
            Assert.Equal(20971520L * 1024, vol1.ProvisionedSize_Bytes);
            Assert.True(vol1.VolumeConsumptionInformation.Deduped);
            Assert.Equal(2097152, vol1.VolumeConsumptionInformation.LunReserved);
            Assert.True(vol1.ImportedSnapShotsDetails[1].SnapMirror);

            var lun = model.Lun.Single();
            Assert.Equal("q1", lun.QtreeRow.Name);
            Assert.Equal(vol1, lun.QtreeRow.VolumeRow);
            // 21474836480 = 20 × 1024³, the byte count behind a LUN shown as "20g".
            Assert.Equal(21474836480, lun.Size_Bytes);
            Assert.True(lun.SpaceReservationIsEnabled);
            var igroup = lun.GetLunMappingRows().Single().IGroupRow;
            Assert.Equal("windows", igroup.OSType);
            Assert.Equal("21:00:00:e0:8b:00:00:01 21:00:00:e0:8b:00:00:02", igroup.SpaceDelimitedMemberList);

            Assert.Equal(new[] { "1 X1002A", "2 X1001A" }, filer1.GetCardRows().Select(c => c.Slot + " " + c.PartNumberMask));
            Assert.Equal(3, model.Card.Count);
            Assert.Equal(new[] { "cifs", "fcp" }, new CommaDelimitedDictionary(filer1.CommaDelimitedLicenses).Keys);

            // A missing section gives a warning tied to the ASUP it came from rather than a
            // failure.
            Assert.Contains(parser.Messenger.Messages, m => m.AsupID == "filer1" && m.Level == AsupParsingMessage.WarningLevel.Warning && m.Message == "STORAGE is missing.");
        }

        /// <summary>
        /// Refusals are ASUPs the import cannot take; each case must give exactly this short
        /// message.
        /// </summary>
        [Theory]
        [InlineData("===== SYSCONFIG-A =====\nSystem ID: 0151234501 (filer1); partner ID: 0151234502 (filer2)\nThis system has been taken over by filer2\n", "Cannot parse asups from systems in cluster takeover.")]
        [InlineData("===== SYSCONFIG-A =====\nGaldaLor Release 7.3.1: Thu Jan  8 01:31:42 PST 2009\nSystem ID: 0151234509 (filer9)\nSystem Serial Number: 700000009 (filer9)\nslot 0: System Board 2.4 GHz (System Board XVI D0)\n", "system model could not be determined (unknown_System Board XVI D0)")]
        [InlineData("===== asup_info =====\nsystem_id:0151234509\nsys_model:FAS3140\nsys_serialno:700000009\nhostname:filer9\nsys_version:6.5.7\n", "ONTAP version not supported (6.5.7)")]
        [InlineData(Info + "===== AGGR-STATUS =====\naggr1 offline raid_dp, aggr  raidtype=raid_dp\n", "aggregate in restricted, iron_restricted, or offline state (aggr1 is offline)")]
        [InlineData(Info + "===== SYSCONFIG-D =====\nVirtual Switch sw1 on channel 0a\n", "Virtual Switches not supported")]
        [InlineData(Info + "===== VOL-STATUS =====\nvol5 online raid_dp, flex  nosnap=off\n  Containing aggregate: <N/A>\n", "can't find owning aggregate (vol5)")]
        public void SystemsTheImportCannotTakeAreRefused(string text, string reason)
        {
            // Parse itself throws; a refusal is a different exception type from a parsing failure.
            var refusal = Assert.Throws<ParsingRefusalException>(() => Parse(text));

            Assert.Equal(reason, refusal.ShortMessage);
        }

        /// <summary>
        /// Failures are unreadable or inconsistent input; the expected text only has to start the
        /// message.
        /// </summary>
        [Theory]
        [InlineData(Info + "===== SYSCONFIG-R =====\n  dparity 0a.16 0a 1 0\n  FC:A - FCAL 15000 272000/557056000 280104/573653840\n", "The Asup data contains the wrapped lines")]
        [InlineData(Info + "===== SYSCONFIG-R =====\nAggregate aggr0 (online, raid_dp) (block checksums)\n  Plex /aggr0/plex0 (online, normal, active)\n  data 0a.30 0a 1 14 FC:A - FCAL 15000 272000/557056000 280104/573653840\n", "SYSCONFIG-R mentions unknown device 0a.30")]
        [InlineData(Info + "===== SYSCONFIG-A =====\nSystem ID: 0151234509 (filer9)\nslot 0: FC Host Adapter 0a (Dual-channel)\n  16 : GALDALOR  X279_S15K5288F15 NA02 272.0GB 520B/sect (ZZZ0001)\n", "SYSCONFIG-A reports drive with serial not found in SYSCONFIG-D (ZZZ0001)")]
        [InlineData(Info + "===== INITIATOR-GROUPS =====\nesx (FCP):\n===== LUN-CONFIGURATION =====\n/vol/vol1/lun0 20g (21474836480) (r/w, online, mapped)\n  Maps: win_hosts=0\n", "Mismatch between the files: Lun /vol/vol1/lun0 maps to igroup win_hosts, which doesn't exist.")]
        [InlineData(Info + "===== AGGR-STATUS =====\naggr1 failed raid_dp, aggr  raidtype=raid_dp\n", "Failed aggregate found: aggr1")]
        [InlineData("===== SYSCONFIG-A =====\nSystem ID: 0151234509 (filer9)\nSystem Serial Number: 700000009 (filer9)\nslot 0: System Board 2.4 GHz (System Board XVI D0)\n", "required key not found in asup_info (sys_version)")]
        [InlineData("===== SYSCONFIG-A =====\nGaldaLor Release 7.3.1: Thu Jan  8 01:31:42 PST 2009\nSystem ID: 0151234509 (filer9)\nSystem Serial Number: 700000009 (filer9)\n", "required key not found in asup_info (sys_model)")]
        [InlineData(Info + "===== SYSCONFIG-R =====\nAggregate aggr0 (online, raid_dp, partial) (block checksums)\n  data 0a.16 0a 1 0 FC:A - FCAL 15000 272000/557056000 280104/573653840\n", "Failed/Partial aggregate found: aggr0")]
        public void UnreadableOrInconsistentAsupsFail(string text, string reason)
        {
            var failure = Assert.Throws<ParsingFailureException>(() => Parse(text));

            // Some failures leave ShortMessage null, so the full Message is checked instead.
            Assert.StartsWith(reason, failure.ShortMessage ?? failure.Message);
        }

        /// <summary>
        /// voltrad is a traditional volume that also appears as its own aggregate; vol1 is a
        /// flexible volume in aggr0.
        /// </summary>
        const string TraditionalVolume = Info + "===== VOL-STATUS =====\n" +
            "voltrad online raid4, trad  nosnap=off\n  Containing aggregate: <N/A>\n" +
            "vol1 online raid_dp, flex  nosnap=off\n  Containing aggregate: 'aggr0'\n" +
            "===== AGGR-STATUS =====\nvoltrad online raid4, trad  raidtype=raid4\n  Volumes: voltrad\n" +
            "===== QTREE-STATUS =====\nvoltrad  unix\n===== SNAP-RESERVE-A =====\nAggregate voltrad: current snapshot reserve is 0% or 0 k-bytes.\n";

        [Fact]
        public void TraditionalVolumeTheUserDeclinesIsRefused()
        {
            // The question is a message box; a timer on this thread answers it while it waits.
            var timer = new Timer { Interval = 200 };
            // Tick runs on this thread, so it fires only while the modal box pumps messages.
            timer.Tick += (sender, e) =>
            {
                // ToList copies the forms first, because setting DialogResult closes the box and
                // can change OpenForms during enumeration.
                foreach (var box in Application.OpenForms.Cast<Form>().Where(f => f.Text == "Traditional Volume found").ToList())
                    box.DialogResult = DialogResult.No;
            };
            timer.Start();
            try
            {
                var refusal = Assert.Throws<ParsingRefusalException>(() => Parse(TraditionalVolume));
                Assert.Equal("traditional volumes not supported (voltrad != flex)", refusal.ShortMessage);
            }
            finally
            {
                // Disposed so the timer cannot fire into later tests on this thread.
                timer.Dispose();
            }
        }

        [Fact]
        public void TraditionalVolumeTheUserAcceptsIsLeftOutAndNamed()
        {
            // Passing true skips the question, so no message box opens.
            var parser = Parse(TraditionalVolume, true);

            Assert.Equal("vol1", parser.Model.Volume.Single().Name);
            Assert.Equal("aggr0", parser.Model.Aggregate.Single().Name);
            var warnings = parser.Messenger.Messages.Select(m => m.Message).ToList();
            Assert.Contains("Ignored following tradtional volumes: voltrad", warnings);
            Assert.Contains("Ignored following tradtional aggregates: voltrad", warnings);
        }

        [Fact]
        public void EmptyAsupInfoFieldsAreFilledFromSysconfigA()
        {
            // The empty serial number and hostname in asup_info are filled from SYSCONFIG-A.
            var parser = Parse("===== asup_info =====\nsystem_id:0151234509\nsys_model:FAS3140\nsys_serialno:\nhostname:\nsys_version:7.3.1\n" +
                "===== SYSCONFIG-A =====\nGaldaLor Release 7.3.1: Thu Jan  8 01:31:42 PST 2009\nSystem ID: 0151234509 (filer9)\nSystem Serial Number: 700000009 (filer9)\nModel Name: FAS3140\n");

            Assert.Equal("filer9", parser.SendingController.Name);
            Assert.Equal("700000009", parser.SendingController.ImportedSerialNumber);
        }

        [Fact]
        public void EmptyAsupInfoFieldsWithoutSysconfigAStayEmpty()
        {
            // Without SYSCONFIG-A the empty hostname stays an empty string rather than null.
            var parser = Parse(Info.Replace("hostname:filer9", "hostname:"));

            Assert.Equal("", parser.SendingController.Name);
        }

        [Fact]
        public void SysconfigAGivesTheReleaseThatFollowsTheSerialNumber()
        {
            // The release line comes after the serial number here, and the version is still read
            // from it.
            var parser = Parse("===== SYSCONFIG-A =====\nSystem ID: 0151234509 (filer9)\nSystem Serial Number: 700000009 (filer9)\n" +
                "GaldaLor Release 7.3.1: Thu Jan  8 01:31:42 PST 2009\nModel Name: FAS3140\n");

            Assert.Equal("7.3.1", parser.SendingController.StorageSystemRow.ImportedOperatingSystemVersion);
        }

        [Fact]
        public void DisksOfAnyVendorAreReadFromSysconfigA()
        {
            // The vendor is taken from the SYSCONFIG-A drive line, matched to the SYSCONFIG-D
            // device through the serial in brackets.
            var parser = Parse(Info + "===== SYSCONFIG-D =====\nDevice          HA    SHELF BAY CHAN    Disk Vital Product Information\n" +
                "----------      --------------- -----   ------------------------------\n0a.16           0a    1   0     FC:A    3LM0A001\n" +
                "===== SYSCONFIG-A =====\nSystem ID: 0151234509 (filer9)\nslot 0: FC Host Adapter 0a (Dual-channel)\n  16 : TOSHIBA  X279_S15K5288F15 NA02 272.0GB 520B/sect (3LM0A001)\n");

            Assert.Equal("TOSHIBA", parser.Model.DiskDrive.Single().ImportedVendor);
        }

        [Fact]
        public void CardsOfAnUncataloguedVersionAreMatchedAgainstTheNearestLowerOne()
        {
            // 7.3.2 has no card catalogue, so the parser matches against 7.3.1 and records a
            // warning saying so.
            var parser = Parse(Info.Replace("7.3.1", "7.3.2") + "===== SYSCONFIG-HARDWARE-IDS =====\nFAS3140 1 1 0x1077 0x2532 0x0243\n");

            Assert.Equal("X1002A", parser.Model.Card.Single().PartNumberMask);
            Assert.Contains(parser.Messenger.Messages, m => m.Message == "Parser had to match Model against 7.3.1 instead of 7.3.2 for PCI Card data.");
        }

        [Fact]
        public void SanityCheckRefusesAsupsOfTwoSystemsAndVolumesWithoutAggregate()
        {
            var twoSystems = new AsupParser();
            twoSystems.Parse(Sample("filer1"));
            // The second ASUP describes a different system from filer1's, which the sanity check
            // refuses below.
            twoSystems.Parse(Asup("filer9", Info));
            // vol7 appears only in QTREE-STATUS, so the parser creates no aggregate for it and the
            // check fails.
            var strayVolume = Parse(Info + "===== QTREE-STATUS =====\nvol7  unix\n");

            Assert.Throws<ParsingFailureException>(() => new SanityChecksAsupParsingResults(twoSystems).Check());
            var failure = Assert.Throws<ParsingFailureException>(() => new SanityChecksAsupParsingResults(strayVolume).Check());
            Assert.Equal("volume vol7 has no containing aggregate", failure.ShortMessage);
        }
    }
}
