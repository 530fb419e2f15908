/*
 * Records, in a disk drive row's ImportedDevice column, the device names each controller uses for
 * that disk. The column is read as a CommaDelimitedDictionary keyed by the controller's
 * ImportedSystemID, and each value holds that controller's names joined with "|". Every change
 * reads the whole column, updates one controller's entry and writes the whole column back.
 */
using System;
using System.Linq;
using com.galdalor.pelnevan.synergy.ModelPortability;
using System.Collections.Generic;

namespace Synergy.AsupParsing
{
    public static class DiskDriveRowExtensionMethods
    {
        public static void InitializeImportedDeviceColumnIfNecessary(this PortableModel.DiskDriveRow diskDriveRow)
        {
            if (diskDriveRow.IsImportedDeviceNull())
            {
                diskDriveRow.ImportedDevice = string.Empty;
            }
        }

        /// <summary>
        /// Adding a name that is already listed does nothing. Otherwise, with 0a.16 stored,
        /// registering 0b.16 stores 0a.16|0b.16.
        /// </summary>
        public static void RegisterDeviceForController(this PortableModel.DiskDriveRow diskDriveRow, PortableModel.ControllerRow controller, string device)
        {
            var deviceList = GetDevicesForController(diskDriveRow, controller);
            if (deviceList.Contains(device))
            {
                return;
            }
            deviceList.Add(device);
            SetDevicesForController(diskDriveRow, controller, deviceList);
        }

        /// <summary>
        /// A null column and an unknown controller both give an empty list. The returned list is a
        /// new one, so changes to it take effect only when written back through
        /// SetDevicesForController.
        /// </summary>
        public static List<string> GetDevicesForController(this PortableModel.DiskDriveRow diskDriveRow, PortableModel.ControllerRow controller)
        {
            if (diskDriveRow.IsImportedDeviceNull())
            {
                return new List<string>();
            }
            CommaDelimitedDictionary devicesByController = new CommaDelimitedDictionary(diskDriveRow.ImportedDevice);
            if (devicesByController.ContainsKey(controller.ImportedSystemID))
            {
                var deviceList = devicesByController[controller.ImportedSystemID].Split(new[] { '|' }, StringSplitOptions.RemoveEmptyEntries);
                return deviceList.ToList();
            }
            return new List<string>();
        }

        /// <summary>
        /// Replaces this controller's whole list. A null column is first set to empty text so the
        /// dictionary can be parsed from it.
        /// </summary>
        public static void SetDevicesForController(this PortableModel.DiskDriveRow diskDriveRow, PortableModel.ControllerRow controller, IEnumerable<string> devices)
        {
            InitializeImportedDeviceColumnIfNecessary(diskDriveRow);
            CommaDelimitedDictionary devicesByController = new CommaDelimitedDictionary(diskDriveRow.ImportedDevice);
            var joinedDevices = string.Join("|", devices.ToArray());
            devicesByController[controller.ImportedSystemID] = joinedDevices;
            diskDriveRow.ImportedDevice = devicesByController.ToString();
        }
    }
}
