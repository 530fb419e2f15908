/*
 * Links disk drive rows already in the portable model to the channel and device number shown in
 * the section, and fills in each drive's vendor and model id. Lines are skipped until a host
 * adapter channel line is found (one in slot 0 is also recorded as an onboard port of the controller).
 * Disk lines are then matched under that channel until a line
 * starting with "Shelf" or "slot" hands control back to the channel search. A disk line that fails
 * alone is retried joined to the line before it, to cope with wrapped output. Drives are found by
 * serial number through a map built once, and an unknown serial stops parsing with a failure
 * exception.
 */
using System;
using System.Text.RegularExpressions;
using System.Collections.Generic;
using static GaldaLor.Synergy.Model.Portability.PortableModel;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesSysConfigA : ParsesAsupSections
    {
        /// <summary>
        /// Last line seen in the disk state, kept so the next line can be tried as its
        /// continuation.
        /// </summary>
        string previousLine;
        /// <summary>
        /// Comes from the latest channel line and prefixes every device id registered until a
        /// header line resets it.
        /// </summary>
        string currentChannel;
        Dictionary<string, DiskDriveRow> drivesBySerial;

        public ParsesSysConfigA(AsupParser parser, string sysConfigA) : base(parser, sysConfigA)
        {
            this.NextLineHandler = LookForHostAdapterChannel;
        }

        void LookForHostAdapterChannel(string line)
        {
            if (line == null) { return; }

            var match = Expressions.SysConfigA.HostAdapterChannel.Match(line);
            if (match.Success)
            {
                currentChannel = match.Groups["channel"].Value;
                if (match.Groups["slot"].Value == "0")
                {
                    this.SendingController.AddOnBoardPortsInformation(currentChannel, match.Groups["adapter_type"].Value.Trim());
                }
                this.NextLineHandler = LookForDiskDetails;
            }
        }

        void LookForDiskDetails(string line)
        {
            if (line == null)
            {
                return;
            }

            // A line is tried alone first, then joined with the previous line. Only when both fail
            // is it checked as a column header.
            if (!LineMatchedAndWasProcessed(line) &&
                !TryPrependingPreviousLineToWorkAroundLineWrap(line))
            {
                var trimmedLine = line.Trim();
                var words = trimmedLine.Split(" \t".ToCharArray());
                var lineContainsProbableColumnHeader = words.Length > 0 &&
                    (words[0].Equals("Shelf") ||
                    words[0].Equals("slot"));

                if (lineContainsProbableColumnHeader)
                {
                    // A header ends the current channel's block. The same line is passed straight
                    // to the channel search, so it still counts if it also names a channel.
                    currentChannel = null;
                    this.NextLineHandler = LookForHostAdapterChannel;
                    LookForHostAdapterChannel(line);
                    return;
                }
            }

            // Stored even after a successful match, so a line matched alone can still start a
            // joined pair with the next one.
            this.previousLine = line;
        }

        bool TryPrependingPreviousLineToWorkAroundLineWrap(string line)
        {
            if (!string.IsNullOrEmpty(this.previousLine))
            {
                var possibleOuput = previousLine + " " + line;
                return LineMatchedAndWasProcessed(possibleOuput);
            }

            return false;
        }

        bool LineMatchedAndWasProcessed(string line)
        {
            var match = Expressions.SysConfigA.LookForDiskDetails.Match(line);

            if (match.Success)
            {
                ProcessTheMatch(match);
            }

            return match.Success;
        }

        void ProcessTheMatch(Match match)
        {
            Func<string, string> value = (group => match.Groups[group].Value.Trim());
            // Spaces are stripped so a serial printed with gaps matches the key built from the
            // model. A serial reading "Failed" is skipped with no error.
            var serialNumber = value("serial").Replace(" ", string.Empty);
            if (serialNumber.Equals("Failed"))
            {
                return;
            }

            var diskDriveRow = FindDiskDriveRowBySerialAndFailIfNotFound(serialNumber);
            diskDriveRow.ImportedModelIdentifier = value("model_identifier");
            diskDriveRow.ImportedVendor = value("vendor");
            DeriveAndRegisterDeviceIdForDrive(diskDriveRow, value("device_number"));
        }

        void DeriveAndRegisterDeviceIdForDrive(DiskDriveRow diskDriveRow, string deviceNumber)
        {
            // For example, channel "2" and device number "16" give the id "2.16".
            var deviceId = string.Format("{0}.{1}", currentChannel, deviceNumber);
            diskDriveRow.RegisterDeviceForController(this.SendingController, deviceId);
        }

        DiskDriveRow FindDiskDriveRowBySerialAndFailIfNotFound(string serialNumber)
        {
            // An empty serial is refused before any lookup.
            if (serialNumber.Length == 0)
            {
                throw new ArgumentOutOfRangeException("serialNumber");
            }

            var driveRowForFoundSerial = FindDiskDriveForSerialNumber(serialNumber);
            if (driveRowForFoundSerial == null)
            {
                throw Messenger.MakeFailureException(
                    "SYSCONFIG-A reports drive with serial not found in SYSCONFIG-D ({0})", serialNumber);
            }

            return driveRowForFoundSerial;
        }

        DiskDriveRow FindDiskDriveForSerialNumber(string serial)
        {
            PopulateDrivesBySerialMapIfNecessary();

            if (drivesBySerial.ContainsKey(serial))
            {
                return drivesBySerial[serial];
            }

            return null;
        }

        void PopulateDrivesBySerialMapIfNecessary()
        {
            if (drivesBySerial != null) { return; }

            drivesBySerial = new Dictionary<string, DiskDriveRow>();
            foreach (DiskDriveRow diskDrive in PortableModel.DiskDrive.Rows)
            {
                // Keyed by imported serial; when two rows share a serial, the later row wins.
                drivesBySerial[diskDrive.ImportedSerialNumber] = diskDrive;
            }
        }
    }
}
