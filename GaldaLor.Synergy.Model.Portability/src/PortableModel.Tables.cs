/*
 * PortableModel's 14 typed tables and their rows, named as the typed DataSet generator names them
 * (ShelfDataTable, ShelfRow, NewShelfRow, AddShelfRow, IsImportedChannelNull,
 * ShelfRow.StackRow, StackRow.GetShelfRows...). Parent and child accessors go through the relations
 * named in PortableModel.cs.
 */
using System.Data;

namespace GaldaLor.Synergy.Model.Portability
{
    public partial class PortableModel
    {
        public partial class StorageSystemDataTable : PortableTable<StorageSystemRow>
        {
            /// <summary>
            /// Builds the StorageSystem table from a space-separated column list: each entry is a
            /// column name, with its type after a colon where one is given. Entries without a type,
            /// such as ImportedModel, are the ones the row class reads as strings. Every name here
            /// must match the strings StorageSystemRow passes to Get, Set and IsNull, because the
            /// row looks its columns up by these names.
            /// </summary>
            public StorageSystemDataTable() : base("StorageSystem", "StorageSystemId:Int32 DM_PlatformModelId:Int32 DM_OSId:Int32 ImportedModel ImportedOperatingSystemVersion IsImported:Boolean HasIOExpansionModule:Boolean") { }
            /// <summary>
            /// The cast depends on the table producing StorageSystemRow objects from NewRow. As
            /// with any DataTable.NewRow, the new row has this table's columns but is not in Rows
            /// until AddStorageSystemRow adds it, so the usual order is create, fill, then add.
            /// </summary>
            public StorageSystemRow NewStorageSystemRow() => (StorageSystemRow)NewRow();
            /// <summary>
            /// Add each row once: DataRowCollection.Add rejects a row that already belongs to a
            /// table.
            /// </summary>
            public void AddStorageSystemRow(StorageSystemRow row) => Rows.Add(row);
        }

        public partial class StorageSystemRow : PortableRow
        {
            /// <summary>
            /// Internal, so code outside this assembly gets rows only from NewStorageSystemRow,
            /// which supplies the builder; every row class below follows the same pattern.
            /// </summary>
            internal StorageSystemRow(DataRowBuilder builder) : base(builder) { }

            /// <summary>
            /// This column has no Is...Null partner, unlike the DM_ and Imported columns after it.
            /// Those partners mark which columns this class treats as possibly empty.
            /// </summary>
            public int StorageSystemId { get => Get<int>("StorageSystemId"); set => Set("StorageSystemId", value); }
            public int DM_PlatformModelId { get => Get<int>("DM_PlatformModelId"); set => Set("DM_PlatformModelId", value); }
            /// <summary>
            /// Call this before reading DM_PlatformModelId. An int cannot hold an absent value, so
            /// the getter's result alone cannot show that the cell is empty. The same applies to
            /// every Is...Null method on a value-type column below.
            /// </summary>
            public bool IsDM_PlatformModelIdNull() => IsNull("DM_PlatformModelId");
            public int DM_OSId { get => Get<int>("DM_OSId"); set => Set("DM_OSId", value); }
            public bool IsDM_OSIdNull() => IsNull("DM_OSId");
            public string ImportedModel { get => Get<string>("ImportedModel"); set => Set("ImportedModel", value); }
            public bool IsImportedModelNull() => IsNull("ImportedModel");
            public string ImportedOperatingSystemVersion { get => Get<string>("ImportedOperatingSystemVersion"); set => Set("ImportedOperatingSystemVersion", value); }
            public bool IsImportedOperatingSystemVersionNull() => IsNull("ImportedOperatingSystemVersion");
            /// <summary>
            /// Unlike HasIOExpansionModule on the next lines, IsImported has no null test in this
            /// class, so a caller reads it as a plain bool.
            /// </summary>
            public bool IsImported { get => Get<bool>("IsImported"); set => Set("IsImported", value); }
            public bool HasIOExpansionModule { get => Get<bool>("HasIOExpansionModule"); set => Set("HasIOExpansionModule", value); }
            public bool IsHasIOExpansionModuleNull() => IsNull("HasIOExpansionModule");
            /// <summary>
            /// Each Get...Rows method walks one named relation from this row down to its children.
            /// A storage system reaches its disk drives here directly and also through its
            /// controllers and shelves, because DiskDriveRow has parent accessors on all three
            /// relations.
            /// </summary>
            public ControllerRow[] GetControllerRows() => Children<ControllerRow>("FK_StorageSystem_Controller");
            public StackRow[] GetStackRows() => Children<StackRow>("FK_StorageSystem_Stack");
            public ShelfRow[] GetShelfRows() => Children<ShelfRow>("FK_StorageSystem_Shelf");
            public DiskDriveRow[] GetDiskDriveRows() => Children<DiskDriveRow>("FK_StorageSystem_DiskDrive");
        }

