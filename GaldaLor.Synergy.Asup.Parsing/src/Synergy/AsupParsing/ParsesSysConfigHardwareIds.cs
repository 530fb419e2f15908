/*
 * Records which expansion card sits in which slot of the sending controller by matching each
 * line's vendor, device and sub ids against the card catalog. On the first matching line, a
 * platform model is chosen by model name and clustered state and bound to the imported OS version.
 * If that version is not listed, the nearest lower version is used, then the nearest higher one.
 * The result is cached, and if none is found every later line is skipped. One catalog hit gives
 * the part number mask directly; several are narrowed by the platform's slot preferences and then
 * by OS id, and a resolved mask becomes a new card row.
 */
using System;
using System.Text.RegularExpressions;
using System.Collections.Generic;
using com.galdalor.pelnevan.synergy.ModelPortability;
using System.Data;
using com.galdalor.Synergy.DataManagerProxy;
using System.Linq;
using com.galdalor.pelnevan.synergy.dbapi20.DM;

namespace Synergy.AsupParsing
{
    public class ParsesSysConfigHardwareIds : ParsesAsupSections
    {
        private BoundPlatformOSRow cachedboundPlatform;
        /// <summary>
        /// Starts true and turns false after one failed lookup, so the search is done once per
        /// section rather than once per line.
        /// </summary>
        private bool foundBoundPlatform = true;

        public ParsesSysConfigHardwareIds(AsupParser parser, string sysconfigHardwareIds) : base(parser, sysconfigHardwareIds)
        {
            this.NextLineHandler = HandleAllLines;
        }

        internal void HandleAllLines(string line)
        {
            if (line == null) { return; }

            var match = Expressions.SysConfigHardwareIds.SysConfigHardwareIdsMatcher.Match(line);
            if (!match.Success) { return; }

            string slot = match.Groups["slot"].ToString().Trim();
            string vendorNum = match.Groups["vendor_number"].ToString().Trim();
            string deviceNum = match.Groups["device_number"].ToString().Trim();
            string subNum = match.Groups["sub_number"].ToString().Trim();
            PreCacheDMBoundPlatformOS();
            if (!foundBoundPlatform) { return; }
            // Convert.ToInt32 throws when the slot text is not a number.
            LookForCardRowDetail(cachedboundPlatform, Convert.ToInt32(slot), vendorNum, deviceNum, subNum);
        }

        private void PreCacheDMBoundPlatformOS()
        {
            if (foundBoundPlatform && cachedboundPlatform == null)
            {
                BoundPlatformOSRow boundPlatform = GetDMBoundPlatformOS();

                if (boundPlatform == null)
                {
                    foundBoundPlatform = false;
                    return;
                }
                cachedboundPlatform = boundPlatform;
            }
        }

        private void LookForCardRowDetail(BoundPlatformOSRow boundPlatform, int slot, string vendorNum, string deviceNum, string subNum)
        {
            var matchedRows = GetMatchingDMCardRows(vendorNum, deviceNum, subNum);
            string partNumberMask = string.Empty;

            // A single catalog row is used as is, with no slot or OS check. Zero or several rows
            // go to the slot preference filter, where zero rows give an empty list and so an empty
            // mask.
            if (matchedRows.Count() == 1)
            {
                partNumberMask = matchedRows.Single().PartNumberMask;
            }
            else
            {
                partNumberMask = this.GetMatchedPartNumberMaskByPlatformAndSlot(boundPlatform, matchedRows, slot.ToString());
            }

            // An empty mask means the card could not be pinned down, and no row is added.
            if (string.IsNullOrEmpty(partNumberMask)) { return; }

            this.InsertCardRow(slot, partNumberMask);
        }

        private void InsertCardRow(int slot, string partNumberMask)
        {
            var newCardRow = PortableModel.Card.NewCardRow();
            newCardRow.ControllerId = this.SendingController.ControllerId;
            newCardRow.Slot = slot;
            newCardRow.PartNumberMask = partNumberMask;
            PortableModel.Card.AddCardRow(newCardRow);
        }

