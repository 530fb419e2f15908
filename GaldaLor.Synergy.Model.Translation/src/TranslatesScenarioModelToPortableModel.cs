/*
 * Turns a ScenarioModel into a new PortableModel in two passes. The first pass walks down from
 * each storage system through drives, stacks, shelves, controllers, cards, aggregates, RAID
 * groups, volumes, qtrees, LUNs, igroups and LUN mappings. It creates one detached row for each
 * distinct source object and records it in a per-type dictionary keyed by that object. The second
 * pass, WireMaps, finds each object's parents in those dictionaries, sets the row's parent links
 * and only then adds the row to its table. GetResult runs both passes, because the maps and the
 * target model exist only after its initialization steps. Empty controller and aggregate names are
 * filled in on the source objects themselves.
 */
namespace GaldaLor.Synergy.Model.Translation
{
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using GaldaLor.Synergy.Model.Things;
    using GaldaLor.Synergy.Model.Building;
    using GaldaLor.Synergy.Core.ModelSupport;
    using GaldaLor.Synergy.Model.Portability;
    using GaldaLor.Synergy.CommonMath;
    using Lun = GaldaLor.Synergy.Model.Things.Lun;

    /// <summary>
    /// Each instance wraps one ScenarioModel. The target model and all maps are recreated on every
    /// GetResult call, so repeated calls return separate PortableModel objects built from the
    /// source as it is at that moment.
    /// </summary>
    public class TranslatesScenarioModelToPortableModel
    {
        // source of the data to be copied
        private ScenarioModel source;

        // destination of the PortableModel object once PortableModel is built.
        private PortableModel model;

        // two pass construction of the model using the target data structures before WireMaps()
        private Dictionary<StorageSystem, PortableModel.StorageSystemRow> storageSystemMap;
        /// <summary>
        /// Every map is keyed by source object, so an object reached from several parents yields
        /// one row. The Wire methods read parents back through the indexer, which throws
        /// KeyNotFoundException for a parent object the copy pass never reached.
        /// </summary>
        private Dictionary<Drive, PortableModel.DiskDriveRow> driveMap;
        private Dictionary<Stack, PortableModel.StackRow> stackMap;
        private Dictionary<Shelf, PortableModel.ShelfRow> shelfMap;
        private Dictionary<Card, PortableModel.CardRow> cardMap;
        private Dictionary<Controller, PortableModel.ControllerRow> controllerMap;
        private Dictionary<ShelfModule, PortableModel.ShelfModuleRow> shelfModuleMap;
        private Dictionary<IGroup, PortableModel.IGroupRow> igroupMap;
        private Dictionary<Aggregate, PortableModel.AggregateRow> aggregateMap;
        private Dictionary<Volume, PortableModel.VolumeRow> volumeMap;
        private Dictionary<RaidGroup, PortableModel.RaidGroupRow> raidGroupMap;
        private Dictionary<Lun, PortableModel.LunRow> lunMap;
        private Dictionary<Qtree, PortableModel.QtreeRow> qtreeMap;
        private Dictionary<LunMapping, PortableModel.LunMappingRow> lunMappingMap;

        public TranslatesScenarioModelToPortableModel(ScenarioModel source)
        {
            // Only keeps the reference; nothing is read from the source until GetResult runs.
            this.source = source;
        }

        private void InitializeTargetModel()
        {
            SimpleStorageForModels dontCare = new SimpleStorageForModels();
            model = new PortableModel();
        }

        private void InitializeMaps()
        {
            // Must run before any Copy method, because those methods call ContainsKey and Add on
            // these dictionaries. storageSystemMap is later replaced as a whole by
            // CopyStorageSystemsAndBuildMap.
            storageSystemMap = new Dictionary<StorageSystem, PortableModel.StorageSystemRow>();
            stackMap = new Dictionary<Stack, PortableModel.StackRow>();
            shelfMap = new Dictionary<Shelf, PortableModel.ShelfRow>();
            cardMap = new Dictionary<Card, PortableModel.CardRow>();
            controllerMap = new Dictionary<Controller, PortableModel.ControllerRow>();
            shelfModuleMap = new Dictionary<ShelfModule, PortableModel.ShelfModuleRow>();
            igroupMap = new Dictionary<IGroup, PortableModel.IGroupRow>();
            aggregateMap = new Dictionary<Aggregate, PortableModel.AggregateRow>();
            raidGroupMap = new Dictionary<RaidGroup, PortableModel.RaidGroupRow>();
            qtreeMap = new Dictionary<Qtree, PortableModel.QtreeRow>();
            driveMap = new Dictionary<Drive, PortableModel.DiskDriveRow>();
            volumeMap = new Dictionary<Volume, PortableModel.VolumeRow>();
            lunMap = new Dictionary<Lun, PortableModel.LunRow>();
            lunMappingMap = new Dictionary<LunMapping, PortableModel.LunMappingRow>();
        }

