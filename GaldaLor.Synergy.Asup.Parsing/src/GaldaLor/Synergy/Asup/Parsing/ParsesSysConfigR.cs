/*
 * Walks the section through a chain of handlers by reassigning NextLineHandler: aggregate headers,
 * then plex headers, then RAID group and disk lines. An aggregate header sets the current
 * aggregate id for the sending controller, and a plex header sets the plex number. RAID group
 * lines create RaidGroup rows under those values, and disk lines update the matching DiskDrive
 * rows with role, speed, capacities, RAID group and owner. Lines that match neither fall back to
 * aggregate and then plex detection, so a new header switches state. The current values live in
 * fields and carry from line to line, so each disk belongs to the most recent headers.
 */
using static GaldaLor.Synergy.Asup.Parsing.Expressions.SysConfigR;
using GaldaLor.Synergy.Model.Portability;
using GaldaLor.Synergy.Asup.Parsing;
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Text.RegularExpressions;
using System.Linq;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesSysConfigR : ParsesAsupSections

    {
        /// <summary>
        /// Maps device names to DiskDrive rows for the sending controller. It is built on the first
        /// disk line, so DiskDrive rows added afterwards are not found.
        /// </summary>
        Dictionary<string, PortableModel.DiskDriveRow> driveCache;

        /// <summary>
        /// Current aggregate id; 0 when the last aggregate is not owned by the sending controller.
        /// </summary>
        private int aggregateId;
        private int plexNumber;
        /// <summary>
        /// RAID group that following disk lines join; 0 means they join none.
        /// </summary>
        private int raidGroupId;
        /// <summary>
        /// These fields hold the last disk line's values until SetColumnsValueOfDiskDriveRow copies
        /// them into the row.
        /// </summary>
        private string device;
        private string role;
        private decimal importedRightSizedCapacityKiB;
        private decimal importedPhysicalCapacityKiB;
        private decimal driveSpeed;

        /// <summary>
        /// A new parser for the storage system's sysconfig messages.
        /// </summary>
        /// <param name="parser">The global parser instance to pass this parser.</param>
        /// <param name="sysConfigR">The section of input to parse.</param>
        public ParsesSysConfigR(AsupParser parser, string sysConfigR)
            : base(parser, sysConfigR)
        {
            NextLineHandler = LookForAggregateDetails;
        }

        private void LookForAggregateDetails(string line)
        {
            if (line == null) return;
            ExtractAggregateDetail(line);
        }

        private void LookForPlexDetails(string line)
        {
            if (line == null) return;
            ExtractPlexDetail(line);
        }

        private void LookForRaidGroupDetails(string line)
        {
            if (line == null) return;
            ExtractRaidGroupAndDiskDetail(line);
        }

        private void ExtractAggregateDetail(string line)
        {
            Match matchedAggregate = AggregateMatcher.Match(line);
            if (!matchedAggregate.Success)
            {
                // A line that is not an aggregate header is tried as a plex header, so plex
                // headers are also accepted while an aggregate header is expected.
                ExtractPlexDetail(line);
                return;
            }

            string aggregateName = matchedAggregate.Groups["aggr_name"].Value.Trim();
            string status = matchedAggregate.Groups["status"].Value.Trim();
            CheckAggregateStatusForFailed(aggregateName, status);
            GetAggregateRowAndAssignAggregateID(aggregateName);
            NextLineHandler = LookForPlexDetails;
        }

        private void CheckAggregateStatusForFailed(string name, string status)
        {
            // The status is lowercased, split on commas and each token trimmed. A token exactly equal
            // to "failed" or "partial" throws a failure exception; for example, "online,failed"
            // gives the tokens "online" and "failed".
            string[] keywords = status.ToLower().Split(",".ToCharArray()).Select(k => k.Trim()).ToArray();
            if (keywords.Contains("failed") || keywords.Contains("partial"))
            {
                throw Messenger.MakeFailureException("Failed/Partial aggregate found: {0}", name);
            }
        }

        private void GetAggregateRowAndAssignAggregateID(string aggregateName)
        {
            // Reset to 0 first so that an unowned aggregate does not inherit the previous
            // aggregate's id.
            aggregateId = 0;

            var ourAggregateRow = Parser.Model.Aggregate.FindAggregateOwnedByController(aggregateName, SendingController.ControllerId);
            
            if (ourAggregateRow != null)
            {
                aggregateId = ourAggregateRow.AggregateId;
            }
        }

        private void ExtractPlexDetail(string line)
        {
            Match matchedPlex = PlexMatcher.Match(line);
            if (!matchedPlex.Success)
            {
                return;
            }

            // A plex header without a number keeps the previous plexNumber.
            if (!string.IsNullOrEmpty(matchedPlex.Groups["plex_number"].Value.Trim()))
            {
                plexNumber = Convert.ToInt32(matchedPlex.Groups["plex_number"].Value.Trim());
            }

            NextLineHandler = LookForRaidGroupDetails;
        }

        private void ExtractRaidGroupAndDiskDetail(string line)
        {
            Match matchedRaidGroup = RaidGroupMatcher.Match(line);
            Match matchedDisk = DiskMatcher.Match(line);

            // Both patterns are evaluated, and a line matching both is treated as a RAID group.
            if (matchedRaidGroup.Success)
            {
                // An empty group number leaves raidGroupId from the previous group in place.
                if (!string.IsNullOrEmpty(matchedRaidGroup.Groups["rg_number"].Value.Trim()))
                {
                    int raidGroupNumber = Convert.ToInt32(matchedRaidGroup.Groups["rg_number"].Value.Trim());

                    CreateRaidGroupRowIfNotExist(raidGroupNumber);
                }
            }
            else if (matchedDisk.Success)
            {
                device = matchedDisk.Groups["deviceName"].Value.Trim();

                role = matchedDisk.Groups["role"].Value.Trim();
                
                // A value of 15000 rpm is later stored as 15, because
                // SetColumnsValueOfDiskDriveRow divides it by 1000.
                driveSpeed = ConvertStringToDecimal(matchedDisk.Groups["rpm"].Value.Trim());

                // Block counts are halved to give KiB; for example, 1,000,000 used blocks become
                // 500,000 KiB.
                importedRightSizedCapacityKiB = (ConvertStringToDecimal(matchedDisk.Groups["used_blks"].Value.Trim()) / 2);

                importedPhysicalCapacityKiB = (ConvertStringToDecimal(matchedDisk.Groups["phys_blks"].Value.Trim()) / 2);
                
                SetColumnsValueOfDiskDriveRow();
            }
            else
            {
                // Any other line is checked for a virtual switch and then fed back to aggregate
                // detection, which also tries plex detection.
                CheckLineForVirtualSwitchAndRefuseParsingIfSo(line);
                LookForAggregateDetails(line);
            }
        }

        /// <summary>
        /// Empty or unparseable text gives 0 instead of throwing, so a missing rpm or block count
        /// is recorded as 0. Parsing follows the current culture.
        /// </summary>
        private decimal ConvertStringToDecimal(string value)
        {
            try
            {
                return decimal.Parse(value);
            }
            catch (Exception)
            {
                return 0;
            }
        }

        private void CreateRaidGroupRowIfNotExist(int raidGroupNumber)
        {
            // Under an unowned aggregate no RaidGroup row is made and raidGroupId becomes 0, so
            // its disks get no group.
            if (aggregateId == 0)
            {
                raidGroupId = 0;
                return;
            }

            // Reuses an existing row with the same aggregate, current plex and group number, so a
            // repeated header adds no duplicate. Otherwise a row is added, and its RaidGroupId is
            // taken in either case.
            var raidGroupRow = FindRaidGroupOnOurController(aggregateId, raidGroupNumber);

            if (raidGroupRow == null)
            {
                raidGroupRow = PortableModel.RaidGroup.NewRaidGroupRow();
                raidGroupRow.AggregateId = aggregateId;
                raidGroupRow.PlexNumber = plexNumber;
                raidGroupRow.RaidGroupNumber = raidGroupNumber;

                PortableModel.RaidGroup.AddRaidGroupRow(raidGroupRow);
            }

            raidGroupId = raidGroupRow.RaidGroupId;
        }

        private PortableModel.RaidGroupRow FindRaidGroupOnOurController(int aggregateId, int raidGroupNumber)
        {
            var parsedRaidGroupCollection = PortableModel.RaidGroup.Cast<PortableModel.RaidGroupRow>();
            return parsedRaidGroupCollection.Where(rg => (rg.AggregateId.Equals(aggregateId) && rg.PlexNumber.Equals(plexNumber))).Where(rg => rg.RaidGroupNumber.Equals(raidGroupNumber)).FirstOrDefault();
        }

        private void SetColumnsValueOfDiskDriveRow()
        {
            // Partner and failed disks are skipped entirely.
            if (role != "partner" && role != "failed")
            {
                PortableModel.DiskDriveRow diskDriveRow = FindDiskDriveForDevice(device);

                if (diskDriveRow == null)
                {
                    throw Messenger.MakeFailureException("SYSCONFIG-R mentions unknown device {0}", device);
                }

                // The first group assignment sticks: spares, and disks that already have a group,
                // keep what they have.
                if (raidGroupId != 0 && role != "spare" && diskDriveRow.IsRaidGroupIdNull())
                {
                    diskDriveRow.RaidGroupId = raidGroupId;
                }

                diskDriveRow.Role = role;
                diskDriveRow.ImportedDriveSpeed = driveSpeed / 1000;
                diskDriveRow.ImportedRightSizedCapacity_KiB = importedRightSizedCapacityKiB;
                diskDriveRow.ImportedPhysicalCapacity_KiB = importedPhysicalCapacityKiB;

                // The owner is set only when empty, so an owner recorded earlier is kept.
                if (diskDriveRow.IsOwningControllerIdNull())
                {
                    diskDriveRow.OwningControllerId = SendingController.ControllerId;
                }
            }
        }

        private PortableModel.DiskDriveRow FindDiskDriveForDevice(string device)
        {
            InitializeDriveCacheIfRequired();

            if (driveCache.ContainsKey(device))
            {
                return driveCache[device];
            }

            return null;
        }

        private void InitializeDriveCacheIfRequired()
        {
            if (driveCache != null) return;

            driveCache = new Dictionary<string, PortableModel.DiskDriveRow>();

            foreach (PortableModel.DiskDriveRow row in PortableModel.DiskDrive.Rows)
            {
                foreach (string deviceName in row.GetDevicesForController(SendingController))
                {
                    // If two rows list the same device name, the later row overwrites the earlier
                    // one.
                    driveCache[deviceName] = row;
                }
            }
        }

        private void CheckLineForVirtualSwitchAndRefuseParsingIfSo(string line)
        {
            if (line.Contains("Virtual Switch"))
            {
                // This throws a refusal rather than a failure.
                throw Messenger.MakeRefusalException("Virtual Switches not supported");
            }
        }
    }
}