        /// <summary>
        /// Pairs a catalog card's mask and card type with the OS id of one slot preference row that
        /// allows the slot.
        /// </summary>
        private class CardRowDetail
        {
            public string PartNumberMask { get; set; }
            public int OSId { get; set; }
            public string SDSCardType { get; set; }
        }

        private string GetMatchedPartNumberMaskByPlatformAndSlot(BoundPlatformOSRow boundPlatform, CardRow[] cardRows, string slot)
        {
            IList<CardRowDetail> detailsList = new List<CardRowDetail>();

            foreach (CardRow row in cardRows)
            {
                // Single quotes in the mask are doubled, as DataTable.Select filter syntax
                // requires inside a quoted string.
                string filterExpression = string.Format("PlatformModelId = {0} AND PartNumberMask = '{1}'", boundPlatform.PlatformModelId, (row.PartNumberMask ?? string.Empty).Replace("'", "''"));
                CardSlotPreferencesRow[] cardPrefs = PortableModel.DataManagerBasics.CardSlotPreferences.Select(filterExpression) as CardSlotPreferencesRow[];
                // A preference row counts only if the slot number, as text, is one of its
                // comma-separated entries. One card can yield several details, one for each OS id
                // whose row allows the slot.
                IEnumerable<CardRowDetail> cardDetails = cardPrefs.Where(prefRow => prefRow.OrderedSlotPreferences.Split(",".ToCharArray()).Contains(slot)).Select(prefRow => new CardRowDetail { PartNumberMask = row.PartNumberMask, SDSCardType = row.SDS_CardType, OSId = prefRow.OSId });

                foreach (CardRowDetail cardRowDetail in cardDetails)
                {
                    detailsList.Add(cardRowDetail);
                }
            }

            if (detailsList == null) { return string.Empty; }

            // A single detail decides the mask; otherwise the bound platform's OS id narrows them.
            if (detailsList.Count() == 1)
            {
                return detailsList.Single().PartNumberMask;
            }

            return GetMatchedPartNumberMaskFilteredByOSId(boundPlatform, detailsList.ToArray());
        }

        private string GetMatchedPartNumberMaskFilteredByOSId(BoundPlatformOSRow boundPlatform, CardRowDetail[] matchedPartNumberMasks)
        {
            string partNumberMask = string.Empty;
            var filteredResultByOSId = matchedPartNumberMasks.Where(card => card.OSId == boundPlatform.OSId);
            switch (filteredResultByOSId.Count())
            {
                case 0:
                    return string.Empty;
                case 1:
                    return filteredResultByOSId.Single().PartNumberMask;
                default:
                    // With several OS matches, if all share the first one's card type, the first
                    // OS match supplies the mask. If the types differ, an empty
                    // mask is returned and no card is recorded.
                    var filteredResult = filteredResultByOSId.Where(row => row.SDSCardType != filteredResultByOSId.FirstOrDefault().SDSCardType);
                    if(filteredResult.Count() == 0)
                    {
                        return filteredResultByOSId.First().PartNumberMask;
                    }
                    else
                    {
                        return partNumberMask;
                    }
            }

        }

        BoundPlatformOSRow GetDMBoundPlatformOS()
        {
            PlatformModelRow platformModelRow = FindModelInDataManagerConsideringWhetherSystemIsClustered();
            // A null result here disables card parsing for the rest of the section.
            if (platformModelRow == null || platformModelRow.VersionedSelves.Count == 0) { return null; }

            // An exact version key is used when present; only when it is missing does the
            // nearest-version search run.
            var neededVersion = SendingController.StorageSystemRow.ImportedOperatingSystemVersion;
            if (platformModelRow.VersionedSelves.ContainsKey(neededVersion))
            {
                return platformModelRow.VersionedSelves[neededVersion];
            }

            return GeDMBoundPlatformOSByOtherVersion(neededVersion, platformModelRow.VersionedSelves);
        }

