/*
 * Registers each disk in the unowned-disks section under the sending controller, merging by serial
 * number with disks already in the model. A map from serial to row is seeded once from the
 * existing DiskDrive rows and grows as new rows are added, so a repeated serial reuses one row. A
 * disk whose serial is unavailable only raises a warning.
 */
using static GaldaLor.Synergy.Asup.Parsing.Expressions.UnownedDisks;
using GaldaLor.Synergy.Model.Portability;
using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesUnownedDisks : ParsesAsupSections
    {
        Dictionary<string, PortableModel.DiskDriveRow> seenDisksBySerial;

        /// <summary>
        /// A new parser for the storage system's init_sysconfig messages.
        /// </summary>
        /// <param name="parser">The global parser instance to pass this parser.</param>
        /// <param name="unownedDisks">The section of input to parse.</param>
        public ParsesUnownedDisks(AsupParser parser, string unownedDisks)
            : base(parser, unownedDisks)
        {
            NextLineHandler = HandleAllLines;
        }

        internal void HandleAllLines(string line)
        {
            if (line == null) return;
            PrecacheSeenDisksIfNecessary();

            Match unownedMatch = UnownedDiskMatcher.Match(line);
            if (!unownedMatch.Success) return;
            
            string serial = unownedMatch.Groups["serial"].Value.Trim();
            if (serial.Contains("Not available"))
            {
                Messenger.AddWarning("Failed disk drive detected: {0}", unownedMatch.Groups["device"].Value);
                return;
            }

            // Spaces are stripped before the lookup, so the map and any new row use the compacted
            // serial.
            serial = serial.Replace(" ", String.Empty);

            PortableModel.DiskDriveRow drive;
            bool alreadyAdded;
            // KeyNotFoundException means the serial has not been seen yet. A fresh row is prepared
            // but added only after its device is registered.
            try
            {
                drive = seenDisksBySerial[serial];
                alreadyAdded = true;
            }
            catch (KeyNotFoundException)
            {
                drive = PortableModel.DiskDrive.NewDiskDriveRow();
                drive.StorageSystemRow = SendingController.StorageSystemRow;
                drive.ImportedSerialNumber = serial;
                alreadyAdded = false;
            }

            string device = unownedMatch.Groups["device"].Value.Trim();

            // A role set by an earlier section is kept; only rows without a role become "unowned".
            if (drive.IsRoleNull())
            {
                drive.Role = "unowned";
            }

            drive.RegisterDeviceForController(SendingController, device);

            // Adding the row to the map lets a later line with the same serial reuse it instead of
            // adding another row.
            if (!alreadyAdded)
            {
                PortableModel.DiskDrive.AddDiskDriveRow(drive);
                seenDisksBySerial[drive.ImportedSerialNumber] = drive;
            }
        }

        private void CheckLineForVirtualSwitchAndRefuseParsingIfSo(string line)
        {
            // Throws a refusal for any line mentioning a virtual switch.
            if (line.Contains("Virtual Switch"))
            {
                throw Messenger.MakeRefusalException("Virtual Switches not supported");
            }
        }

        private void PrecacheSeenDisksIfNecessary()
        {
            // Built on the first non-null line, whether or not that line matches. Where existing
            // rows share a serial, the last row wins.
            if (seenDisksBySerial == null)
            {
                seenDisksBySerial = new Dictionary<string, PortableModel.DiskDriveRow>();

                foreach (PortableModel.DiskDriveRow row in PortableModel.DiskDrive.Rows)
                {
                    seenDisksBySerial[row.ImportedSerialNumber] = row;
                }
            }
        }
    }
}
