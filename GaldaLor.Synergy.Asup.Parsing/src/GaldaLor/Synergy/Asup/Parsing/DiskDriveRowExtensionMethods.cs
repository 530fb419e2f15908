/*
 * Stores, on each disk row, the device names each controller uses for that disk. ImportedDevice
 * holds a comma-delimited map from controller system ID to a pipe-joined name list. Reads return a
 * fresh list, and writes replace only the given controller's entry.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.Model.Portability;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public static class DiskDriveRowExtensionMethods
    {
        /// <summary>
        /// Some ASUPs don't have the concept of ImportedDevice attached to the Devices in SYSCONFIG-R section.
        /// </summary>
        public static void InitializeImportedDeviceColumnIfNecessary(this PortableModel.DiskDriveRow diskDriveRow)
        {
            if (diskDriveRow.IsImportedDeviceNull())
            {
                diskDriveRow.ImportedDevice = string.Empty;
            }
        }

        public static void RegisterDeviceForController(this PortableModel.DiskDriveRow diskDriveRow,
            PortableModel.ControllerRow controller, string device)
        {
            // Adds the name only if this controller does not list it yet, then writes the whole
            // list back; e.g. existing 0a.16 plus 0b.16 is stored as "0a.16|0b.16".
            var currentDevices = diskDriveRow.GetDevicesForController(controller);
            if (currentDevices.Contains(device))
            {
                return;
            }

            currentDevices.Add(device);
            diskDriveRow.SetDevicesForController(controller, currentDevices);
        }

        public static List<string> GetDevicesForController
            (this PortableModel.DiskDriveRow diskDriveRow, PortableModel.ControllerRow controller)
        {
            // Returns an empty list when the column is null or has no entry for this controller.
            // The list is detached from the row, so changes need SetDevicesForController.
            if (diskDriveRow.IsImportedDeviceNull())
            {
                return new List<string>();
            }

            var devices = new CommaDelimitedDictionary(diskDriveRow.ImportedDevice);
            if (!devices.ContainsKey(controller.ImportedSystemID))
            {
                return new List<string>();
            }

            return devices[controller.ImportedSystemID].Split(new[] { '|' }, StringSplitOptions.RemoveEmptyEntries).ToList<string>();
        }

        public static void SetDevicesForController(
                this PortableModel.DiskDriveRow diskDriveRow,
                PortableModel.ControllerRow controller,
                IEnumerable<string> devices)
        {
            // Replaces this controller's entry and keeps other controllers' entries;
            // ImportedSystemID is the key, so it must be set first.
            diskDriveRow.InitializeImportedDeviceColumnIfNecessary();

            var allDevices = new CommaDelimitedDictionary(diskDriveRow.ImportedDevice);
            var combinedDevice = string.Join("|", devices.ToArray());
            allDevices[controller.ImportedSystemID] = combinedDevice;

            diskDriveRow.ImportedDevice = allDevices.ToString();
        }
    }
}