        public partial class ControllerDataTable : PortableTable<ControllerRow>
        {
            /// <summary>
            /// The three CommaDelimited columns each hold one string of comma-separated items.
            /// CommaDelimitedDictionary can read such text: "nfs=ABC,cifs=DEF" gives keys nfs and
            /// cifs with values ABC and DEF. Its ToString gives text to store back.
            /// </summary>
            public ControllerDataTable() : base("Controller", "ControllerId:Int32 StorageSystemId:Int32 Name ImportedSerialNumber ImportedSystemID CommaDelimitedLicenses CommaDelimitedOptions CommaDelimitedOnboardPortConfiguration") { }
            public ControllerRow NewControllerRow() => (ControllerRow)NewRow();
            public void AddControllerRow(ControllerRow row) => Rows.Add(row);
        }

        public partial class ControllerRow : PortableRow
        {
            internal ControllerRow(DataRowBuilder builder) : base(builder) { }

            public int ControllerId { get => Get<int>("ControllerId"); set => Set("ControllerId", value); }
            public int StorageSystemId { get => Get<int>("StorageSystemId"); set => Set("StorageSystemId", value); }
            public string Name { get => Get<string>("Name"); set => Set("Name", value); }
            public string ImportedSerialNumber { get => Get<string>("ImportedSerialNumber"); set => Set("ImportedSerialNumber", value); }
            public bool IsImportedSerialNumberNull() => IsNull("ImportedSerialNumber");
            public string ImportedSystemID { get => Get<string>("ImportedSystemID"); set => Set("ImportedSystemID", value); }
            public bool IsImportedSystemIDNull() => IsNull("ImportedSystemID");
            /// <summary>
            /// Passing this value to new CommaDelimitedDictionary gives an empty dictionary when
            /// the value is null or empty. Test IsCommaDelimitedLicensesNull first when a null cell
            /// must be told apart from an empty string.
            /// </summary>
            public string CommaDelimitedLicenses { get => Get<string>("CommaDelimitedLicenses"); set => Set("CommaDelimitedLicenses", value); }
            public bool IsCommaDelimitedLicensesNull() => IsNull("CommaDelimitedLicenses");
            public string CommaDelimitedOptions { get => Get<string>("CommaDelimitedOptions"); set => Set("CommaDelimitedOptions", value); }
            public bool IsCommaDelimitedOptionsNull() => IsNull("CommaDelimitedOptions");
            public string CommaDelimitedOnboardPortConfiguration { get => Get<string>("CommaDelimitedOnboardPortConfiguration"); set => Set("CommaDelimitedOnboardPortConfiguration", value); }
            public bool IsCommaDelimitedOnboardPortConfigurationNull() => IsNull("CommaDelimitedOnboardPortConfiguration");
            /// <summary>
            /// This accessor uses the relation name FK_StorageSystem_Controller, which
            /// StorageSystemRow.GetControllerRows walks from the other side. If the relation is
            /// renamed, both places must change together.
            /// </summary>
            public StorageSystemRow StorageSystemRow { get => Parent<StorageSystemRow>("FK_StorageSystem_Controller"); set => SetParent("FK_StorageSystem_Controller", value); }
            /// <summary>
            /// The same DiskDrive rows are also reached through shelves and storage systems.
            /// Counting drives by controller and counting them by shelf therefore walk different
            /// relations over one set of rows.
            /// </summary>
            public DiskDriveRow[] GetDiskDriveRows() => Children<DiskDriveRow>("FK_Controller_DiskDrive");
            public AggregateRow[] GetAggregateRows() => Children<AggregateRow>("FK_Controller_Aggregate");
            public CardRow[] GetCardRows() => Children<CardRow>("FK_Controller_Card");
            public VolumeRow[] GetVolumeRows() => Children<VolumeRow>("FK_Controller_Volume");
            public IGroupRow[] GetIGroupRows() => Children<IGroupRow>("FK_Controller_IGroup");
        }

        public partial class StackDataTable : PortableTable<StackRow>
        {
            /// <summary>
            /// A stack holds only its own id and the storage system id. Beyond that, all it records
            /// is which shelves share it, through FK_Stack_Shelf.
            /// </summary>
            public StackDataTable() : base("Stack", "StackId:Int32 StorageSystemId:Int32") { }
            public StackRow NewStackRow() => (StackRow)NewRow();
            public void AddStackRow(StackRow row) => Rows.Add(row);
        }

        public partial class StackRow : PortableRow
        {
            internal StackRow(DataRowBuilder builder) : base(builder) { }

            public int StackId { get => Get<int>("StackId"); set => Set("StackId", value); }
            public int StorageSystemId { get => Get<int>("StorageSystemId"); set => Set("StorageSystemId", value); }
            public StorageSystemRow StorageSystemRow { get => Parent<StorageSystemRow>("FK_StorageSystem_Stack"); set => SetParent("FK_StorageSystem_Stack", value); }
            public ShelfRow[] GetShelfRows() => Children<ShelfRow>("FK_Stack_Shelf");
        }

