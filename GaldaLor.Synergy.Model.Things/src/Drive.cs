/*
 * Models one disk drive for storage sizing. Each constructor gives the drive a capacity summary,
 * the "spare" role and a drive class. Setting Shelf copies the shelf's storage system onto the
 * drive and rejects a mismatch. AssignToRaidGroup checks the new role first, then sets the role,
 * the RAID group and the owning controller taken from the group's aggregate. UnAssign sets the
 * drive back to spare, and Delete clears all placement references before the base deletion. Most
 * members are plain fields, and the class attributes handle change notification.
 */
using System;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.Core.Aspects;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.Model.Things
{
    [Serializable]
    [AutoNotifyPropertyChanged]
    public class Drive : BelongsToScenario
    {
        private DriveSummary capacitySummary;
        private StorageSystem storageSystem;
        private Shelf shelf;
        private Int32? shelfSlot;
        private Controller owningController;
        /// <summary>
        /// Not serialized, so a deserialized drive has a null PhysicalModelIfKnown while DM_DriveId
        /// keeps whatever id was stored.
        /// </summary>
        [NonSerialized]
        private DriveRow driveRowIfKnown;
        private DriveType driveClass;
        private RaidGroup raidGroup;
        private String role;
        private Int32 drive_id;
        private String imported_serial_number;
        private String imported_model_identifier;
        private String imported_device;
        private Int32 shelf_bay;
        private Int32 pool;
        private Int32 shelf_number;
        private Decimal imported_right_sized_capacity_kib;
        private Decimal imported_physical_capacity_kib;
        private String imported_vendor;
        private Decimal imported_drive_speed;

        // NB: the aspect-focused instance-initialisation means that the constructors are now largely irrelevant
        // to a given drive, which is fine, because at this point they can no longer be relied on to cover the state
        // of a freshly-created or freshly-deserialised instance.

        public Drive(DriveSummary capacitySummary)
        {
            if (capacitySummary == null)
            {
                throw new ArgumentNullException("capacitySummary");
            }
            CapacitySummary = capacitySummary;
            // Every new drive starts as a spare. Setting PhysicalModelIfKnown to null also sets
            // DM_DriveId to -1, so a drive built only from a summary has id -1.
            Role = "spare";
            PhysicalModelIfKnown = null;
            Pool = 0;
            DriveClass = capacitySummary.DriveType;
        }

        /// <summary>
        /// The chained constructor runs first and leaves the id at -1. This body then overwrites
        /// the id and speed from the row and replaces the drive class taken from the summary.
        /// </summary>
        public Drive(DriveRow driveRow)
            : this(driveRow.GetCapacitySummary())
        {
            // there's some duplication here -- unavoidable though while we are using DriveRow in application code
            driveRowIfKnown = driveRow;
            DM_DriveId = driveRow.DriveId;
            DriveClass = driveRowIfKnown.GetDriveClass();
            ImportedDriveSpeed = driveRowIfKnown.DriveSpeed;
        }

        /// <summary>
        /// Builds a SAS drive whose four capacity figures are all zero.
        /// </summary>
        [Obsolete("Please pass a DriveCapacitySummary or DM.DriveRow.")]
        public Drive()
            : this(new DriveSummary(DriveType.SAS, 0m, 0m, 0m, 0m))
        {
        }

        public DriveSummary CapacitySummary
        {
            get { return capacitySummary; }
            set { capacitySummary = value; }
        }

        public StorageSystem StorageSystem
        {
            get { return storageSystem; }
            set { storageSystem = value; }
        }

        public Shelf Shelf
        {
            get { return shelf; }
            set
            {
                PropagateStorageSystemMembershipFromShelf(value);
                // the base property change is raised by the aspect waiting for this setter to complete
                shelf = value;
            }
        }

        /// <summary>
        /// Runs before the shelf field is stored, so a conflict throws and leaves the drive's shelf
        /// unchanged.
        /// </summary>
        private void PropagateStorageSystemMembershipFromShelf(Shelf value)
        {
            if (value == null)
            {
                // we don't propagate belonging when the value is null, best to handle incomplete data
                return;
            }
            // The storage systems are compared by reference. If the drive has no storage system it
            // takes the shelf's. If the shelf has none, the drive's own storage system is cleared.
            if (value.StorageSystem != StorageSystem && value.StorageSystem != null && StorageSystem != null)
            {
                // (only) if both our storage system and the shelf's have been set but don't match,
                throw new ArgumentOutOfRangeException("value", "StorageSystem conflict");
            }
            StorageSystem = value.StorageSystem;
        }

        public int? ShelfSlot
        {
            get { return shelfSlot; }
            set { shelfSlot = value; }
        }

        public Controller OwningController
        {
            get { return owningController; }
            set { owningController = value; }
        }

        public DriveRow PhysicalModelIfKnown
        {
            get { return driveRowIfKnown; }
            set
            {
                // the base property change is raised by the aspect waiting for this setter to complete, but the ID only applies to one sort of Drive

                driveRowIfKnown = value;
                // -1 means no physical row. A null value keeps the last imported speed rather than
                // resetting it.
                DM_DriveId = value == null ? -1 : value.DriveId;
                if (value != null)
                {
                    ImportedDriveSpeed = value.DriveSpeed;
                }
            }
        }

        public DriveType DriveClass
        {
            get { return driveClass; }
            set { driveClass = value; }
        }

        public Boolean Matches(FuzzyDrive fuzzyDrive)
        {
            // Both the drive class and the capacity must match. The raw marketing capacity is cast
            // to Decimal and compared for exact equality, with no tolerance.
            return DriveClass == fuzzyDrive.DriveType && (Decimal) CapacitySummary.RawMarketingCapacity == fuzzyDrive.RawMarketingCapacity_GB;
        }

        /// <summary>
        /// Aggregate is read through RaidGroup, so changing the group also raises a change
        /// notification for Aggregate.
        /// </summary>
        [AlsoNotifyForDerivedProperties("Aggregate")]
        public RaidGroup RaidGroup
        {
            get { return raidGroup; }
            set { raidGroup = value; }
        }

        public Aggregate Aggregate
        {
            get
            {
                if (RaidGroup == null)
                {
                    return null;
                }
                return RaidGroup.Aggregate;
            }
        }

        public String Role
        {
            get { return role; }
            set { role = value; }
        }

        public Int32 DM_DriveId
        {
            get { return drive_id; }
            set { drive_id = value; }
        }

        public String ImportedSerialNumber
        {
            get { return imported_serial_number; }
            set { imported_serial_number = value; }
        }

        public String ImportedModelIdentifier
        {
            get { return imported_model_identifier; }
            set { imported_model_identifier = value; }
        }

        public String ImportedDevice
        {
            get { return imported_device; }
            set { imported_device = value; }
        }

        public Int32 ShelfBay
        {
            get { return shelf_bay; }
            set { shelf_bay = value; }
        }

        public Int32 Pool
        {
            get { return pool; }
            set { pool = value; }
        }

        public Int32 ImportedShelfNumber
        {
            get { return shelf_number; }
            set { shelf_number = value; }
        }

        public Decimal ImportedRightSizedCapacity_KiB
        {
            get { return imported_right_sized_capacity_kib; }
            set { imported_right_sized_capacity_kib = value; }
        }

        public Decimal ImportedPhysicalCapacity_KiB
        {
            get { return imported_physical_capacity_kib; }
            set { imported_physical_capacity_kib = value; }
        }

        public String ImportedVendor
        {
            get { return imported_vendor; }
            set { imported_vendor = value; }
        }

        public Decimal ImportedDriveSpeed
        {
            get { return imported_drive_speed; }
            set { imported_drive_speed = value; }
        }

        public void AssignToRaidGroup(RaidGroup raidGroup, String role)
        {
            if (raidGroup == null)
            {
                // Thrown without a parameter name.
                throw new ArgumentNullException();
            }
            // Validation runs before any state is changed, so a rejected role leaves the drive
            // exactly as it was. The current role is not checked, so an assigned drive can be
            // reassigned directly.
            EnsureNewRoleIsValid(role);

            Role = role;
            RaidGroup = raidGroup;
            // Needs the group's Aggregate to be non-null, because its Controller is read here.
            OwningController = raidGroup.Aggregate.Controller;
        }

        private void EnsureRoleIsSpareBeforeMakingAssignment()
        {
            // Ordinal, case-sensitive comparison. Throws unless the current role is exactly
            // "spare", and the message names the role found.
            if (Role != "spare")
            {
                throw new NotSupportedException(string.Format("drives must be spares for assignment, not {0}", Role));
            }
        }

        private void EnsureNewRoleIsValid(String role)
        {
            // "spare" is not on the list, so it cannot be assigned here. UnAssign is the only
            // method shown that sets a drive back to spare.
            var validRoles = new[]
                                 {
                                     "dparity",
                                     "parity",
                                     "data"
                                 };
            // Uses default string equality, so "Data" or a null role is rejected.
            if (!validRoles.Contains(role))
            {
                throw new ArgumentOutOfRangeException("role");
            }
        }

        /// <summary>
        /// OwningController is left as it was. Only the role and the RAID group are reset.
        /// </summary>
        public void UnAssign()
        {
            Role = "spare";
            // Must clear object RaidGroup references, otherwise object cloning while sizing is incorrect
            RaidGroup = null;
        }

        public override void Delete()
        {
            RaidGroup = null;
            OwningController = null;
            // Setting Shelf to null returns early in PropagateStorageSystemMembershipFromShelf, so
            // StorageSystem must be cleared separately on the next line.
            Shelf = null;
            StorageSystem = null;
            base.Delete();
        }
    }
}
