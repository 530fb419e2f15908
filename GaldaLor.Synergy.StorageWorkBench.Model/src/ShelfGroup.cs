/*
 * Gathers a storage system's shelves that share one shelf model and bound drive. A group is named
 * by the shelf name followed by the drive name. Equality and hashing combine the system with that
 * name, so groups built separately for the same system, shelf and drive match each other. The
 * constructor does not set Shelves, so it must be assigned before NumberOfShelves or
 * GetNumberOfDisks is read.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using static GaldaLor.Synergy.Data.DM;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.Units;
using GaldaLor.Synergy.Model.Building;
using GaldaLor.Synergy.Model;
using GaldaLor.Synergy.Core.ModelSupport;
using System.Collections.ObjectModel;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.StorageWorkBench.Model
{
    public class ShelfGroup
    {
        public BoundedShelfDrive Drive{ get; set; }

        public StorageSystem StorageSystem { get; set; }

        public ObservableCollection<Shelf> Shelves { get; set; }

        public string ShelfGroupUniqueName
        {
            // For shelf name A and drive name B, this yields "A B".
            get { return string.Format("{0} {1}", Drive.ShelfRow.ShelfName, Drive.Name); }
        }

        public string ShelfModelName
        {
            get
            {
                return this.Drive.ShelfRow.ShelfName;
            }
        }
        
        public ShelfGroup(BoundedShelfDrive drive, StorageSystem storageSystem)
        {
            this.StorageSystem = storageSystem;
            this.Drive = drive;
        }

        public int NumberOfShelves
        {
            get
            {
                return this.Shelves.Count;
            }
        }

        public override bool Equals(object obj)
        {
            // Only objects of exactly the ShelfGroup type can compare equal; instances of derived
            // types return false.
            return (obj == null || obj.GetType() != typeof(ShelfGroup))
                ? false : this.Equals((ShelfGroup)obj);
        }

        public bool Equals(ShelfGroup other)
        {
            return this.StorageSystem.Equals(other.StorageSystem) && this.ShelfGroupUniqueName == other.ShelfGroupUniqueName;
        }

        public override int GetHashCode()
        {
            // XORs the hashes of the same two values that Equals compares, which keeps equal
            // groups on equal hashes.
            return this.StorageSystem.GetHashCode() ^ this.ShelfGroupUniqueName.GetHashCode();
        }

        /// <summary>
        /// Gets the number of disks present in the Shelves.
        /// </summary>
        public int GetNumberOfDisks()
        {
            // Sums the drives across all shelves in the group; an empty Shelves collection gives
            // 0.
            return this.Shelves.ToList().Sum(s => s.Drives.Count);
        }

        /// <summary>
        /// Gets the supported drive Types.
        /// </summary>
        public IEnumerable<BoundedShelfDrive> GetCompatibleDrivesSupported()
        {
            // Runs lazily on first enumeration. It yields one BoundedShelfDrive for each bound
            // drive row of this group's shelf model, each paired with that same shelf row.
            BoundShelfDriveRow[] drives = this.Drive.ShelfRow.GetBoundShelfDriveRows();
            foreach (BoundShelfDriveRow driveRow in drives)
                yield return new BoundedShelfDrive(driveRow.DriveRow, this.Drive.ShelfRow);
        }
    }
}