        public PortableModel GetResult() 
        {
            // The order matters. The copy pass needs the empty target tables and maps, and
            // WireMaps needs every row already created, because it resolves parents only through
            // the maps.
            InitializeTargetModel();
            InitializeMaps();
            CopyStorageSystemsAndBuildMap();
            WireMaps();

            return model;
        }

        private void CopyStorageSystemsAndBuildMap()
        {
            // ToDictionary calls CopyOneStorageSystem for each system while this field still holds
            // the empty dictionary from InitializeMaps. The filled dictionary is assigned only
            // after every system and everything below it has been copied. An element that is not a
            // StorageSystem makes Cast throw, and a system listed twice makes ToDictionary throw
            // ArgumentException.
            this.storageSystemMap = source.StorageSystems.Cast<StorageSystem>().ToDictionary(row => row, row => CopyOneStorageSystem(row));
        }

        private void CopyDrivesAndBuildMap(Drive[] diskDriveRows)
        {
            foreach (Drive drive in diskDriveRows)
            {
                // A drive can be reached from its storage system, its shelf, its RAID group and
                // its owning controller. This check keeps the row from the first visit and skips
                // later ones, so CopyOneDrive runs once per drive.
                if (!this.driveMap.ContainsKey(drive))
                {
                    this.driveMap.Add(drive, CopyOneDrive(drive));
                }
            }
        }

        private void CopyStacksAndBuildMap(StorageSystem storageSystem)
        {
            foreach (Stack row in storageSystem.Stacks)
            {
                if (!this.stackMap.ContainsKey(row))
                {
                    this.stackMap.Add(row, CopyOneStack(row));
                }
            }
        }

        private void CopyShelvesAndBuildMap(Stack stack)
        {
            // Shelves are visited here through their stack and again by the storage-system
            // overload below. Whichever visit comes first creates the row.
            foreach (Shelf row in stack.Shelves)
            {
                if (!this.shelfMap.ContainsKey(row))
                {
                    this.shelfMap.Add(row, CopyOneShelf(row));
                }
            }
        }

        private void CopyShelvesAndBuildMap(StorageSystem storageSystem)
        {
            // Runs after CopyStacksAndBuildMap in CopyOneStorageSystem, so shelves already copied
            // through a stack are skipped by the ContainsKey check.
            foreach (Shelf row in storageSystem.Shelves)
            {
                if (!this.shelfMap.ContainsKey(row))
                {
                    this.shelfMap.Add(row, CopyOneShelf(row));
                }
            }
        }

        private string[] CopyControllersAndBuildMap(StorageSystem storageSystem)
        {
            List<string> targetControllerNames = new List<string>();

            // There is no ContainsKey check here, so a controller listed twice, or under two
            // storage systems, makes Add throw ArgumentException.
            foreach (Controller row in storageSystem.Controllers)
            {
                this.controllerMap.Add(row, CopyOneController(row));
                // The name is read after CopyOneController, so it includes any name generated
                // there. CopyOneStorageSystem discards the returned array.
                targetControllerNames.Add(row.Name);
            }

            return targetControllerNames.ToArray();
        }

        private void CopyCardsAndBuildMap(Controller row)
        {
            foreach (Card card in row.Cards)
            {
                if (!this.cardMap.ContainsKey(card))
                {
                    this.cardMap.Add(card, CopyOneCard(card));
                }
            }
        }

        private void CopyAggregatesAndBuildMap(Controller row)
        {
            foreach (Aggregate aggr in row.Aggregates)
            {
                PortableModel.AggregateRow newRow = CopyOneAggregate(aggr);
                if (!this.aggregateMap.ContainsKey(aggr))
                {
                    this.aggregateMap.Add(aggr, newRow);
                }
            }
        }

        private void CopyVolumesAndBuildMap(Volume[] rows)
        {
            foreach (Volume volume in rows)
            {
                PortableModel.VolumeRow newRow = CopyOneVolume(volume);
                if (!this.volumeMap.ContainsKey(volume))
                {
                    this.volumeMap.Add(volume, newRow);
                }
            }
        }

