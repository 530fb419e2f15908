/*
 * Builds fingerprint strings for the current machine and user from WMI queries and the Windows
 * login names. A single lazily created instance caches each value on first read. ComputerId tries
 * BIOS, baseboard and processor properties in turn until one is non-empty. HardDriveId walks WMI
 * association classes from the C: logical disk to its partition and then to its physical drive,
 * and reads that drive's model and serial. LicensingId and ComputerIdForSSO combine these values
 * with the login names. Any WMI failure goes to HandleWmiException, after which the failing method
 * returns whatever it had collected so far.
 */
using System;
using System.Management;
using System.Windows;
using com.galdalor.pelnevan.synergy.bootstrap;
using GaldaLor.Synergy.Common.View;
using GaldaLor.Synergy.Common.Utility;

namespace GaldaLor.Synergy.Common
{
    public class SystemInfo
    {
        private static SystemInfo instance = null;
        /// <summary>
        /// One lock object guards both the creation of the singleton and the computation of
        /// ComputerId.
        /// </summary>
        static Object objLock = new Object();

        private string computerId;
        private string computerIdForSSO;
        private string hardDriveId;
        private string licensingId;
        private string userId;

        #region Private Constructors/Properties

        private SystemInfo()
        {
        } // Initialize

        #endregion

        #region Public Static Properties

        /// <summary>
        /// The lock is taken on every read, so the instance is created only once even when several
        /// threads read it first at the same time.
        /// </summary>
        public static SystemInfo Instance
        {
            get
            {
                lock (objLock)
                {
                    if (instance == null)
                    {
                        instance = new SystemInfo();
                    }
                }

                return instance;
            }
        }

        #endregion

        #region Public Instance Properties

        public string ComputerId
        {
            get
            {
                lock (objLock)
                {
                    // The chain stops at the first source that returns non-empty text.
                    // GetObjectItemValue returns an empty string rather than null on failure, so
                    // every Length check is valid. If all sources are empty, the result is an
                    // empty string, which is non-null and is therefore cached with no retry.
                    if (computerId == null)
                    {
                        // Try Bios Serial Number
                        computerId = GetObjectItemValue("Win32_BIOS", "SerialNumber", true);

                        if (computerId.Length <= 0)
                        {
                            // Try Motherboard Serial Number
                            computerId = GetObjectItemValue("Win32_BaseBoard", "SerialNumber", true);

                            if (computerId.Length <= 0)
                            {
                                // Try Process ID
                                computerId = GetObjectItemValue("Win32_Processor", "ProcessorId", true);

                                if (computerId.Length <= 0)
                                {
                                    // Try motherboard product
                                    computerId = GetObjectItemValue("Win32_BaseBoard", "Product", true);

                                    if (computerId.Length <= 0)
                                    {
                                        // Try motherboard processor
                                        computerId = GetObjectItemValue("Win32_Processor", "Name", true);
                                    }
                                }
                            }
                        }
                    }
                }

                return computerId;
            }
        }

        public string HardDriveId
        {
            get
            {
                // Computed once; an empty result from a failed lookup is cached just like a real
                // one.
                if (hardDriveId == null)
                {
                    hardDriveId = GetHardDriveId();
                }

                return hardDriveId;
            }
        }

        public string UserId
        {
            get
            {
                if (userId == null)
                {
                    userId = WindowsLoginDomain + "\\" + WindowsLoginId;
                }

                return userId;
            }
        }

        public string WindowsLoginId
        {
            get
            {
                return Environment.UserName;
            }
        }

        public string WindowsLoginDomain
        {
            get
            {
                return Environment.UserDomainName;
            }
        }

        public string LicensingId
        {
            get
            {
                if (licensingId == null)
                {
                    licensingId = ComputerId + "\\" + HardDriveId + "\\" + UserId;
                    licensingId = licensingId.ToLower();
                }

                return licensingId;
            }
        }

        public string ComputerIdForSSO
        {
            get
            {
                if (computerIdForSSO == null)
                {
                    string[] computerIdParts =
                    {
                        ComputerId,
                        HardDriveId,
                        WindowsLoginId,
                        WindowsLoginDomain,
                        WindowsLoginId
                    };

                    // string.Format takes the array as its argument list and fills placeholders 0
                    // to 3, so the result is computer ID, drive ID, login ID and domain, separated
                    // by commas.
                    computerIdForSSO = string.Format("{0},{1},{2},{3}", computerIdParts);
                }

                return computerIdForSSO;
            }
        }