        private BoundPlatformOSRow GeDMBoundPlatformOSByOtherVersion(string wantedVersion, Dictionary<string, BoundPlatformOSRow> versionSelves)
        {
            var match = Expressions.SysConfigHardwareIds.ModelVersion.Match(wantedVersion);
            if (!match.Success) { return null; }

            int major = GetIntValueFromString(match.Groups["major"].Value);
            int minor = GetIntValueFromString(match.Groups["minor"].Value);
            int build = GetIntValueFromString(match.Groups["build"].Value);
            int revision = GetIntValueFromString(match.Groups["revision"].Value);
            // A version whose minor, build and revision are all zero gets no fallback search.
            if (minor == 0 && build == 0 && revision == 0) { return null; }

            // The downward search runs first, and the upward one only if it finds nothing. Either
            // fallback adds a warning naming the version used.
            BoundPlatformOSRow lowerVersion = FindDMBoundPlatformOSByLowerVersion(versionSelves, major, minor, build, revision);
            if (lowerVersion == null)
            {
                lowerVersion = FindDMBoundPlatformOSByHigherVersion(versionSelves, major, minor, build, revision);
            }

            if (lowerVersion != null)
            {
                Messenger.AddWarning("Parser had to match Model against {0} instead of {1} for PCI Card data.", lowerVersion.Version, SendingController.StorageSystemRow.ImportedOperatingSystemVersion);
            }

            return lowerVersion;
        }

        private int GetIntValueFromString(string value)
        {
            if (!string.IsNullOrEmpty(value))
            {
                return Convert.ToInt32(value);
            }
            // -1 marks an absent version part, and GetVersion leaves such parts out of the string.
            return -1;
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
            // Counts the last present part down by one, drops it when it passes zero, and tries
            // each string; the major never changes. For example, "8.1.2" tries 8.1.2, 8.1.1,
            // 8.1.0, 8.1 and 8.0, then returns null once every part is absent.
            if (minor == -1 && build == -1 && revision == -1) { return null; }

            string newVersion = GetVersion(major, minor, build, revision);
            var result = GetModelByVersion(versionSelves, newVersion);

            if (result == null)
            {
                if (revision > -1)
                {
                    revision--;
                }
                else if (build > -1)
                {
                    build--;
                }
                else if (minor > -1)
                {
                    minor--;
                }

                result = GetModelByLowerVersion(versionSelves, versionLevel, major, minor, build, revision);
                if (result != null)
                {
                    return result;
                }
            }

            return result;
        }

        private BoundPlatformOSRow GetModelByUpperVersion(Dictionary<string, BoundPlatformOSRow> versionSelves, int versionLevel, int major, int minor, int build, int revision)
        {
            // Counts the part chosen by versionLevel up to 9, then lowers the level. For example,
            // "8.1.2" tries 8.1.2 through 8.1.9, then 8.1 and 8.2 through 8.9, and returns null
            // when the level falls to 1.
            if (minor == 9 && build == 9 && revision == 9) { return null; }

            string newVersion = GetVersion(major, minor, build, revision);
            var result = GetModelByVersion(versionSelves, newVersion);

            if (result == null)
            {
                if (revision > -1 && revision < 9 && versionLevel == 4)
                {
                    revision++;
                }
                else if (build < 9 && versionLevel == 3)
                {
                    build++;

                    // Once the revision has reached 9 and the build moves on, the revision is
                    // dropped, so the next tries are three-part versions.
                    if (revision == 9)
                    {
                        revision = -1;
                    }
                }
                else if (minor < 9 && versionLevel == 2)
                {
                    minor++;
                    // After the build count is used up at 9, the minor is kept and the build
                    // dropped. This tries the two-part form of the same minor before moving on.
                    if (build == 9)
                    {
                        minor--;
                        build = -1;
                    }
                }
                else
                {
                    versionLevel--;
                    if (versionLevel <= 1) { return null; }
                }

                result = GetModelByUpperVersion(versionSelves, versionLevel, major, minor, build, revision);
                if (result != null)
                {
                    return result;
                }
            }
            return result;
        }