        private void CopyIGroupAndBuildMap(Controller row)
        {
            // A null controller or a null IGroups collection copies nothing, and the igroup map is
            // left unchanged.
            if (row != null && row.IGroups != null)
            {
                foreach (IGroup igroup in row.IGroups)
                {
                    if (!this.igroupMap.ContainsKey(igroup))
                    {
                        this.igroupMap.Add(igroup, CopyOneIGroup(igroup));
                    }
                }
            }
        }

        private void CopyShelfModulesAndBuildMap(Shelf shelf)
        {
            foreach (ShelfModule shelfModule in shelf.ShelfModules)
            {
                if (!this.shelfModuleMap.ContainsKey(shelfModule))
                {
                    this.shelfModuleMap.Add(shelfModule, CopyOneShelfModule(shelfModule));
                }
            }
        }

        private void CopyRaidGroupsAndBuildMap(Aggregate aggregate)
        {
            foreach (RaidGroup raidGroup in aggregate.RaidGroups)
            {
                if (!this.raidGroupMap.ContainsKey(raidGroup))
                {
                    this.raidGroupMap.Add(raidGroup, CopyOneRaidGroup(raidGroup));
                }
            }
        }

        private void CopyQtreesAndBuildMap(Volume volume)
        {
            foreach (Qtree qtree in volume.Qtrees)
            {
                if (!this.qtreeMap.ContainsKey(qtree))
                {
                    this.qtreeMap.Add(qtree, CopyOneQtree(qtree));
                }
            }
        }

        private void CopyLunsAndBuildMap(Lun[] lunRows)
        {
            foreach (Lun lun in lunRows)
            {
                PortableModel.LunRow newRow = CopyOneLun(lun);
                if (!this.lunMap.ContainsKey(lun))
                {
                    this.lunMap.Add(lun, newRow);
                }
            }
        }

        private void CopyLunMappingsAndBuildMap(LunMapping[] lunMappings)
        {
            foreach (LunMapping lunMapping in lunMappings)
            {
                PortableModel.LunMappingRow newRow = CopyOneLunMapping(lunMapping);
                if (!this.lunMappingMap.ContainsKey(lunMapping))
                {
                    this.lunMappingMap.Add(lunMapping, newRow);
                }
            }
        }

        private PortableModel.StorageSystemRow CopyOneStorageSystem(StorageSystem storageSystem)
        {
            // A null system copies nothing and returns no row.
            if (storageSystem != null)
            {
                // Children are copied before the system row exists. They are linked back to it
                // later through storageSystemMap, not here.
                CopyDrivesAndBuildMap(storageSystem.AllDrives.ToArray());
                CopyStacksAndBuildMap(storageSystem);
                CopyShelvesAndBuildMap(storageSystem);
                CopyControllersAndBuildMap(storageSystem);

                // An empty imported model or OS version string is stored as null. Equals is called
                // on each property, so neither property may itself be null.
                string importedModel = storageSystem.ImportedModel.Equals(string.Empty) ? null : storageSystem.ImportedModel;
                string importedOperatingSystemVersion = storageSystem.ImportedOperatingSystemVersion.Equals(string.Empty) ? null : storageSystem.ImportedOperatingSystemVersion;
                int DM_PlatformModelId = (storageSystem.DM_PlatformModelId == -1) ? -1 : storageSystem.DM_PlatformModelId;
                int DM_OSId = (storageSystem.DM_OSId == -1) ? -1 : storageSystem.DM_OSId;

                PortableModel.StorageSystemRow row = null;

                // Unlike every other row type, the system row is added to its table at once, so it
                // is already present when WireMaps links child rows to it.
                row = this.model.StorageSystem.NewStorageSystemRow();
                row.DM_OSId = DM_OSId;
                row.DM_PlatformModelId = DM_PlatformModelId;
                row.ImportedModel =  importedModel;
                row.ImportedOperatingSystemVersion = importedOperatingSystemVersion;
                row.IsImported = storageSystem.IsImported;
                row.HasIOExpansionModule= storageSystem.HasIOExpansionModule;

                this.model.StorageSystem.AddStorageSystemRow(row);

                return row;
            }

            return null;
        }