        #endregion

        #region Public Methods

        /// <summary>
        /// Runs a WQL select of one property from one class and joins every non-empty value with
        /// +++. With appendAll false, only the first non-empty property per object is taken, but
        /// values from all returned objects are still joined; two baseboard objects with serials A
        /// and B give A+++B.
        /// </summary>
        public string GetObjectItemValue(string key, string item, bool appendAll)
        {
            string itemValue = string.Empty;

            try
            {
                // The class and property names go into the query text unchanged, so callers must
                // pass plain WMI identifiers.
                string queryStr = string.Format("select {0} from {1}", item, key);
                using (ManagementObjectSearcher systemInfoSearcher = new ManagementObjectSearcher(queryStr))
                using (ManagementObjectCollection managementCollection = systemInfoSearcher.Get())

                if (managementCollection != null)
                {
                    foreach (ManagementObject managementObj in managementCollection)
                    using (managementObj)
                    {
                        foreach (PropertyData propertyData in managementObj.Properties)
                        {
                            string value = GetPropertyValue(propertyData);

                            // Array-valued properties come back empty from GetPropertyValue and
                            // are skipped here, and so are blank strings.
                            if (value.Length > 0)
                            {
                                if (itemValue.Length > 0)
                                {
                                    itemValue += "+++";
                                }

                                itemValue += value;

                                if (!appendAll)
                                {
                                    break;
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                HandleWmiException(ex);
            }

            return itemValue;
        }

		#endregion

		#region Private Methods (Hard Drive)

		/// <summary>
		/// Shows the message with line breaks to the user, then wraps the original exception in an
		/// ApplicationException whose message uses spaces instead, and passes it to SupportUtil. If
		/// that call returns, the calling method goes on to return the value it had so far.
		/// </summary>
		private void HandleWmiException(Exception ex)
		{
			var errorFormat =
@"A problem occurred while obtaining information about your computer.  This information is necessary to validate your GaldaLor Synergy entitlements.{0}{0}Please contact Technical Support for instructions on how to enable WMI (Windows Management Instrumentation).{0}{0}GaldaLor Synergy will now exit.";
			var exception = new ApplicationException(string.Format(errorFormat, " "), ex);

			MessageBox.Show(string.Format(errorFormat, "\r\n"), "Could not obtain system information", MessageBoxButton.OK,
							MessageBoxImage.Error);

			SupportUtil.Instance.HandleException(exception, true, false, true);
		} // HandleWmiException

        /// <summary>
        /// Resolves C: to its partition, then the partition to a physical drive, then finds that
        /// Win32_DiskDrive and returns Model+++SerialNumber, using TotalSectors when the serial is
        /// empty. Any break in the chain leaves the result empty.
        /// </summary>
        private string GetHardDriveId()
        {
            string hardDriveId = string.Empty;

            try
            {
                // Get the Device ID of the Partition that has C Drive
                string diskId = GetPartitionDeviceId("C:");

                if (diskId.Length > 0)
                {
                    // Lookup of the Physical Drive of the partition
                    string driveId = GetPhysicalDriveId(diskId);
                    // WMI object paths escape backslashes, so a drive ID cut from an association
                    // path has doubled backslashes. The collapsed form is compared as well,
                    // because Win32_DiskDrive.DeviceID holds the unescaped text.
                    string diskIdAlt = FixBackSlashes(driveId);

                    if (driveId.Length > 0)
                    {
                        // Get the DiskDrive Instance that has the same Device ID
                        string patentPath = @"select * from Win32_DiskDrive";
                        using (ManagementObjectSearcher parentSearcher = new ManagementObjectSearcher(patentPath))
                        using (ManagementObjectCollection parentCollection = parentSearcher.Get())

                        if (parentCollection != null)
                        {
                            foreach (ManagementObject device in parentCollection)
                            using (device)
                            {
                                string deviceId = GetPropertyValue(device.Properties, "DeviceID");

                                if (deviceId == driveId || deviceId == diskIdAlt)
                                {
                                    string model = GetPropertyValue(device.Properties, "Model");
                                    string serialNumber = GetPropertyValue(device.Properties, "SerialNumber");

                                    if (serialNumber.Length <= 0)
                                    {
                                        serialNumber = GetPropertyValue(device.Properties, "TotalSectors");
                                    }

                                    hardDriveId = string.Format("{0}+++{1}", model, serialNumber);
                                    break;
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                HandleWmiException(ex);
            }

            return hardDriveId;
        }

        private string GetPartitionDeviceId(string diskId)
        {
            // Finds the association row whose Dependent ends with the quoted logical disk ID, for
            // example C:, and extracts the partition ID from that row's Antecedent.
            string antCheck = @"Win32_DiskPartition.DeviceID=""";
            string depCheck = string.Format("Win32_LogicalDisk.DeviceID=\"{0}\"", diskId);

            return GetDeviceTreeParentId("Win32_LogicalDiskToPartition", antCheck, depCheck);
        }

        private string GetPhysicalDriveId(string partitionId)
        {
            string antCheck = @"Win32_DiskDrive.DeviceID=""";
            string depCheck = string.Format("Win32_DiskPartition.DeviceID=\"{0}\"", partitionId);

            return GetDeviceTreeParentId("Win32_DiskDriveToDiskPartition", antCheck, depCheck);
        }

        /// <summary>
        /// Scans every instance of an association class. For the first one whose Dependent path
        /// ends with depCheck, it takes the text after antCheck and drops the final closing quote,
        /// so an Antecedent ending in DeviceID="X" yields X.
        /// </summary>
        private string GetDeviceTreeParentId(string key, string antCheck, string depCheck)
        {
            string deviceIdParent = string.Empty;

            try
            {
                string queryStr = string.Format("select * from {0}", key);
                using (ManagementObjectSearcher deviceSearcher = new ManagementObjectSearcher(queryStr))
                using (ManagementObjectCollection deviceCollection = deviceSearcher.Get())

                if (deviceCollection != null)
                {
                    foreach (ManagementObject deviceMo in deviceCollection)
                    using (deviceMo)
                    {
                        string dependent = GetPropertyValue(deviceMo.Properties, "Dependent");

                        if (dependent.EndsWith(depCheck))
                        {
                            string antecedent = GetPropertyValue(deviceMo.Properties, "Antecedent");
                            int pos = antecedent.IndexOf(antCheck);

                            if (pos > 0)
                            {
                                pos += antCheck.Length;
                                int len = antecedent.Length - pos - 1;
                                deviceIdParent = antecedent.Substring(pos, len);
                                break;
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                HandleWmiException(ex);
            }

            return deviceIdParent;
        }

		#endregion

		#region Private Methods (Static)

		#region Generic Methods

		private string GetPropertyValue(PropertyData propertyData)
        {
            string propertyValue = string.Empty;

            if (propertyData != null && propertyData.Value != null)
            {
                // Arrays would print only their type name through ToString, so string and ushort
                // arrays yield an empty string instead.
                if (propertyData.Value is string[])
                {
                    //Nothing
                }
                else if (propertyData.Value is ushort[])
                {
                    //Nothing
                }
                else
                {
                    propertyValue = propertyData.Value.ToString().Trim();
                }
            }

            return propertyValue;
        }

        /// <summary>
        /// Indexing a PropertyDataCollection with a name the object lacks throws, so that exception
        /// is swallowed here and the missing property reads as empty.
        /// </summary>
        private string GetPropertyValue(PropertyDataCollection propertyCollection, string itemName)
        {
            string itemValue = string.Empty;

            if (propertyCollection != null)
            {
                PropertyData foundData = null;

                try
                {
                    foundData = propertyCollection[itemName];
                }
                catch
                {
                    foundData = null;
                }

                itemValue = GetPropertyValue(foundData);
            }

            return itemValue;
        }

        /// <summary>
        /// Collapses each pair of backslashes into one, so a run of four becomes two. The search
        /// resumes one place past the removal point so the remaining single backslash is not paired
        /// with the next one.
        /// </summary>
        private string FixBackSlashes(string source)
        {
            int pos = source.IndexOf(@"\\");

            while (pos >= 0)
            {
                source = source.Substring(0, pos) + source.Substring(pos + 1);
                pos = source.IndexOf(@"\\", pos + 1);
            }

            return source;
        }

        #endregion

		#endregion
	}
}
