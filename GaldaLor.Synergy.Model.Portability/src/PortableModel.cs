/*
 * The portable model: a typed DataSet holding storage systems as plain rows (systems, controllers,
 * stacks, shelves, shelf modules, drives, aggregates, RAID groups, cards, volumes, qtrees, LUNs,
 * LUN mappings and igroups), so a scenario, an ASUP parse or a sizing result can be saved as XML
 * and read back. Every table has an Id key numbered from 1; children point at parents through Id
 * columns joined by the relations below, each with a foreign key constraint, so a child row is
 * added after its parents. Catalogue ids (DM_*) are looked up in DataManagerBasics.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using GaldaLor.Synergy.Data;

namespace GaldaLor.Synergy.Model.Portability
{
    [Serializable]
    public partial class PortableModel : DataSet
    {
        /// <summary>
        /// Each relation as "name parentTable.column childTable.column".
        /// </summary>
        static readonly string[] relations =
        {
            "FK_StorageSystem_Controller StorageSystem.StorageSystemId Controller.StorageSystemId",
            "FK_StorageSystem_Stack StorageSystem.StorageSystemId Stack.StorageSystemId",
            "FK_StorageSystem_Shelf StorageSystem.StorageSystemId Shelf.StorageSystemId",
            "FK_Stack_Shelf Stack.StackId Shelf.StackId",
            "FK_Shelf_ShelfModule Shelf.ShelfId ShelfModule.ShelfId",
            "FK_StorageSystem_DiskDrive StorageSystem.StorageSystemId DiskDrive.StorageSystemId",
            "FK_Shelf_DiskDrive Shelf.ShelfId DiskDrive.ShelfId",
            "FK_Controller_DiskDrive Controller.ControllerId DiskDrive.OwningControllerId",
            "FK_RaidGroup_DiskDrive RaidGroup.RaidGroupId DiskDrive.RaidGroupId",
            "FK_Controller_Aggregate Controller.ControllerId Aggregate.ControllerId",
            "FK_Aggregate_RaidGroup Aggregate.AggregateId RaidGroup.AggregateId",
            "FK_Controller_Card Controller.ControllerId Card.ControllerId",
            "FK_Controller_Volume Controller.ControllerId Volume.ControllerId",
            "FK_Aggregate_Volume Aggregate.AggregateId Volume.AggregateId",
            "FK_Volume_Qtree Volume.VolumeId Qtree.VolumeId",
            "FK_Volume_Lun Volume.VolumeId Lun.VolumeId",
            "FK_Qtree_Lun Qtree.QtreeId Lun.QtreeId",
            "FK_Lun_LunMapping Lun.LunId LunMapping.LunId",
            "FK_IGroup_LunMapping IGroup.IGroupId LunMapping.IGroupId",
            "FK_Controller_IGroup Controller.ControllerId IGroup.ControllerId",
        };

        private DM dataManagerBasics;

        public PortableModel()
        {
            DataSetName = "PortableModel";
            Tables.AddRange(new DataTable[]
            {
                new StorageSystemDataTable(),
                new ControllerDataTable(),
                new StackDataTable(),
                new ShelfDataTable(),
                new ShelfModuleDataTable(),
                new DiskDriveDataTable(),
                new AggregateDataTable(),
                new RaidGroupDataTable(),
                new CardDataTable(),
                new VolumeDataTable(),
                new QtreeDataTable(),
                new LunDataTable(),
                new LunMappingDataTable(),
                new IGroupDataTable(),
            });
            foreach (var relation in relations)
            {
                var parts = relation.Split(' ', '.');
                Relations.Add(parts[0], Tables[parts[1]].Columns[parts[2]], Tables[parts[3]].Columns[parts[4]]);
            }
        }

        public StorageSystemDataTable StorageSystem => (StorageSystemDataTable)Tables["StorageSystem"];
        public ControllerDataTable Controller => (ControllerDataTable)Tables["Controller"];
        public StackDataTable Stack => (StackDataTable)Tables["Stack"];
        public ShelfDataTable Shelf => (ShelfDataTable)Tables["Shelf"];
        public ShelfModuleDataTable ShelfModule => (ShelfModuleDataTable)Tables["ShelfModule"];
        public DiskDriveDataTable DiskDrive => (DiskDriveDataTable)Tables["DiskDrive"];
        public AggregateDataTable Aggregate => (AggregateDataTable)Tables["Aggregate"];
        public RaidGroupDataTable RaidGroup => (RaidGroupDataTable)Tables["RaidGroup"];
        public CardDataTable Card => (CardDataTable)Tables["Card"];
        public VolumeDataTable Volume => (VolumeDataTable)Tables["Volume"];
        public QtreeDataTable Qtree => (QtreeDataTable)Tables["Qtree"];
        public LunDataTable Lun => (LunDataTable)Tables["Lun"];
        public LunMappingDataTable LunMapping => (LunMappingDataTable)Tables["LunMapping"];
        public IGroupDataTable IGroup => (IGroupDataTable)Tables["IGroup"];

        /// <summary>
        /// The catalogue the DM_* ids refer to: the shared one unless a caller sets another.
        /// </summary>
        public DM DataManagerBasics
        {
            get { return dataManagerBasics ?? LazyDataManagerLoader.DataManager; }
            set { dataManagerBasics = value; }
        }

        public ControllerRow AssertNewSystemFromImport(string model, string systemId)
        {
            return AssertNewSystemFromImport(model, systemId, null);
        }

        /// <summary>
        /// Returns the controller already imported under systemId, if any. Otherwise adds it: to
        /// its partner's system when the partner was imported first, else to a new imported system
        /// of the given model, together with a partner controller when a partner id is given ("-"
        /// means none), so the partner's own ASUP later finds its controller here.
        /// </summary>
        public ControllerRow AssertNewSystemFromImport(string model, string systemId, string partnerSystemId)
        {
            var controller = FindControllerBySystemId(systemId);
            if (controller != null)
                return controller;

            var hasPartner = !string.IsNullOrEmpty(partnerSystemId) && partnerSystemId != "-";
            var partner = hasPartner ? FindControllerBySystemId(partnerSystemId) : null;
            StorageSystemRow system;
            if (partner != null)
            {
                system = partner.StorageSystemRow;
            }
            else
            {
                system = StorageSystem.NewStorageSystemRow();
                system.ImportedModel = model;
                system.IsImported = true;
                system.HasIOExpansionModule = false;
                StorageSystem.AddStorageSystemRow(system);
                if (hasPartner)
                    AddController(system, null).ImportedSystemID = partnerSystemId;
            }

            controller = AddController(system, null);
            controller.ImportedSystemID = systemId;
            return controller;
        }

        /// <summary>
        /// Adds a new (not imported) system of the given platform with one controller per name.
        /// </summary>
        public StorageSystemRow AddNewSystem(DM.PlatformModelRow platformModel, IEnumerable<string> controllerNames)
        {
            var system = StorageSystem.NewStorageSystemRow();
            system.DM_PlatformModelId = platformModel.PlatformModelId;
            system.ImportedModel = platformModel.Name;
            system.IsImported = false;
            StorageSystem.AddStorageSystemRow(system);
            foreach (var name in controllerNames)
                AddController(system, name);
            return system;
        }

        private ControllerRow FindControllerBySystemId(string systemId)
        {
            return Controller.FirstOrDefault(c => c.ImportedSystemID == systemId);
        }

        private ControllerRow AddController(StorageSystemRow system, string name)
        {
            var controller = Controller.NewControllerRow();
            controller.StorageSystemRow = system;
            controller.Name = name;
            Controller.AddControllerRow(controller);
            return controller;
        }

        public partial class StorageSystemRow
        {
            /// <summary>
            /// The catalogue platform of DM_PlatformModelId; null when the id is unset or unknown.
            /// </summary>
            public DM.PlatformModelRow PlatformModel =>
                IsDM_PlatformModelIdNull() ? null : (DM.PlatformModelRow)Model.DataManagerBasics.PlatformModel.Rows.Find(DM_PlatformModelId);

            /// <summary>
            /// The system's drives that no controller owns yet.
            /// </summary>
            public IEnumerable<DiskDriveRow> UnOwnedDiskDrives => GetDiskDriveRows().Where(d => d.IsOwningControllerIdNull());

            public ControllerRow GetControllerBySystemId(string systemId)
            {
                return GetControllerRows().FirstOrDefault(c => c.ImportedSystemID == systemId);
            }

            /// <summary>
            /// Adds a shelf of the named catalogue model (e.g. "DS4243") to this system, taking its
            /// catalogue id and slot count.
            /// </summary>
            public ShelfRow AddShelfByModelIdentifier(string shelfName)
            {
                var dmShelf = Model.DataManagerBasics.Shelf.First(s => s.ShelfName == shelfName);
                var shelf = Model.Shelf.NewShelfRow();
                shelf.StorageSystemRow = this;
                shelf.ImportedModelIdentifier = shelfName;
                shelf.DM_ShelfId = dmShelf.ShelfId;
                shelf.DriveSlotCount = dmShelf.DriveSlotCount;
                Model.Shelf.AddShelfRow(shelf);
                return shelf;
            }
        }

        public partial class ShelfRow
        {
            public DM.ShelfRow ShelfModel =>
                IsDM_ShelfIdNull() ? null : Model.DataManagerBasics.Shelf.FindByShelfId(DM_ShelfId);

            /// <summary>
            /// Fills every bay of the shelf with a spare drive of the catalogue part number given.
            /// </summary>
            public void FillWithDisks(string partNumber)
            {
                var dmDrive = Model.DataManagerBasics.Drive.First(d => d.PartNumber == partNumber);
                for (int bay = 0; bay < DriveSlotCount; bay++)
                {
                    var drive = Model.DiskDrive.NewDiskDriveRow();
                    drive.StorageSystemRow = StorageSystemRow;
                    drive.ShelfRow = this;
                    drive.ShelfBay = bay;
                    drive.Role = "spare";
                    drive.DM_DriveId = dmDrive.DriveId;
                    drive.ImportedRightSizedCapacity_KiB = dmDrive.RightSizedCapacity_KiB;
                    drive.ImportedPhysicalCapacity_KiB = dmDrive.HighPhysCapacity_KiB;
                    drive.ImportedDriveSpeed = dmDrive.DriveSpeed;
                    Model.DiskDrive.AddDiskDriveRow(drive);
                }
            }
        }

        public partial class DiskDriveRow
        {
            /// <summary>
            /// The catalogue drive: by DM_DriveId, or else (a drive read from an ASUP) the one whose part
            /// number is the imported model identifier; null when there is none.
            /// </summary>
            public DM.DriveRow DriveModel =>
                !IsDM_DriveIdNull() ? (DM.DriveRow)Model.DataManagerBasics.Drive.Rows.Find(DM_DriveId)
                : Model.DataManagerBasics.Drive.FirstOrDefault(d => d.PartNumber == ImportedModelIdentifier);
        }

        public partial class AggregateDataTable
        {
            public AggregateRow FindAggregateOwnedByController(string name, int controllerId)
            {
                return this.FirstOrDefault(a => !a.IsControllerIdNull() && a.ControllerId == controllerId && a.Name == name);
            }
        }
    }

    public static class PortableModelFactory
    {
        public static PortableModel MakePortableModel()
        {
            return new PortableModel();
        }
    }
}