        public partial class ShelfDataTable : PortableTable<ShelfRow>
        {
            /// <summary>
            /// A shelf row carries both StorageSystemId and StackId, so it hangs from two parents.
            /// One parent is the storage system itself; the other is a stack that also belongs to a
            /// storage system.
            /// </summary>
            public ShelfDataTable() : base("Shelf", "ShelfId:Int32 StorageSystemId:Int32 StackId:Int32 DM_ShelfId:Int32 ImportedModelIdentifier ImportedLocation ImportedModuleIdentifier ImportedSerialNumber ImportedFirmwareVersion DriveSlotCount:Int32 ImportedChannel IsEmbedded:Boolean Number:Int32")
            {
                // No parser marks embedded shelves; a shelf is taken to be external (SDS's import reads it for each shelf).
                Columns["IsEmbedded"].DefaultValue = false;
            }
            public ShelfRow NewShelfRow() => (ShelfRow)NewRow();
            public void AddShelfRow(ShelfRow row) => Rows.Add(row);
        }

        public partial class ShelfRow : PortableRow
        {
            internal ShelfRow(DataRowBuilder builder) : base(builder) { }

            public int ShelfId { get => Get<int>("ShelfId"); set => Set("ShelfId", value); }
            public int StorageSystemId { get => Get<int>("StorageSystemId"); set => Set("StorageSystemId", value); }
            public int StackId { get => Get<int>("StackId"); set => Set("StackId", value); }
            public int DM_ShelfId { get => Get<int>("DM_ShelfId"); set => Set("DM_ShelfId", value); }
            public bool IsDM_ShelfIdNull() => IsNull("DM_ShelfId");
            public string ImportedModelIdentifier { get => Get<string>("ImportedModelIdentifier"); set => Set("ImportedModelIdentifier", value); }
            public bool IsImportedModelIdentifierNull() => IsNull("ImportedModelIdentifier");
            public string ImportedLocation { get => Get<string>("ImportedLocation"); set => Set("ImportedLocation", value); }
            public bool IsImportedLocationNull() => IsNull("ImportedLocation");
            public string ImportedModuleIdentifier { get => Get<string>("ImportedModuleIdentifier"); set => Set("ImportedModuleIdentifier", value); }
            public bool IsImportedModuleIdentifierNull() => IsNull("ImportedModuleIdentifier");
            public string ImportedSerialNumber { get => Get<string>("ImportedSerialNumber"); set => Set("ImportedSerialNumber", value); }
            public bool IsImportedSerialNumberNull() => IsNull("ImportedSerialNumber");
            public string ImportedFirmwareVersion { get => Get<string>("ImportedFirmwareVersion"); set => Set("ImportedFirmwareVersion", value); }
            public bool IsImportedFirmwareVersionNull() => IsNull("ImportedFirmwareVersion");
            /// <summary>
            /// DriveSlotCount is stored apart from the drive rows that GetDiskDriveRows returns,
            /// and neither is derived from the other here. For example, 24 slots with 20 drive rows
            /// differ by 4.
            /// </summary>
            public int DriveSlotCount { get => Get<int>("DriveSlotCount"); set => Set("DriveSlotCount", value); }
            public string ImportedChannel { get => Get<string>("ImportedChannel"); set => Set("ImportedChannel", value); }
            public bool IsImportedChannelNull() => IsNull("ImportedChannel");
            /// <summary>
            /// There is no null test because the table constructor gives this column a default of
            /// false. A row made by NewShelfRow reads false until it is set.
            /// </summary>
            public bool IsEmbedded { get => Get<bool>("IsEmbedded"); set => Set("IsEmbedded", value); }
            public int Number { get => Get<int>("Number"); set => Set("Number", value); }
            public bool IsNumberNull() => IsNull("Number");
            /// <summary>
            /// To move a shelf, set both StorageSystemRow and StackRow. Each setter names only its
            /// own relation, FK_StorageSystem_Shelf or FK_Stack_Shelf.
            /// </summary>
            public StorageSystemRow StorageSystemRow { get => Parent<StorageSystemRow>("FK_StorageSystem_Shelf"); set => SetParent("FK_StorageSystem_Shelf", value); }
            public StackRow StackRow { get => Parent<StackRow>("FK_Stack_Shelf"); set => SetParent("FK_Stack_Shelf", value); }
            public ShelfModuleRow[] GetShelfModuleRows() => Children<ShelfModuleRow>("FK_Shelf_ShelfModule");
            public DiskDriveRow[] GetDiskDriveRows() => Children<DiskDriveRow>("FK_Shelf_DiskDrive");
        }

        public partial class ShelfModuleDataTable : PortableTable<ShelfModuleRow>
        {
            /// <summary>
            /// Beyond their ids, shelf modules carry only a serial number. They are reached from a
            /// ShelfRow through FK_Shelf_ShelfModule.
            /// </summary>
            public ShelfModuleDataTable() : base("ShelfModule", "ShelfModuleId:Int32 ShelfId:Int32 ImportedSerialNumber") { }
            public ShelfModuleRow NewShelfModuleRow() => (ShelfModuleRow)NewRow();
            public void AddShelfModuleRow(ShelfModuleRow row) => Rows.Add(row);
        }

        public partial class ShelfModuleRow : PortableRow
        {
            internal ShelfModuleRow(DataRowBuilder builder) : base(builder) { }