        private PortableModel.ControllerRow CopyOneController(Controller controller)
        {
            // Everything under the controller is copied first. The controller's own row is created
            // afterwards and is added to its table only in WireControllerMap.
            CopyCardsAndBuildMap(controller);
            CopyAggregatesAndBuildMap(controller);
            if (controller.Volumes != null)
            {
                CopyVolumesAndBuildMap(controller.Volumes.ToArray());
            }

            CopyIGroupAndBuildMap(controller);
            if (controller.OwnedDrives != null)
            {
                CopyDrivesAndBuildMap(controller.OwnedDrives.ToArray());
            }

            Portability.PortableModel.ControllerRow row = this.model.Controller.NewControllerRow();

            // An unnamed controller gets a name from DetermineNewControllerName, which is given
            // the whole source model. The name is written back to the source controller, so the
            // returned name list and later GetResult calls see it.
            if (controller.Name == null || controller.Name.Length < 1)
            {
                controller.Name = DetermineNewControllerName.DetermineControllerName(source);
            }
            row.Name = controller.Name;
            row.ImportedSerialNumber = controller.ImportedSerialNumber;
            row.ImportedSystemID = controller.ImportedSystemID;
            row.CommaDelimitedLicenses = CommaDelimitedOptionsDictionary(controller.Licenses);
            // Only Options is null-checked, and only Options uses the serializable form. A missing
            // Options leaves the column null, while Licenses and OnboardPortConfiguration go
            // through the comma-delimited form.
            row.CommaDelimitedOptions = controller.Options != null ? SerializableOptionsDictionary(controller.Options) : null;
            row.CommaDelimitedOnboardPortConfiguration = CommaDelimitedOptionsDictionary(controller.OnboardPortConfiguration);

            return row;
        }

        public static string CatDictionary(Dictionary<string, string> source)
        {
            return CatDictionary(source, ",", "=");
        }

        /// <summary>
        /// Appends key, assignment delimiter, value and delimiter for each entry in dictionary
        /// enumeration order, then drops the final character. For {a:1, b:2} with "," and "=" this
        /// builds "a=1,b=2," and trims it to "a=1,b=2". The trim removes exactly one character, so
        /// it undoes only a one-character delimiter. A null or empty dictionary gives an empty
        /// string.
        /// </summary>
        public static string CatDictionary(Dictionary<string, string> source, string delimiter, string assignmentDelimiter)
        {
            string result = string.Empty;

            if (source != null)
            {
                foreach (string key in source.Keys)
                {
                    result += key + assignmentDelimiter + source[key] + delimiter;
                }

                if (result.Length > 0)
                {
                    result = result.Remove(result.Length - 1);
                }
            }

            return result;
        }

        /// <summary>
        /// Same join as CatDictionary but for plain items. ["x","y"] with " " builds "x y " and
        /// trims it to "x y". Null or empty input gives an empty string.
        /// </summary>
        public static string CatList(List<string> source, string delimiter)
        {
            string result = string.Empty;

            if (source != null)
            {
                foreach (string item in source)
                {
                    result += item + delimiter;
                }

                if (result.Length > 0)
                {
                    result = result.Remove(result.Length - 1);
                }
            }

            return result;
        }

        /// <summary>
        /// Array counterpart of CatList. CopyOneIGroup calls it with a single space to flatten the
        /// igroup member list.
        /// </summary>
        public static string CatArray(string[] source, string delimiter)
        {
            string result = string.Empty;

            if (source != null)
            {
                foreach (string item in source)
                {
                    result += item + delimiter;
                }

                if (result.Length > 0)
                {
                    result = result.Remove(result.Length - 1);
                }
            }

            return result;
        }

        private PortableModel.StackRow CopyOneStack(Stack stack)
        {
            // A stack row carries no copied fields. Its only content is the storage-system link
            // set in WireStackMap.
            CopyShelvesAndBuildMap(stack);

            Portability.PortableModel.StackRow row = this.model.Stack.NewStackRow();
            return row;
        }

