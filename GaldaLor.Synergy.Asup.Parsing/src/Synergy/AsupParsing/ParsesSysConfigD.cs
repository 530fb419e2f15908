/*
 * Reads the disk listing line by line and keeps one disk row per serial number, tied to the
 * sending controller's storage system. On the first real line the serial cache is seeded from
 * every disk already in the model, so a disk added by an earlier section is updated rather than
 * duplicated. Each matched line sets shelf and bay where known and registers its device name for
 * the sending controller. Failed disks produce a warning, and a virtual switch stops parsing.
 */
using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;
using GaldaLor.Synergy.Asup.Parsing.Expressions;
using DiskDriveRow = GaldaLor.Synergy.Model.Portability.PortableModel.DiskDriveRow;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesSysConfigD : ParsesAsupSections
    {
        /// <summary>
        /// Maps a space-free serial to its disk row; stays null until the first non-null line
        /// arrives.
        /// </summary>
        private Dictionary<string, DiskDriveRow> seenDisksBySerial;

        public ParsesSysConfigD(AsupParser parser, string sysConfigD) : base(parser, sysConfigD)
        {
            this.NextLineHandler = HandleAllLines;
        }

        internal void HandleAllLines(string line)
        {
            if (line == null)
            {
                return;
            }
            PrecacheSeenDisksIfNecessary();
            Match lineTokenizer = SysConfigD.DiskMatcher.Match(line);
            if (!lineTokenizer.Success)
            {
                // Only lines the disk pattern rejects are checked; one mentioning a virtual switch
                // throws the Messenger's refusal exception.
                CheckLineForVirtualSwitchAndRefuseParsingIfSo(line);
                return;
            }
            string serialNumberString = lineTokenizer.Groups["serial"].Value.Trim();
            if (serialNumberString.Contains("Not available"))
            {
                Messenger.AddWarning("Failed disk drive detected: {0}", lineTokenizer.Groups["device"].Value);
                return;
            }
            // Spaces are stripped so that "AB 12" and "AB12" map to the same disk.
            serialNumberString = serialNumberString.Replace(" ", string.Empty);
            DiskDriveRow diskDriveRow;
            bool diskWasAlreadyKnown;
            try
            {
                diskDriveRow = seenDisksBySerial[serialNumberString];
                diskWasAlreadyKnown = true;
            }
            catch (KeyNotFoundException)
            {
                diskDriveRow = PortableModel.DiskDrive.NewDiskDriveRow();
                diskDriveRow.StorageSystemRow = SendingController.StorageSystemRow;
                diskDriveRow.ImportedSerialNumber = serialNumberString;
                diskWasAlreadyKnown = false;
            }
            var deviceName = lineTokenizer.Groups["device"].Value.Trim();
            var shelf = lineTokenizer.Groups["shelf"].Value.Trim();
            // A '?' or '-' means the position is unknown and the field is left untouched, so a
            // known disk keeps any earlier value.
            if (!shelf.Equals("?") && !shelf.Equals("-"))
            {
                diskDriveRow.ImportedShelfNumber = Convert.ToInt32(lineTokenizer.Groups["shelf"].Value);
            }
            var bay = lineTokenizer.Groups["bay"].Value.Trim();
            if (!bay.Equals("?") && !bay.Equals("-"))
            {
                diskDriveRow.ShelfBay = Convert.ToInt32(lineTokenizer.Groups["bay"].Value);
            }
            diskDriveRow.RegisterDeviceForController(SendingController, deviceName);
            // A new row joins the table and the cache only after its fields are set. A later line
            // with the same serial then finds it in the cache.
            if (!diskWasAlreadyKnown)
            {
                PortableModel.DiskDrive.AddDiskDriveRow(diskDriveRow);
                seenDisksBySerial[diskDriveRow.ImportedSerialNumber] = diskDriveRow;
            }
        }

        private void CheckLineForVirtualSwitchAndRefuseParsingIfSo(string line)
        {
            if (line.Contains("Virtual Switch"))
            {
                throw Messenger.MakeRefusalException("Virtual Switches not supported");
            }
        }

        private void PrecacheSeenDisksIfNecessary()
        {
            if (seenDisksBySerial == null)
            {
                seenDisksBySerial = new Dictionary<string, DiskDriveRow>();
                foreach (DiskDriveRow row in PortableModel.DiskDrive.Rows)
                {
                    seenDisksBySerial[row.ImportedSerialNumber] = row;
                }
            }
        }
    }
}