            public int ShelfModuleId { get => Get<int>("ShelfModuleId"); set => Set("ShelfModuleId", value); }
            public int ShelfId { get => Get<int>("ShelfId"); set => Set("ShelfId", value); }
            public string ImportedSerialNumber { get => Get<string>("ImportedSerialNumber"); set => Set("ImportedSerialNumber", value); }
            public bool IsImportedSerialNumberNull() => IsNull("ImportedSerialNumber");
            public ShelfRow ShelfRow { get => Parent<ShelfRow>("FK_Shelf_ShelfModule"); set => SetParent("FK_Shelf_ShelfModule", value); }
        }

        public partial class DiskDriveDataTable : PortableTable<DiskDriveRow>
        {
            /// <summary>
            /// Capacities and drive speed are Decimal. The _KiB suffix gives the unit, so 1,000,000
            /// KiB is 1,024,000,000 bytes. ImportedShelfNumber is an Int32 kept separately from
            /// ShelfId, the id that points at a Shelf row.
            /// </summary>
            public DiskDriveDataTable() : base("DiskDrive", "DiskDriveId:Int32 StorageSystemId:Int32 ShelfId:Int32 OwningControllerId:Int32 RaidGroupId:Int32 Role DM_DriveId:Int32 ImportedSerialNumber ImportedModelIdentifier ImportedDevice ShelfBay:Int32 ImportedShelfNumber:Int32 ImportedRightSizedCapacity_KiB:Decimal ImportedPhysicalCapacity_KiB:Decimal ImportedVendor ImportedDriveSpeed:Decimal") { }
            public DiskDriveRow NewDiskDriveRow() => (DiskDriveRow)NewRow();
            public void AddDiskDriveRow(DiskDriveRow row) => Rows.Add(row);
        }

        public partial class DiskDriveRow : PortableRow
        {
            internal DiskDriveRow(DataRowBuilder builder) : base(builder) { }

            public int DiskDriveId { get => Get<int>("DiskDriveId"); set => Set("DiskDriveId", value); }
            public int StorageSystemId { get => Get<int>("StorageSystemId"); set => Set("StorageSystemId", value); }
            public int ShelfId { get => Get<int>("ShelfId"); set => Set("ShelfId", value); }
            public int OwningControllerId { get => Get<int>("OwningControllerId"); set => Set("OwningControllerId", value); }
            public bool IsOwningControllerIdNull() => IsNull("OwningControllerId");
            public int RaidGroupId { get => Get<int>("RaidGroupId"); set => Set("RaidGroupId", value); }
            public bool IsRaidGroupIdNull() => IsNull("RaidGroupId");
            public string Role { get => Get<string>("Role"); set => Set("Role", value); }
            public bool IsRoleNull() => IsNull("Role");
            public int DM_DriveId { get => Get<int>("DM_DriveId"); set => Set("DM_DriveId", value); }
            public bool IsDM_DriveIdNull() => IsNull("DM_DriveId");
            public string ImportedSerialNumber { get => Get<string>("ImportedSerialNumber"); set => Set("ImportedSerialNumber", value); }
            public bool IsImportedSerialNumberNull() => IsNull("ImportedSerialNumber");
            public string ImportedModelIdentifier { get => Get<string>("ImportedModelIdentifier"); set => Set("ImportedModelIdentifier", value); }
            public bool IsImportedModelIdentifierNull() => IsNull("ImportedModelIdentifier");
            public string ImportedDevice { get => Get<string>("ImportedDevice"); set => Set("ImportedDevice", value); }
            public bool IsImportedDeviceNull() => IsNull("ImportedDevice");
            public int ShelfBay { get => Get<int>("ShelfBay"); set => Set("ShelfBay", value); }
            public bool IsShelfBayNull() => IsNull("ShelfBay");
            public int ImportedShelfNumber { get => Get<int>("ImportedShelfNumber"); set => Set("ImportedShelfNumber", value); }
            public bool IsImportedShelfNumberNull() => IsNull("ImportedShelfNumber");
            /// <summary>
            /// The two capacities and ImportedDriveSpeed have no null tests in this class, unlike
            /// ShelfBay and ImportedShelfNumber, so callers read them directly as decimals.
            /// </summary>
            public decimal ImportedRightSizedCapacity_KiB { get => Get<decimal>("ImportedRightSizedCapacity_KiB"); set => Set("ImportedRightSizedCapacity_KiB", value); }
            public decimal ImportedPhysicalCapacity_KiB { get => Get<decimal>("ImportedPhysicalCapacity_KiB"); set => Set("ImportedPhysicalCapacity_KiB", value); }
            public string ImportedVendor { get => Get<string>("ImportedVendor"); set => Set("ImportedVendor", value); }
            public bool IsImportedVendorNull() => IsNull("ImportedVendor");
            public decimal ImportedDriveSpeed { get => Get<decimal>("ImportedDriveSpeed"); set => Set("ImportedDriveSpeed", value); }
            /// <summary>
            /// A drive has four parent accessors, each over its own relation: storage system,
            /// shelf, controller and RAID group. A drive is tied to an aggregate only through
            /// RaidGroupRow.AggregateRow, because this row has no aggregate relation of its own.
            /// </summary>
            public StorageSystemRow StorageSystemRow { get => Parent<StorageSystemRow>("FK_StorageSystem_DiskDrive"); set => SetParent("FK_StorageSystem_DiskDrive", value); }
            public ShelfRow ShelfRow { get => Parent<ShelfRow>("FK_Shelf_DiskDrive"); set => SetParent("FK_Shelf_DiskDrive", value); }
            public ControllerRow ControllerRow { get => Parent<ControllerRow>("FK_Controller_DiskDrive"); set => SetParent("FK_Controller_DiskDrive", value); }
            public RaidGroupRow RaidGroupRow { get => Parent<RaidGroupRow>("FK_RaidGroup_DiskDrive"); set => SetParent("FK_RaidGroup_DiskDrive", value); }
        }