        private PortableModel.ShelfRow CopyOneShelf(Shelf shelf)
        {
            CopyShelfModulesAndBuildMap(shelf);
            // Drives found through a shelf are registered here, so WireDriveMap can later link
            // them to this shelf's row.
            CopyDrivesAndBuildMap(shelf.Drives.ToArray());

            Portability.PortableModel.ShelfRow row = this.model.Shelf.NewShelfRow();

            row.DM_ShelfId = shelf.DM_ShelfId;
            row.ImportedModelIdentifier = shelf.ImportedModelIdentifier;
            row.ImportedLocation = shelf.ImportedLocation;
            row.ImportedModuleIdentifier = shelf.ImportedModuleIdentifier;
            row.ImportedSerialNumber = shelf.ImportedSerialNumber;
            row.ImportedFirmwareVersion = shelf.ImportedFirmwareVersion;
            row.DriveSlotCount = shelf.DriveSlotCount;
            row.ImportedChannel = shelf.ImportedChannel;
            row.IsEmbedded = shelf.IsEmbedded;
            row.Number = shelf.Number;

            return row;
        }
        /// <summary>
        /// Copies only scalar fields. A drive's links to storage system, shelf, controller and RAID
        /// group are set in WireDriveMap.
        /// </summary>
        private PortableModel.DiskDriveRow CopyOneDrive(Drive drive)
        {
            Portability.PortableModel.DiskDriveRow row = this.model.DiskDrive.NewDiskDriveRow();

            row.Role = drive.Role;

            row.DM_DriveId = drive.DM_DriveId;
            row.ImportedSerialNumber = drive.ImportedSerialNumber;
            row.ImportedModelIdentifier = drive.ImportedModelIdentifier;
            row.ImportedDevice = drive.ImportedDevice;
            row.ShelfBay = (drive.ShelfBay == -1) ? -1 : drive.ShelfBay;
            row.ImportedShelfNumber = (drive.ImportedShelfNumber == -1) ? -1 : drive.ImportedShelfNumber;
            row.ImportedRightSizedCapacity_KiB = drive.ImportedRightSizedCapacity_KiB;
            row.ImportedPhysicalCapacity_KiB = drive.ImportedPhysicalCapacity_KiB;
            row.ImportedVendor = drive.ImportedVendor;
            row.ImportedDriveSpeed = drive.ImportedDriveSpeed;

            return row;
        }

        private PortableModel.AggregateRow CopyOneAggregate(Aggregate aggregate)
        {
            // RAID groups and volumes are copied before the name is resolved. The row itself joins
            // its table only in WireAggregateMap.
            CopyRaidGroupsAndBuildMap(aggregate);

            if (aggregate.Volumes != null)
            {
                CopyVolumesAndBuildMap(aggregate.Volumes.ToArray());
            }

            Portability.PortableModel.AggregateRow row = this.model.Aggregate.NewAggregateRow();

            if (aggregate.Name == null || aggregate.Name.Length < 1)
            {
                // Generating a name needs the aggregate's controller to be non-null. The generated
                // name is written back to the source aggregate, with "aggr" passed as the prefix.
                aggregate.Name = aggregate.Controller.GetNextUncontestedAggregateName("aggr");
            }
            row.Name = aggregate.Name;
            // Scaled by 100 in decimal, then truncated toward zero by the int cast. For example,
            // 0.05 becomes 5 and 0.057 also becomes 5.
            row.SnapReserve = (int)((decimal)aggregate.SnapReserve * 100);
            row.CommaDelimitedOptions = CommaDelimitedOptionsDictionary(aggregate.Options);
            row.CommaDelimitedStatus = CommaDelimitedOptionsDictionary(aggregate.Status);
            row.SnapSched = aggregate.SnapSched;
            // Any aggregate type other than ThirtyTwoBit is written as "64-bit".
            row.AggregateType = aggregate.AggrType == AggregateType.ThirtyTwoBit ? "32-bit" : "64-bit";

            return row;
        }

        public static string SerializableOptionsDictionary(OptionDictionary options)
        {
            // Each option is copied by key into the serializable dictionary, so a repeated key
            // keeps its last value. The result is that dictionary's ToString text. A null argument
            // throws in the foreach, which is why CopyOneController checks Options before calling
            // this.
            SerializableDictionary serialyableDictionary = new SerializableDictionary();
            foreach (KeyValuePair<string, string> option in options)
            {
                serialyableDictionary[option.Key] = option.Value;
            }

            return serialyableDictionary.ToString();
        }

        /// <summary>
        /// Same copy as SerializableOptionsDictionary but into a CommaDelimitedDictionary, whose
        /// ToString gives the stored text. The options argument must not be null.
        /// </summary>
        public static string CommaDelimitedOptionsDictionary(OptionDictionary options)
        {
            CommaDelimitedDictionary commaDelimitedOptions = new CommaDelimitedDictionary();
            foreach (KeyValuePair<string, string> option in options)
            {
                commaDelimitedOptions[option.Key] = option.Value;
            }

            return commaDelimitedOptions.ToString();
        }

