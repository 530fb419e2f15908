/*
 * Turns each matched hardware-ID line into a Card row for the sending controller and slot, holding
 * the card's part-number mask. HandleAllLines pulls out the slot and the vendor, device and
 * subsystem numbers. It then resolves a mask from the data manager's card and card-slot tables for
 * the platform bound to the system's model and OS version. That bound platform is looked up once,
 * with the cluster flag taken from the controller count, and is kept in fields shared by all
 * lines. When a card does not resolve against it, a fresh lookup with the opposite cluster flag is
 * tried for that line. When the OS version has no exact entry, nearby versions are searched
 * downward and then upward, and a warning names the substitute.
 */
using static GaldaLor.Synergy.Asup.Parsing.Expressions.SysConfigHardwareIds;
using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;
using GaldaLor.Synergy.Model.Portability;
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesSysConfigHardwareIds : ParsesAsupSections
    {
        /// <summary>
        /// Bound platform found on the first matching line and reused for every later line; it
        /// stays null until then.
        /// </summary>
        private BoundPlatformOSRow cachedboundPlatform;
        /// <summary>
        /// Starts true, meaning the lookup has not failed yet. It is set false once the lookup
        /// returns null, and from then on every line is ignored without another lookup.
        /// </summary>
        private bool foundBoundPlatform = true;

        /// <summary>
        /// A new parser for the storage system's init_sysconfig messages.
        /// </summary>
        /// <param name="parser">The global parser instance to pass this parser.</param>
        /// <param name="sysconfigHardwareIds">The section of input to parse.</param>
        public ParsesSysConfigHardwareIds(AsupParser parser, string sysconfigHardwareIds)
            : base(parser, sysconfigHardwareIds)
        {
            NextLineHandler = HandleAllLines;
        }

        internal void HandleAllLines(string line)
        {
            // A null line is ignored.
            if (line == null) return;

            Match factsMatch = SysConfigHardwareIdsMatcher.Match(line);

            if (!factsMatch.Success) return;
            string slot = factsMatch.Groups["slot"].ToString().Trim();
            string vendor_number = factsMatch.Groups["vendor_number"].ToString().Trim();
            string device_number = factsMatch.Groups["device_number"].ToString().Trim();
            string sub_number = factsMatch.Groups["sub_number"].ToString().Trim();
            // A vendor field containing a colon means the line produces no card.
            if (vendor_number.Contains(":")) return;

            // More than one controller row on the storage system counts as a cluster, which
            // selects the platform model variant used for the cached lookup.
            bool isCluster = SendingController.StorageSystemRow.GetControllerRows().Length > 1;
            // Only the first matching line does the lookup; later calls return at once because
            // either the cache or the failure flag is already set.
            PreCacheDMBoundPlatformOS(isCluster);

            if (!foundBoundPlatform) return;

            // The slot must be a decimal integer, because Convert.ToInt32 throws FormatException
            // on anything else.
            string matchedPartNumberMask = LookForCardRowDetail(cachedboundPlatform, Convert.ToInt32(slot), vendor_number, device_number, sub_number);
            InsertCardRowIfPartNumberMaskIsNotNull(Convert.ToInt32(slot), matchedPartNumberMask);

            // The card is unknown to the cached platform, so the platform for the opposite cluster
            // setting is fetched again for this line and searched the same way. That lookup is not
            // cached, so any version-substitution warning can repeat per line. If no such platform
            // exists, the line adds nothing.
            if (String.IsNullOrEmpty(matchedPartNumberMask))
            {
                BoundPlatformOSRow boundPlatform = GetDMBoundPlatformOS(!isCluster);
                if (boundPlatform == null) return;
                matchedPartNumberMask = LookForCardRowDetail(boundPlatform, Convert.ToInt32(slot), vendor_number, device_number, sub_number);
                InsertCardRowIfPartNumberMaskIsNotNull(Convert.ToInt32(slot), matchedPartNumberMask);
            }
        }

        private void PreCacheDMBoundPlatformOS(bool cluster)
        {
            if (foundBoundPlatform == false || cachedboundPlatform != null) return;

            var boundPlatform = GetDMBoundPlatformOS(cluster);
            if (boundPlatform == null)
            {
                foundBoundPlatform = false;
                return;
            }
            cachedboundPlatform = boundPlatform;
        }

        /// <summary>
        /// When exactly one card row matches the three IDs, its mask is used whatever the platform
        /// or slot. With zero or several matches, the platform and slot decide; zero matches flow
        /// through as an empty array and end as an empty string, which means no card.
        /// </summary>
        private string LookForCardRowDetail(BoundPlatformOSRow boundPlatform, int slot, string vendorNum, string deviceNum, string subNum)
        {
            SysConfigCardRow[] matchedCardRows = GetMatchingDMCardRows(vendorNum, deviceNum, subNum);
            string partNumberMask = string.Empty;
            if (matchedCardRows.Count() == 1)
            {
                partNumberMask = matchedCardRows.Single().PartNumberMask;
            }
            else
            {
                partNumberMask = GetMatchedPartNumberMaskByPlatformAndSlot(boundPlatform, matchedCardRows, slot.ToString());
            }

            if (string.IsNullOrEmpty(partNumberMask)) return string.Empty;

            return partNumberMask;
        }

        private void InsertCardRowIfPartNumberMaskIsNotNull(int slot, string partNumberMask)
        {
            // A null or empty mask adds nothing, which is how unresolved cards are dropped.
            if (!string.IsNullOrEmpty(partNumberMask))
            {
                PortableModel.CardRow addingCardRow = PortableModel.Card.NewCardRow();
                addingCardRow.ControllerId = SendingController.ControllerId;
                addingCardRow.Slot = slot;
                addingCardRow.PartNumberMask = partNumberMask;

                PortableModel.Card.AddCardRow(addingCardRow);
            }
        }

        /// <summary>
        /// For each candidate card, keeps the card-slot rows for the bound platform model and that
        /// card's mask whose comma-separated OrderedSlotPreferences contain the slot as an exact
        /// token. For example, slot "1" matches "3,1,2" but not "10,11". Each hit becomes a
        /// CardRowDetail carrying the OS id of its card-slot row. A single hit returns its mask;
        /// zero or several hits go to the OS-id filter.
        /// </summary>
        private string GetMatchedPartNumberMaskByPlatformAndSlot(BoundPlatformOSRow boundPlatform, SysConfigCardRow[] cardRows, string slot)
        {
            List<CardRowDetail> results = new List<CardRowDetail>();
            foreach (var row in cardRows)
            {
                // DataTable.Select filter expression: the model id is inserted as a number and the
                // mask as a quoted string literal.
                string filterCriteria = string.Format("PlatformModelId = {0} AND PartNumberMask = '{1}'", boundPlatform.PlatformModelId, row.PartNumberMask);
                SysConfigCardSlotRow[] cardSlotRows = PortableModel.DataManagerBasics.SysConfigCardSlot.Select(filterCriteria) as SysConfigCardSlotRow[];
                var matchedCardSlots = cardSlotRows.Where(prefRow => prefRow.OrderedSlotPreferences.Split(",".ToCharArray()).Contains(slot));
                IEnumerable<CardRowDetail> filteredCardSlots = matchedCardSlots.Select(prefRow => new CardRowDetail() { PartNumberMask = row.PartNumberMask, SDSCardType = row.SDS_CardType, OSId = prefRow.OSId });
                foreach (CardRowDetail detail in filteredCardSlots)
                {
                    results.Add(detail);
                }
            }
            if (results == null) return string.Empty;

            int count = results.Count();
            if (count == 1)
            {
                return (from r in results select r.PartNumberMask).SingleOrDefault();
            }

            return GetMatchedPartNumberMaskFilteredByOSId(boundPlatform, results.ToArray());
        }

        //If Model Number appears multiple times in SysConfigCardSlot table and we are already filtered by platformModelId and Slot we will prefer matching Model Number/OSId.
        private string GetMatchedPartNumberMaskFilteredByOSId(BoundPlatformOSRow boundPlatform, CardRowDetail[] matchedPartNumberMasks)
        {
            string partNumberMask = string.Empty;
            // Keeps only the details whose OSId equals the bound platform's OS id. None gives an
            // empty result; exactly one gives its mask.
            var filteredResultByOSId = matchedPartNumberMasks.Where(card => card.OSId == boundPlatform.OSId);
            switch (filteredResultByOSId.Count())
            {
                case 0:
                    return string.Empty;
                case 1:
                    return filteredResultByOSId.Single().PartNumberMask;
                default:
                    // Several details share this OS. If their SDS card types differ,
                    // partNumberMask stays empty, so no card row is recorded for the slot.
                    var anotherSDSCardType = from row in filteredResultByOSId where row.SDSCardType != filteredResultByOSId.FirstOrDefault().SDSCardType select row;
                    if (anotherSDSCardType.Count() == 0)
                        return filteredResultByOSId.FirstOrDefault().PartNumberMask;

                    return partNumberMask;
            }
        }

        /// <summary>
        /// Finds the platform model from the imported model name, the cluster flag and whether an
        /// I/O expansion module is present. A null model, or one with no versioned rows, gives
        /// null. An exact OS-version key wins; otherwise a neighbouring version is searched.
        /// </summary>
        private BoundPlatformOSRow GetDMBoundPlatformOS(bool cluster)
        {
            PlatformModelRow boundPlatformModelRow = LazyDataManagerLoader.DataManager.PlatformModel.FindModelConsideringWhetherSystemIsClustered(SendingController.StorageSystemRow.ImportedModel, cluster, SendingController.StorageSystemRow.HasIOExpansionModule);

            if (boundPlatformModelRow == null || boundPlatformModelRow.VersionedSelves.Count == 0)
                return null;

            string osVersion = SendingController.StorageSystemRow.ImportedOperatingSystemVersion;

            if (boundPlatformModelRow.VersionedSelves.ContainsKey(osVersion))
                return boundPlatformModelRow.VersionedSelves[osVersion];

            return GeDMBoundPlatformOSByOtherVersion(osVersion, boundPlatformModelRow.VersionedSelves);
        }

        private BoundPlatformOSRow GeDMBoundPlatformOSByOtherVersion(string wantedVersion, Dictionary<string, BoundPlatformOSRow> versionSelves)
        {
            // ModelVersion splits the wanted version into major, minor, build and revision, and
            // missing parts become -1. A version that does not match, or whose minor, build and
            // revision are all 0, gets no substitute.
            var match = ModelVersion.Match(wantedVersion);

            if (!match.Success) return null;

            int major = GetIntValueFromString(match.Groups["major"].Value);
            int minor = GetIntValueFromString(match.Groups["minor"].Value);
            int build = GetIntValueFromString(match.Groups["build"].Value);
            int revision = GetIntValueFromString(match.Groups["revision"].Value);

            if (minor == 0 && build == 0 && revision == 0) return null;

            // The downward search runs first, so a lower version found by it is chosen over any
            // higher one.
            var boundPlatform = FindDMBoundPlatformOSByLowerVersion(versionSelves, major, minor, build, revision);

            if (boundPlatform == null)
            {
                boundPlatform = FindDMBoundPlatformOSByHigherVersion(versionSelves, major, minor, build, revision);
            }


            if (boundPlatform != null)
            {
                Messenger.AddWarning("Parser had to match Model against {0} instead of {1} for PCI Card data.", boundPlatform.Version, SendingController.StorageSystemRow.ImportedOperatingSystemVersion);
            }

            return boundPlatform;
        }

        private int GetIntValueFromString(string value)
        {
            // An empty group means the component is absent. It maps to -1, the sentinel the
            // version searches treat as "not present".
            return !string.IsNullOrEmpty(value) ? Convert.ToInt32(value) : -1;
        }

        private BoundPlatformOSRow FindDMBoundPlatformOSByLowerVersion(Dictionary<string, BoundPlatformOSRow> versionSelves, int major, int minor, int build, int revision)
        {
            int versionLevel = GetVersionLevel(minor, build, revision);
            return GetModelByLowerVersion(versionSelves, versionLevel, major, minor, build, revision);
        }

        private BoundPlatformOSRow FindDMBoundPlatformOSByHigherVersion(Dictionary<string, BoundPlatformOSRow> versionSelves, int major, int minor, int build, int revision)
        {
            int versionLevel = GetVersionLevel(minor, build, revision);
            return GetModelByUpperVersion(versionSelves, versionLevel, major, minor, build, revision);
        }

        private BoundPlatformOSRow GetModelByLowerVersion(Dictionary<string, BoundPlatformOSRow> versionSelves, int versionLevel, int major, int minor, int build, int revision)
        {
            if ((minor) == -1 && build == -1 && revision == -1) return null;

            string newVersion = GetVersion(major, minor, build, revision);
            BoundPlatformOSRow model = GetModelByVersion(versionSelves, newVersion);

            if (model == null)
            {
                if (revision > -1)
                    revision--;
                else if (build > -1)
                    build--;
                else if (minor > -1)
                    minor--;

                model = GetModelByLowerVersion(versionSelves, versionLevel, major, minor, build, revision);

                if (model != null) return model;
            }

            return model;
        }

        private BoundPlatformOSRow GetModelByUpperVersion(Dictionary<string, BoundPlatformOSRow> versionSelves, int versionLevel, int major, int minor, int build, int revision)
        {
            //Reached maximum limit for changing version values
            if (minor == 9 && build == 9 && revision == 9) return null;

            string newVersion = GetVersion(major, minor, build, revision);
            BoundPlatformOSRow model = GetModelByVersion(versionSelves, newVersion);

            if (model == null)
            {
                if (revision > -1 && revision < 9 && versionLevel == 4)
                {
                    revision++;
                }
                else if (build < 9 && versionLevel == 3)
                {
                    build++;

                    if (revision == 9) revision = -1;
                }
                else if (minor < 9 && versionLevel == 2)
                {
                    minor++;

                    if (build == 9)
                    {
                        minor--;
                        build = -1;
                    }

                }
                else
                {
                    versionLevel--;
                    if (versionLevel <= 1) return null;
                }

                model = GetModelByUpperVersion(versionSelves, versionLevel, major, minor, build, revision);

                if (model != null) return model;
            }

            return model;
        }

        private string GetVersion(int major, int minor, int build, int revision)
        {
            // Builds the dictionary key and omits trailing absent components. Example: (8,1,2,-1)
            // gives "8.1.2" and (8,1,-1,-1) gives "8.1".
            string version = null;

            version = major.ToString();


            if (minor > -1 || build > -1)
            {
                version = version + "." + minor.ToString();
            }

            if (build > -1 || revision > -1)
            {
                version = version + "." + build.ToString();
            }

            if (revision > -1)
            {
                version = version + "." + revision.ToString();
            }

            return version;
        }

        private int GetVersionLevel(int minor, int build, int revision)
        {
            // Returns 4 when a revision is present, 3 for a build, 2 for a minor, and 0 when only
            // the major part exists.
            if (revision > -1) return 4;
            if (build > -1) return 3;
            if (minor > -1) return 2;
            return 0;
        }

        private BoundPlatformOSRow GetModelByVersion(Dictionary<string, BoundPlatformOSRow> versionSelves, string newVersion)
        {
            return versionSelves.ContainsKey(newVersion) ? versionSelves[newVersion] : null;
        }

        /// <summary>
        /// Gets all DM CardRows that match these three numbers.
        /// </summary>
        /// <param name="vendorNumber"></param>
        /// <param name="deviceNumber"></param>
        /// <param name="subNumber"></param>
        /// <returns></returns>
        private SysConfigCardRow[] GetMatchingDMCardRows(string vendorNumber, string deviceNumber, string subNumber)
        {
            // Scans every SysConfigCard row for each hardware line. IDs are compared as numbers
            // after UnHex, so "0x1077" in the table equals "4215" on the line.
            IEnumerable<SysConfigCardRow> cardRows = PortableModel.DataManagerBasics.SysConfigCard.Rows.Cast<SysConfigCardRow>();
            int vnum = UnHex(vendorNumber), dnum = UnHex(deviceNumber), snum = UnHex(subNumber);
            var matches = cardRows.Where(c => UnHex(c.VendorNum) == vnum && UnHex(c.DeviceNum) == dnum && UnHex(c.SubNum) == snum);

            return matches.ToArray();
        }

        /// <summary>
        /// UnHex - Convert a string number representation that may or may not start with 0x to its real value in the specified base notation.
        /// </summary>
        /// <param name="input">- Input string, for example it might be "9090"</param>
        /// <returns>
        /// The real value of the string passed as input. 
        /// Examples: input => output
        /// "0" => 0
        /// "1110" => 1110
        /// "0x1110" => 4368
        /// "0X5550" => 21840
        /// </returns>
        public static int UnHex(string input)
        {
            if (input.Equals("0")) return 0;

            // Input without a prefix is read as decimal, so hex digits a to f without 0x make
            // Convert.ToInt32 throw FormatException.
            if (!input.StartsWith("0x") && !input.StartsWith("0X"))
                return System.Convert.ToInt32(input);

            string hexDigits = input.Substring(2).ToLower();
            return Int32.Parse(hexDigits, System.Globalization.NumberStyles.HexNumber);
        }
        /// <summary>
        /// A private class to hold card row details for all OSes
        /// </summary>
        private class CardRowDetail
        {
            /// <summary>
            /// One candidate from the slot search: the card's mask and SDS card type, paired with
            /// the OS id of the card-slot row that matched.
            /// </summary>
            public string PartNumberMask { get; set; }

            public Int32 OSId { get; set; }

            public string SDSCardType { get; set; }
        }
    }
}