        public partial class AggregateDataTable : PortableTable<AggregateRow>
        {
            /// <summary>
            /// CommaDelimitedStatus can hold text such as "raid_dp, aggr, raidsize=16".
            /// CommaDelimitedDictionary trims each item and reads it as raid_dp and aggr with empty
            /// values and raidsize with 16. Its ToString writes the bare keys back without "=" and
            /// without the spaces.
            /// </summary>
            public AggregateDataTable() : base("Aggregate", "AggregateId:Int32 ControllerId:Int32 Name SnapReserve:Int32 CommaDelimitedOptions CommaDelimitedStatus SnapSched AggregateType IsImported:Boolean")
            {
                // A column of a class type is added here with Columns.Add and its CLR type, after
                // the base constructor has built the listed columns. The row reads this column
                // back as ConsumptionInformation.
                Columns.Add("AggregateConsumptionInformation", typeof(ConsumptionInformation));
            }
            public AggregateRow NewAggregateRow() => (AggregateRow)NewRow();
            public void AddAggregateRow(AggregateRow row) => Rows.Add(row);
        }

        public partial class AggregateRow : PortableRow
        {
            internal AggregateRow(DataRowBuilder builder) : base(builder) { }

            public int AggregateId { get => Get<int>("AggregateId"); set => Set("AggregateId", value); }
            public int ControllerId { get => Get<int>("ControllerId"); set => Set("ControllerId", value); }
            public bool IsControllerIdNull() => IsNull("ControllerId");
            public string Name { get => Get<string>("Name"); set => Set("Name", value); }
            public bool IsNameNull() => IsNull("Name");
            public int SnapReserve { get => Get<int>("SnapReserve"); set => Set("SnapReserve", value); }
            public bool IsSnapReserveNull() => IsNull("SnapReserve");
            public string CommaDelimitedOptions { get => Get<string>("CommaDelimitedOptions"); set => Set("CommaDelimitedOptions", value); }
            public bool IsCommaDelimitedOptionsNull() => IsNull("CommaDelimitedOptions");
            public string CommaDelimitedStatus { get => Get<string>("CommaDelimitedStatus"); set => Set("CommaDelimitedStatus", value); }
            public bool IsCommaDelimitedStatusNull() => IsNull("CommaDelimitedStatus");
            public string SnapSched { get => Get<string>("SnapSched"); set => Set("SnapSched", value); }
            public bool IsSnapSchedNull() => IsNull("SnapSched");
            public string AggregateType { get => Get<string>("AggregateType"); set => Set("AggregateType", value); }
            public bool IsImported { get => Get<bool>("IsImported"); set => Set("IsImported", value); }
            public bool IsIsImportedNull() => IsNull("IsImported");
            /// <summary>
            /// The cell holds the ConsumptionInformation object itself, not text, with its figures
            /// in KB. This class offers no null test for it.
            /// </summary>
            public ConsumptionInformation AggregateConsumptionInformation { get => Get<ConsumptionInformation>("AggregateConsumptionInformation"); set => Set("AggregateConsumptionInformation", value); }
            public ControllerRow ControllerRow { get => Parent<ControllerRow>("FK_Controller_Aggregate"); set => SetParent("FK_Controller_Aggregate", value); }
            /// <summary>
            /// An aggregate reaches its disks only through its RAID groups: call GetRaidGroupRows,
            /// then GetDiskDriveRows on each RaidGroupRow.
            /// </summary>
            public RaidGroupRow[] GetRaidGroupRows() => Children<RaidGroupRow>("FK_Aggregate_RaidGroup");
            public VolumeRow[] GetVolumeRows() => Children<VolumeRow>("FK_Aggregate_Volume");
        }

        public partial class RaidGroupDataTable : PortableTable<RaidGroupRow>
        {
            /// <summary>
            /// A RAID group has no name column. PlexNumber and RaidGroupNumber are Int32, and the
            /// row class offers no null test for either.
            /// </summary>
            public RaidGroupDataTable() : base("RaidGroup", "RaidGroupId:Int32 AggregateId:Int32 PlexNumber:Int32 RaidGroupNumber:Int32") { }
            public RaidGroupRow NewRaidGroupRow() => (RaidGroupRow)NewRow();
            public void AddRaidGroupRow(RaidGroupRow row) => Rows.Add(row);
        }

        public partial class RaidGroupRow : PortableRow
        {
            internal RaidGroupRow(DataRowBuilder builder) : base(builder) { }