        private PortableModel.CardRow CopyOneCard(Card card)
        {
            Portability.PortableModel.CardRow row = this.model.Card.NewCardRow();

            row.PartNumberMask = card.PartNumberMask;
            row.Slot = card.Slot;

            return row;
        }

        private PortableModel.VolumeRow CopyOneVolume(Volume volume)
        {
            // A LUN reached through both a qtree and its volume's own list ends up with one row,
            // because lunMap is checked by key.
            CopyQtreesAndBuildMap(volume);
            CopyLunsAndBuildMap(volume.Luns.ToArray());

            Portability.PortableModel.VolumeRow row = this.model.Volume.NewVolumeRow();

            row.Name = volume.Name;
            row.ProvisionedSize_Bytes = (volume.ProvisionedSize_Bytes == -1) ? -1 : volume.ProvisionedSize_Bytes;
            row.SecurityStyle = volume.SecurityStyle;
            row.CommaDelimitedOptions = CommaDelimitedOptionsDictionary(volume.Options);
            row.CommaDelimitedStatus = CommaDelimitedOptionsDictionary(volume.Status);
            row.CommaDelimitedVolAutoSizeSettings = CommaDelimitedOptionsDictionary(volume.VolAutoSizeSettings);
            row.CommaDelimitedSnapshotAutoDeleteSettings = CommaDelimitedOptionsDictionary(volume.SnapshotAutoDeleteSettings);
            row.SnapSched = volume.SnapSched;
            row.SnapReserve_Pct = (volume.SnapReserve_Pct == -1) ? -1 : volume.SnapReserve_Pct;

            return row;
        }

        private PortableModel.IGroupRow CopyOneIGroup(IGroup igroup)
        {
            // LUN mappings are reached from the igroup side here as well as from each LUN.
            // lunMappingMap keeps one row per mapping either way.
            CopyLunMappingsAndBuildMap(igroup.LunMappings.ToArray());

            Portability.PortableModel.IGroupRow row = this.model.IGroup.NewIGroupRow();

            row.Name = igroup.Name;
            row.OSType = igroup.OSType;
            row.Protocol = igroup.Protocol;

            // Members are joined with single spaces, so members "m1" and "m2" become "m1 m2". A
            // null member array gives an empty string.
            row.SpaceDelimitedMemberList = CatArray(igroup.SpaceDelimitedMemberList, " ");

            return row;
        }

        private PortableModel.ShelfModuleRow CopyOneShelfModule(ShelfModule shelfModule)
        {
            Portability.PortableModel.ShelfModuleRow row = this.model.ShelfModule.NewShelfModuleRow();
            row.ImportedSerialNumber = shelfModule.ImportedSerialNumber;

            return row;
        }

        private PortableModel.RaidGroupRow CopyOneRaidGroup(RaidGroup raidGroup)
        {
            // Drives in a RAID group are registered here, so WireDriveMap can resolve their
            // RaidGroupRow from raidGroupMap.
            CopyDrivesAndBuildMap(raidGroup.Drives.ToArray());
            
            Portability.PortableModel.RaidGroupRow row = this.model.RaidGroup.NewRaidGroupRow();

            row.PlexNumber = raidGroup.PlexNumber;
            row.RaidGroupNumber = raidGroup.RaidGroupNumber;

            return row;
        }

        private PortableModel.QtreeRow CopyOneQtree(Qtree qtree)
        {
            CopyLunsAndBuildMap(qtree.Luns.ToArray());

            Portability.PortableModel.QtreeRow row = this.model.Qtree.NewQtreeRow();

            row.Name = qtree.Name;
            row.SecurityStyle = qtree.SecurityStyle;

            return row;
        }

        private PortableModel.LunRow CopyOneLun(Lun lun)
        {
            // Mappings are copied before the LUN row exists. WireLunMappingMap links them back
            // through lunMap.
            CopyLunMappingsAndBuildMap(lun.LunMappings.ToArray());

            Portability.PortableModel.LunRow row = this.model.Lun.NewLunRow();

            row.FullPath = lun.FullPath;
            row.MultiProtocolType = lun.MultiProtocolType;
            row.Size_Bytes = (lun.Size_Bytes == -1) ? -1 : lun.Size_Bytes;
            row.SpaceReservationIsEnabled = lun.SpaceReservationIsEnabled;

            return row;
        }

