/*
 * Wraps a drive row with a display name built once at construction from marketing capacity, drive
 * type and part number.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.Model
{
    using System;
    using static Data.DM;

    public class Drive
    {
        public Drive(DriveRow driveRow)
        {
            DriveRow = driveRow;

            strName = GetDriveDisplayName(DriveRow);
        }

        public string Name
        {
            get
            {
                return strName;
            }
        }

        /// <summary>
        /// Name is not rebuilt when this setter assigns a new row, so it always describes the row
        /// passed to the constructor.
        /// </summary>
        public DriveRow DriveRow { get; set; }

        private static string GetDriveDisplayName(DriveRow drive)
        {
            decimal marketCapacity = drive.MarketingCapacity_GB;
            string strCapacity = "GB";

            // Capacities of 1000 GB or more are shown in TB by dividing by 1000; for example, 2000
            // GB shows as 2 TB, while 900 GB stays in GB.
            if (marketCapacity >= 1000)
            {
                marketCapacity = marketCapacity / 1000;
                strCapacity = "TB";
            }

            // F0 rounds to a whole number, so 1200 GB shows as 1 TB and 1800 GB as 2 TB.
            return String.Format("{0:F0} {1} {2} ({3})", marketCapacity, strCapacity, drive.DriveType, drive.PartNumber);
        }

        private string strName = String.Empty;
    }
}