            public int RaidGroupId { get => Get<int>("RaidGroupId"); set => Set("RaidGroupId", value); }
            public int AggregateId { get => Get<int>("AggregateId"); set => Set("AggregateId", value); }
            public int PlexNumber { get => Get<int>("PlexNumber"); set => Set("PlexNumber", value); }
            public int RaidGroupNumber { get => Get<int>("RaidGroupNumber"); set => Set("RaidGroupNumber", value); }
            public DiskDriveRow[] GetDiskDriveRows() => Children<DiskDriveRow>("FK_RaidGroup_DiskDrive");
            public AggregateRow AggregateRow { get => Parent<AggregateRow>("FK_Aggregate_RaidGroup"); set => SetParent("FK_Aggregate_RaidGroup", value); }
        }

        public partial class CardDataTable : PortableTable<CardRow>
        {
            /// <summary>
            /// ControllerId has a null test on the row, but Slot does not, so a card row is read
            /// with an Int32 slot in every case.
            /// </summary>
            public CardDataTable() : base("Card", "CardId:Int32 ControllerId:Int32 PartNumberMask Slot:Int32") { }
            public CardRow NewCardRow() => (CardRow)NewRow();
            public void AddCardRow(CardRow row) => Rows.Add(row);
        }

        public partial class CardRow : PortableRow
        {
            internal CardRow(DataRowBuilder builder) : base(builder) { }

            public int CardId { get => Get<int>("CardId"); set => Set("CardId", value); }
            public int ControllerId { get => Get<int>("ControllerId"); set => Set("ControllerId", value); }
            public bool IsControllerIdNull() => IsNull("ControllerId");
            public string PartNumberMask { get => Get<string>("PartNumberMask"); set => Set("PartNumberMask", value); }
            public int Slot { get => Get<int>("Slot"); set => Set("Slot", value); }
            public ControllerRow ControllerRow { get => Parent<ControllerRow>("FK_Controller_Card"); set => SetParent("FK_Controller_Card", value); }
        }

        public partial class VolumeDataTable : PortableTable<VolumeRow>
        {
            /// <summary>
            /// ProvisionedSize_Bytes is Int64, which holds byte counts past Int32's 2,147,483,647.
            /// A 10 GiB volume is 10,737,418,240 bytes. SnapReserve_Pct is a whole percentage
            /// stored as Int32.
            /// </summary>
            public VolumeDataTable() : base("Volume", "VolumeId:Int32 ControllerId:Int32 AggregateId:Int32 Name ProvisionedSize_Bytes:Int64 SecurityStyle CommaDelimitedOptions CommaDelimitedStatus CommaDelimitedVolAutoSizeSettings CommaDelimitedSnapshotAutoDeleteSettings SnapSched SnapReserve_Pct:Int32 HasClone:Boolean")
            {
                Columns.Add("VolumeConsumptionInformation", typeof(ConsumptionInformation));
                // A single cell holds the volume's whole snapshot list as a SnapShotInfo array.
                Columns.Add("ImportedSnapShotsDetails", typeof(SnapShotInfo[]));
                // No parser marks clones; a volume is taken to have none (the analyzer reads it for each volume).
                Columns["HasClone"].DefaultValue = false;
            }
            public VolumeRow NewVolumeRow() => (VolumeRow)NewRow();
            public void AddVolumeRow(VolumeRow row) => Rows.Add(row);
        }

        public partial class VolumeRow : PortableRow
        {
            internal VolumeRow(DataRowBuilder builder) : base(builder) { }

