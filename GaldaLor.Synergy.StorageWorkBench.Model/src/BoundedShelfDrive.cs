/*
 * Pairs one drive model with one shelf model as a value: two instances are equal when both rows
 * are equal, which lets shelves be grouped by the pair and lets it serve as a key. Setting
 * DriveRow also recomputes SwbDriveType from the row's type and speed.
 */
#region

using System;
using GaldaLor.Synergy.CommonMath;
using static GaldaLor.Synergy.Data.DM;

#endregion

namespace GaldaLor.Synergy.StorageWorkBench.Model
{
    public class BoundedShelfDrive
    {
        private DriveRow driveRow;

        public BoundedShelfDrive(DriveRow driveRow, ShelfRow shelf)
        {
            this.ShelfRow = shelf;
            this.DriveRow = driveRow;
        }

        public string Name
        {
            get { return GetDriveDisplayName(DriveRow); }
        }

        public DriveTypeByRPM SwbDriveType { get; private set; }

        public DriveRow DriveRow
        {
            get { return driveRow; }
            set
            {
                driveRow = value;
                // Derived here so SwbDriveType always matches the current drive row; a null row
                // throws NullReferenceException.
                SwbDriveType = new DriveTypeByRPM(DriveRow.DriveType, DriveRow.DriveSpeed);
            }
        }


        public ShelfRow ShelfRow { get; private set; }

        private static string GetDriveDisplayName(DriveRow drive)
        {
            // Example: part number P, 600 GB capacity, type T and speed 10 give "(P) 600GB T 10k",
            // since F0 drops the decimals.
            const string displayFormat = "({0}) {1:F0}GB {2} {3:F0}k";

            decimal capacity = drive.MarketingCapacity_GB;
            decimal speed = drive.DriveSpeed;
            string driveType = drive.DriveType;
            return string.Format(displayFormat, drive.PartNumber, capacity, driveType, speed);
        }

        #region Object Equality

        public override bool Equals(object obj)
        {
            return obj != null &&
                   obj.GetType() == typeof (BoundedShelfDrive) &&
                   Equals((BoundedShelfDrive) obj);
        }

        /// <summary>
        /// Throws NullReferenceException when other is null; Equals(object) checks for null before
        /// calling this.
        /// </summary>
        public bool Equals(BoundedShelfDrive other)
        {
            return driveRow.Equals(other.DriveRow) &&
                   ShelfRow.Equals(other.ShelfRow);
        }

        public override int GetHashCode()
        {
            return DriveRow.GetHashCode() ^ ShelfRow.GetHashCode();
        }

        #endregion

        public DriveSummary GetDriveCapacitySummary()
        {
            return driveRow.GetCapacitySummary();
        }
    }
}