        private string GetVersion(int major, int minor, int build, int revision)
        {
            // A part is written when it or the next part is present. For example, (8, 1, -1, -1)
            // gives "8.1" and (8, 1, 2, -1) gives "8.1.2".
            string version = major.ToString();
            if (minor > -1 || build > -1)
            {
                version = version + "." + minor;
            }
            if (build > -1 || revision > -1)
            {
                version = version + "." + build;
            }
            if (revision > -1)
            {
                version = version + "." + revision;
            }

            return version;
        }

        /// <summary>
        /// Gives the position of the last present part: 4 for revision, 3 for build, 2 for minor,
        /// and 0 when only the major is present.
        /// </summary>
        private int GetVersionLevel(int minor, int build, int revision)
        {
            if (revision > -1)
            {
                return 4;
            }
            else if (build > -1)
            {
                return 3;
            }
            else if (minor > -1)
            {
                return 2;
            }

            return 0;
        }

        BoundPlatformOSRow GetModelByVersion(Dictionary<string, BoundPlatformOSRow> versionSelves, string newVersion)
        {
            if (versionSelves.ContainsKey(newVersion))
            {
                return versionSelves[newVersion];
            }

            return null;
        }

        PlatformModelRow FindModelInDataManagerConsideringWhetherSystemIsClustered()
        {
            VendorRow vendorRow = PortableModel.DataManagerBasics.Vendor["GaldaLor"];
            var platformRows = vendorRow.Platforms.Values;
            // The system counts as clustered when its storage system has more than one controller
            // row; the catalog stores this as "yes" or "no".
            var systemIsSupposedToBeClustered = (SendingController.StorageSystemRow.GetControllerRows().Length > 1) ? "yes" : "no";
            // Platform names are matched by prefix against the imported model.
            var matchedPlatforms = platformRows.Where(p => p.Name.StartsWith(SendingController.StorageSystemRow.ImportedModel)
                && p.IsClustered.Equals(systemIsSupposedToBeClustered));

            // Names ending in "-EXP" are set aside, and Single throws InvalidOperationException if
            // more than one other platform remains.
            if (matchedPlatforms.Count() == 0 || matchedPlatforms.Where(m => !m.Name.EndsWith("-EXP")).Count() == 0) { return null; }

            var platformsWithoutExpSuffix = matchedPlatforms.Where(m => !m.Name.EndsWith("-EXP"));
            var matchedPlatform = platformsWithoutExpSuffix.Single();
            
            return matchedPlatform;
        }

        CardRow[] GetMatchingDMCardRows(string vendorNumber, string deviceNumber, string subNumber)
        {
            var enumerableOfCardRows = from rows in PortableModel.DataManagerBasics.Card.Rows.Cast<CardRow>() select rows;

            // Both sides go through UnHex, so hex and decimal spellings of the same id compare
            // equal, such as "0x10" and "16".
            int vnum = UnHex(vendorNumber);
            int dnum = UnHex(deviceNumber);
            int snum = UnHex(subNumber);

            IEnumerable<CardRow> cardRows = enumerableOfCardRows.Where(
                c =>
                UnHex(c.VendorNum) == vnum &&
                UnHex(c.DeviceNum) == dnum &&
                UnHex(c.SubNum) == snum
                );

            return cardRows.ToArray();
        }

        public static int UnHex(string input)
        {
            if(input.Equals("0")) 
            {
                return 0;
            }

            // Text without a "0x" or "0X" prefix is read as decimal, so a bare "1a" throws
            // FormatException. With the prefix, the rest is parsed as hex, so "0x1A" gives 26.
            if (!(input.StartsWith("0x") || input.StartsWith("0X")))
            {
                return Convert.ToInt32(input);
            }

            var hexValue = input.Substring(2).ToLower();

            return int.Parse(hexValue, System.Globalization.NumberStyles.HexNumber);
        }
    }
}