            public int VolumeId { get => Get<int>("VolumeId"); set => Set("VolumeId", value); }
            public int ControllerId { get => Get<int>("ControllerId"); set => Set("ControllerId", value); }
            public bool IsControllerIdNull() => IsNull("ControllerId");
            public int AggregateId { get => Get<int>("AggregateId"); set => Set("AggregateId", value); }
            public string Name { get => Get<string>("Name"); set => Set("Name", value); }
            public long ProvisionedSize_Bytes { get => Get<long>("ProvisionedSize_Bytes"); set => Set("ProvisionedSize_Bytes", value); }
            public bool IsProvisionedSize_BytesNull() => IsNull("ProvisionedSize_Bytes");
            public string SecurityStyle { get => Get<string>("SecurityStyle"); set => Set("SecurityStyle", value); }
            public bool IsSecurityStyleNull() => IsNull("SecurityStyle");
            public string CommaDelimitedOptions { get => Get<string>("CommaDelimitedOptions"); set => Set("CommaDelimitedOptions", value); }
            public bool IsCommaDelimitedOptionsNull() => IsNull("CommaDelimitedOptions");
            public string CommaDelimitedStatus { get => Get<string>("CommaDelimitedStatus"); set => Set("CommaDelimitedStatus", value); }
            public bool IsCommaDelimitedStatusNull() => IsNull("CommaDelimitedStatus");
            /// <summary>
            /// The auto-size and snapshot auto-delete settings use the same comma-delimited text as
            /// the options and status columns. When CommaDelimitedDictionary reads them, a key
            /// given twice keeps its later value: "a=1,a=2" gives a with 2.
            /// </summary>
            public string CommaDelimitedVolAutoSizeSettings { get => Get<string>("CommaDelimitedVolAutoSizeSettings"); set => Set("CommaDelimitedVolAutoSizeSettings", value); }
            public bool IsCommaDelimitedVolAutoSizeSettingsNull() => IsNull("CommaDelimitedVolAutoSizeSettings");
            public string CommaDelimitedSnapshotAutoDeleteSettings { get => Get<string>("CommaDelimitedSnapshotAutoDeleteSettings"); set => Set("CommaDelimitedSnapshotAutoDeleteSettings", value); }
            public bool IsCommaDelimitedSnapshotAutoDeleteSettingsNull() => IsNull("CommaDelimitedSnapshotAutoDeleteSettings");
            public string SnapSched { get => Get<string>("SnapSched"); set => Set("SnapSched", value); }
            public bool IsSnapSchedNull() => IsNull("SnapSched");
            public int SnapReserve_Pct { get => Get<int>("SnapReserve_Pct"); set => Set("SnapReserve_Pct", value); }
            public bool IsSnapReserve_PctNull() => IsNull("SnapReserve_Pct");
            /// <summary>
            /// There is no null test because the table sets the column's default to false, so a new
            /// row reads false until it is set.
            /// </summary>
            public bool HasClone { get => Get<bool>("HasClone"); set => Set("HasClone", value); }
            public ConsumptionInformation VolumeConsumptionInformation { get => Get<ConsumptionInformation>("VolumeConsumptionInformation"); set => Set("VolumeConsumptionInformation", value); }
            public SnapShotInfo[] ImportedSnapShotsDetails { get => Get<SnapShotInfo[]>("ImportedSnapShotsDetails"); set => Set("ImportedSnapShotsDetails", value); }
            public ControllerRow ControllerRow { get => Parent<ControllerRow>("FK_Controller_Volume"); set => SetParent("FK_Controller_Volume", value); }
            /// <summary>
            /// A volume points at both its controller and its aggregate. The aggregate's own
            /// controller is reached through AggregateRow.ControllerRow, a relation separate from
            /// this row's FK_Controller_Volume.
            /// </summary>
            public AggregateRow AggregateRow { get => Parent<AggregateRow>("FK_Aggregate_Volume"); set => SetParent("FK_Aggregate_Volume", value); }
            public QtreeRow[] GetQtreeRows() => Children<QtreeRow>("FK_Volume_Qtree");
            /// <summary>
            /// ExtendsVolumeRow.ContainsLUNs is true exactly when this array has an element. It
            /// therefore counts only LUNs linked through FK_Volume_Lun, including those that are
            /// also in one of the volume's qtrees.
            /// </summary>
            public LunRow[] GetLunRows() => Children<LunRow>("FK_Volume_Lun");
        }

        public partial class QtreeDataTable : PortableTable<QtreeRow>
        {
            /// <summary>
            /// A qtree keeps its own SecurityStyle beside the volume's. Each value is read from its
            /// own row, and nothing here falls back from one to the other.
            /// </summary>
            public QtreeDataTable() : base("Qtree", "QtreeId:Int32 VolumeId:Int32 Name SecurityStyle") { }
            public QtreeRow NewQtreeRow() => (QtreeRow)NewRow();
            public void AddQtreeRow(QtreeRow row) => Rows.Add(row);
        }

        public partial class QtreeRow : PortableRow
        {
            internal QtreeRow(DataRowBuilder builder) : base(builder) { }

            public int QtreeId { get => Get<int>("QtreeId"); set => Set("QtreeId", value); }
            public int VolumeId { get => Get<int>("VolumeId"); set => Set("VolumeId", value); }
            public string Name { get => Get<string>("Name"); set => Set("Name", value); }
            public bool IsNameNull() => IsNull("Name");
            public string SecurityStyle { get => Get<string>("SecurityStyle"); set => Set("SecurityStyle", value); }
            public bool IsSecurityStyleNull() => IsNull("SecurityStyle");
            public VolumeRow VolumeRow { get => Parent<VolumeRow>("FK_Volume_Qtree"); set => SetParent("FK_Volume_Qtree", value); }
            /// <summary>
            /// Returns only the LUNs linked through FK_Qtree_Lun. VolumeRow.GetLunRows is the list
            /// to use for every LUN in a volume.
            /// </summary>
            public LunRow[] GetLunRows() => Children<LunRow>("FK_Qtree_Lun");
        }

        public partial class LunDataTable : PortableTable<LunRow>
        {
            /// <summary>
            /// Size_Bytes is Int64: a 4 TiB LUN is 4,398,046,511,104 bytes. FullPath is stored as
            /// text next to the VolumeId and QtreeId links, and neither is computed from the other
            /// here.
            /// </summary>
            public LunDataTable() : base("Lun", "LunId:Int32 VolumeId:Int32 QtreeId:Int32 FullPath MultiProtocolType Size_Bytes:Int64 SpaceReservationIsEnabled:Boolean") { }
            public LunRow NewLunRow() => (LunRow)NewRow();
            public void AddLunRow(LunRow row) => Rows.Add(row);
        }

        public partial class LunRow : PortableRow
        {
            internal LunRow(DataRowBuilder builder) : base(builder) { }