        private PortableModel.LunMappingRow CopyOneLunMapping(LunMapping lunMapping)
        {
            Portability.PortableModel.LunMappingRow row = this.model.LunMapping.NewLunMappingRow();

            row.Address = lunMapping.Address;

            return row;
        }

        private void WireMaps()
        {
            // Tables receive rows in this order so that each row's parents are already in their
            // tables when it is added. Controllers come before cards, aggregates, volumes and
            // igroups, and aggregates before volumes and RAID groups. Stacks come before shelves,
            // shelves before shelf modules and drives, volumes before qtrees, qtrees before LUNs,
            // and LUNs before LUN mappings. Storage-system rows were already added during copying.
            WireControllerMap();
            WireAggregateMap();
            WireVolumeMap();
            WireCardMap();
            WireStackMap();
            WireShelfMap();
            WireShelfModuleMap();
            WireIGroupMap();
            WireRaidGroupMap();
            WireDriveMap();
            WireQTreeMap();
            WireLunMap();
            WireLunMappingMap();
        }

        private void WireDriveMap()
        {
            // Every non-null parent reference must have been reached during copying, or the
            // indexer throws KeyNotFoundException. A null reference leaves that link null.
            if (this.driveMap != null && this.storageSystemMap != null && this.shelfMap != null && this.controllerMap != null)
            {
                foreach (Drive drive in this.driveMap.Keys)
                {
                    Portability.PortableModel.DiskDriveRow row = this.driveMap[drive];

                    row.StorageSystemRow = drive.StorageSystem != null ? this.storageSystemMap[drive.StorageSystem] : null;
                    row.ShelfRow = drive.Shelf != null ? this.shelfMap[drive.Shelf] : null;
                    row.ControllerRow = drive.OwningController != null ? this.controllerMap[drive.OwningController] : null;
                    row.RaidGroupRow = drive.RaidGroup != null ? this.raidGroupMap[drive.RaidGroup] : null;
                    // The drive joins the table only after all four links are set.
                    this.model.DiskDrive.AddDiskDriveRow(row);
                }
            }
        }

        private void WireStackMap()
        {
            if (this.stackMap != null)
            {
                foreach (Stack stack in this.stackMap.Keys)
                {
                    Portability.PortableModel.StackRow row = this.stackMap[stack];

                    row.StorageSystemRow = stack.StorageSystem != null ? this.storageSystemMap[stack.StorageSystem] : null;
                    this.model.Stack.AddStackRow(row);
                }
            }
        }

        private void WireShelfMap()
        {
            if (this.shelfMap != null)
            {
                foreach (Shelf shelf in this.shelfMap.Keys)
                {
                    Portability.PortableModel.ShelfRow row = this.shelfMap[shelf];

                    row.StorageSystemRow = shelf.StorageSystem != null ? this.storageSystemMap[shelf.StorageSystem] : null;
                    row.StackRow = shelf.Stack != null ? this.stackMap[shelf.Stack] : null;
                    this.model.Shelf.AddShelfRow(row);
                }
            }
        }

        private void WireCardMap()
        {
            if (this.cardMap != null)
            {
                foreach (Card card in this.cardMap.Keys)
                {
                    Portability.PortableModel.CardRow row = this.cardMap[card];
                    row.ControllerRow = card.Controller != null ? this.controllerMap[card.Controller] : null;
                    this.model.Card.AddCardRow(row);
                }
            }
        }

        private void WireControllerMap()
        {
            if (this.controllerMap != null)
            {
                foreach (Controller controller in this.controllerMap.Keys)
                {
                    Portability.PortableModel.ControllerRow row = this.controllerMap[controller];

                    // Storage-system rows have been in their table since CopyOneStorageSystem, so
                    // controllers can be linked to them first.
                    row.StorageSystemRow = controller.StorageSystem != null ? this.storageSystemMap[controller.StorageSystem] : null;
                    this.model.Controller.AddControllerRow(row);
                }
            }
        }

        private void WireShelfModuleMap()
        {
            if (this.shelfModuleMap != null)
            {
                foreach (ShelfModule shelfModule in this.shelfModuleMap.Keys)
                {
                    Portability.PortableModel.ShelfModuleRow row = this.shelfModuleMap[shelfModule];
                    row.ShelfRow = shelfModule.Shelf != null ? this.shelfMap[shelfModule.Shelf] : null;
                    this.model.ShelfModule.AddShelfModuleRow(row);
                }
            }
        }

        private void WireIGroupMap()
        {
            // No null check is made, because InitializeMaps always creates igroupMap before
            // WireMaps runs.
            foreach (IGroup igroup in this.igroupMap.Keys)
            {
                Portability.PortableModel.IGroupRow row = this.igroupMap[igroup];
                row.ControllerRow = igroup.Controller != null ? this.controllerMap[igroup.Controller] : null;
                this.model.IGroup.AddIGroupRow(row);
            }
        }

        private void WireAggregateMap()
        {
            if (this.aggregateMap != null)
            {
                foreach (Aggregate aggregate in this.aggregateMap.Keys)
                {
                    Portability.PortableModel.AggregateRow row = this.aggregateMap[aggregate];
                    row.ControllerRow = aggregate.Controller != null ? this.controllerMap[aggregate.Controller] : null;
                    this.model.Aggregate.AddAggregateRow(row);
                }
            }
        }

        private void WireVolumeMap()
        {
            if (this.volumeMap != null)
            {
                foreach (Volume volume in this.volumeMap.Keys)
                {
                    Portability.PortableModel.VolumeRow row = this.volumeMap[volume];
                    row.ControllerRow = volume.Controller != null ? this.controllerMap[volume.Controller] : null;
                    // The aggregate lookup relies on WireAggregateMap having run, and on every
                    // owning aggregate having been reached through some controller.
                    row.AggregateRow = volume.Aggregate != null ? this.aggregateMap[volume.Aggregate] : null;
                    this.model.Volume.AddVolumeRow(row);
                }
            }
        }

        private void WireRaidGroupMap()
        {
            if (this.raidGroupMap != null)
            {
                foreach (RaidGroup raidGroup in this.raidGroupMap.Keys)
                {

                    Portability.PortableModel.RaidGroupRow row = this.raidGroupMap[raidGroup];
                    // A RAID group's aggregate is always in aggregateMap, because RAID groups are
                    // copied only from inside CopyOneAggregate.
                    row.AggregateRow = raidGroup.Aggregate != null ? this.aggregateMap[raidGroup.Aggregate] : null;
                    this.model.RaidGroup.AddRaidGroupRow(row);
                }
            }
        }

        private void WireLunMap()
        {
            if (this.lunMap != null)
            {
                foreach (Lun lun in this.lunMap.Keys)
                {
                    Portability.PortableModel.LunRow row = this.lunMap[lun];
                    row.VolumeRow = lun.Volume != null ? this.volumeMap[lun.Volume] : null;
                    // A qtree that was never copied gives a null link instead of throwing, unlike
                    // the volume lookup before it.
                    row.QtreeRow = lun.Qtree != null && this.qtreeMap.ContainsKey(lun.Qtree) ? this.qtreeMap[lun.Qtree] : null;
                    this.model.Lun.AddLunRow(row);
                }
            }
        }

        private void WireQTreeMap()
        {
            if (this.qtreeMap != null)
            {
                foreach (Qtree qtree in this.qtreeMap.Keys)
                {
                    Portability.PortableModel.QtreeRow row = this.qtreeMap[qtree];
                    // Qtrees are added here, before WireLunMap runs, so LUN rows can link to rows
                    // already in the Qtree table.
                    row.VolumeRow = qtree.Volume != null ? this.volumeMap[qtree.Volume] : null;
                    this.model.Qtree.AddQtreeRow(row);
                }
            }
        }

        private void WireLunMappingMap()
        {
            if (this.lunMappingMap != null)
            {
                foreach (LunMapping lunMapping in this.lunMappingMap.Keys)
                {
                    Portability.PortableModel.LunMappingRow row = this.lunMappingMap[lunMapping];
                    row.LunRow = lunMapping.Lun != null ? this.lunMap[lunMapping.Lun] : null;
                    // An igroup that was never copied also gives null rather than throwing.
                    row.IGroupRow = lunMapping.IGroup != null && this.igroupMap.ContainsKey(lunMapping.IGroup) ? this.igroupMap[lunMapping.IGroup] : null;

                    // Mappings without an igroup row are never added to the LunMapping table. They
                    // are absent from the result even though their row was built and linked to its
                    // LUN.
                    if (row.IGroupRow != null)
                    {
                        this.model.LunMapping.AddLunMappingRow(row);
                    }
                }
            }
        }
    }
}