            public int LunId { get => Get<int>("LunId"); set => Set("LunId", value); }
            public int VolumeId { get => Get<int>("VolumeId"); set => Set("VolumeId", value); }
            public int QtreeId { get => Get<int>("QtreeId"); set => Set("QtreeId", value); }
            public string FullPath { get => Get<string>("FullPath"); set => Set("FullPath", value); }
            public bool IsFullPathNull() => IsNull("FullPath");
            public string MultiProtocolType { get => Get<string>("MultiProtocolType"); set => Set("MultiProtocolType", value); }
            public bool IsMultiProtocolTypeNull() => IsNull("MultiProtocolType");
            public long Size_Bytes { get => Get<long>("Size_Bytes"); set => Set("Size_Bytes", value); }
            public bool IsSize_BytesNull() => IsNull("Size_Bytes");
            public bool SpaceReservationIsEnabled { get => Get<bool>("SpaceReservationIsEnabled"); set => Set("SpaceReservationIsEnabled", value); }
            public bool IsSpaceReservationIsEnabledNull() => IsNull("SpaceReservationIsEnabled");
            public VolumeRow VolumeRow { get => Parent<VolumeRow>("FK_Volume_Lun"); set => SetParent("FK_Volume_Lun", value); }
            public QtreeRow QtreeRow { get => Parent<QtreeRow>("FK_Qtree_Lun"); set => SetParent("FK_Qtree_Lun", value); }
            /// <summary>
            /// A LUN reaches igroups only through LunMapping rows, one for each pairing. A LUN
            /// mapped to two igroups has two LunMapping rows, each with its own Address.
            /// </summary>
            public LunMappingRow[] GetLunMappingRows() => Children<LunMappingRow>("FK_Lun_LunMapping");
        }

        public partial class LunMappingDataTable : PortableTable<LunMappingRow>
        {
            /// <summary>
            /// Each row joins one LUN to one igroup. Address is stored per mapping, so the same LUN
            /// can carry a different Address in each igroup it is mapped to.
            /// </summary>
            public LunMappingDataTable() : base("LunMapping", "LunMappingId:Int32 LunId:Int32 IGroupId:Int32 Address:Int32") { }
            public LunMappingRow NewLunMappingRow() => (LunMappingRow)NewRow();
            public void AddLunMappingRow(LunMappingRow row) => Rows.Add(row);
        }

        public partial class LunMappingRow : PortableRow
        {
            internal LunMappingRow(DataRowBuilder builder) : base(builder) { }

            public int LunMappingId { get => Get<int>("LunMappingId"); set => Set("LunMappingId", value); }
            public int LunId { get => Get<int>("LunId"); set => Set("LunId", value); }
            public int IGroupId { get => Get<int>("IGroupId"); set => Set("IGroupId", value); }
            public int Address { get => Get<int>("Address"); set => Set("Address", value); }
            public LunRow LunRow { get => Parent<LunRow>("FK_Lun_LunMapping"); set => SetParent("FK_Lun_LunMapping", value); }
            public IGroupRow IGroupRow { get => Parent<IGroupRow>("FK_IGroup_LunMapping"); set => SetParent("FK_IGroup_LunMapping", value); }
        }

        public partial class IGroupDataTable : PortableTable<IGroupRow>
        {
            /// <summary>
            /// SpaceDelimitedMemberList separates members with spaces, not commas, so
            /// CommaDelimitedDictionary does not split it. "a b" would read as the single key "a b"
            /// with an empty value.
            /// </summary>
            public IGroupDataTable() : base("IGroup", "IGroupId:Int32 ControllerId:Int32 Name OSType Protocol SpaceDelimitedMemberList") { }
            public IGroupRow NewIGroupRow() => (IGroupRow)NewRow();
            public void AddIGroupRow(IGroupRow row) => Rows.Add(row);
        }

        public partial class IGroupRow : PortableRow
        {
            internal IGroupRow(DataRowBuilder builder) : base(builder) { }

            public int IGroupId { get => Get<int>("IGroupId"); set => Set("IGroupId", value); }
            public int ControllerId { get => Get<int>("ControllerId"); set => Set("ControllerId", value); }
            public string Name { get => Get<string>("Name"); set => Set("Name", value); }
            public bool IsNameNull() => IsNull("Name");
            public string OSType { get => Get<string>("OSType"); set => Set("OSType", value); }
            public bool IsOSTypeNull() => IsNull("OSType");
            public string Protocol { get => Get<string>("Protocol"); set => Set("Protocol", value); }
            public bool IsProtocolNull() => IsNull("Protocol");
            public string SpaceDelimitedMemberList { get => Get<string>("SpaceDelimitedMemberList"); set => Set("SpaceDelimitedMemberList", value); }
            public bool IsSpaceDelimitedMemberListNull() => IsNull("SpaceDelimitedMemberList");
            /// <summary>
            /// An igroup reaches its LUNs only through GetLunMappingRows, then each mapping's
            /// LunRow. It belongs to one controller through FK_Controller_IGroup.
            /// </summary>
            public LunMappingRow[] GetLunMappingRows() => Children<LunMappingRow>("FK_IGroup_LunMapping");
            public ControllerRow ControllerRow { get => Parent<ControllerRow>("FK_Controller_IGroup"); set => SetParent("FK_Controller_IGroup", value); }
        }
    }
}
