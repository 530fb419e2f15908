/*
 * Builds an in-memory scenario model from the typed DataSet rows of a PortableModel in two passes.
 * The copy pass starts at every storage system row and recurses only into child rows, so it always
 * ends. It creates one scenario object per row and records it in a row-to-object dictionary. The
 * wiring pass then walks each dictionary and sets parent links and the owning model by looking up
 * the parent rows in the other dictionaries. Both passes run inside GetResult, which resets every
 * dictionary first, so the maps hold only the objects created by the current call.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Linq.Expressions;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.Units;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Model.Portability;

namespace GaldaLor.Synergy.Model.Translation
{
    /// <summary>
    /// Holds one source PortableModel for its whole life; every call to GetResult reads the same
    /// rows and creates fresh scenario objects for them.
    /// </summary>
    public class TranslatesPortableModelToScenarioModel
    {
        /// <summary>
        /// The source is stored as given and read only when GetResult runs, so rows added to it
        /// before that call are still picked up.
        /// </summary>
        public TranslatesPortableModelToScenarioModel(PortableModel source)
        {
            this.source = source;
        }

        /// <summary>
        /// Read only by GetResult, which passes it to the storage system copy.
        /// </summary>
        private PortableModel source;
        // if GetResult is called without passing in a model, it creates an owned model
        private ScenarioModel model;

        // These Dictionarys are used for object relationship reconstruction. This action cannot simply recurse through relations without running into infinite loops.
        // Each map needs to be copied from the PortableModel and then wired to the other maps as needed.
        private Dictionary<PortableModel.StorageSystemRow, StorageSystem> storageSystemMap;
        private Dictionary<PortableModel.DiskDriveRow, Drive> driveMap;
        private Dictionary<PortableModel.StackRow, Stack> stackMap;
        private Dictionary<PortableModel.ShelfRow, Shelf> shelfMap;
        private Dictionary<PortableModel.CardRow, Card> cardMap;
        private Dictionary<PortableModel.ControllerRow, Controller> controllerMap;
        private Dictionary<PortableModel.ShelfModuleRow, ShelfModule> shelfModuleMap;
        private Dictionary<PortableModel.IGroupRow, IGroup> igroupMap;
        private Dictionary<PortableModel.AggregateRow, Aggregate> aggregateMap;
        private Dictionary<PortableModel.VolumeRow, Volume> volumeMap;
        private Dictionary<PortableModel.RaidGroupRow, RaidGroup> raidGroupMap;
        private Dictionary<PortableModel.LunRow, Lun> lunMap;
        private Dictionary<PortableModel.QtreeRow, Qtree> qtreeMap;
        private Dictionary<PortableModel.LunMappingRow, LunMapping> lunMappingMap;

        // A TARGET MODEL is placed into the results of GetResult, where that object descends from ScenarioModel.
        private void InitializeTargetModel()
        {
            // Builds an empty model on a new SimpleStorageForModels, so the instance that
            // GetResult returns is not shared with any caller.
            var storage = new SimpleStorageForModels();
            this.model = new ScenarioModel(storage);
        }

        /// <summary>
        /// Replaces every dictionary with an empty one. An object created by an earlier GetResult
        /// call is therefore never found again, and its row is copied once more.
        /// </summary>
        private void InitializeMaps()
        {
            storageSystemMap = new Dictionary<PortableModel.StorageSystemRow, StorageSystem>();
            stackMap = new Dictionary<PortableModel.StackRow, Stack>();
            shelfMap = new Dictionary<PortableModel.ShelfRow, Shelf>();
            cardMap = new Dictionary<PortableModel.CardRow, Card>();
            controllerMap = new Dictionary<PortableModel.ControllerRow, Controller>();
            shelfModuleMap = new Dictionary<PortableModel.ShelfModuleRow, ShelfModule>();
            igroupMap = new Dictionary<PortableModel.IGroupRow, IGroup>();
            aggregateMap = new Dictionary<PortableModel.AggregateRow, Aggregate>();
            raidGroupMap = new Dictionary<PortableModel.RaidGroupRow, RaidGroup>();
            qtreeMap = new Dictionary<PortableModel.QtreeRow, Qtree>();
            driveMap = new Dictionary<PortableModel.DiskDriveRow, Drive>();
            volumeMap = new Dictionary<PortableModel.VolumeRow, Volume>();
            lunMap = new Dictionary<PortableModel.LunRow, Lun>();
            lunMappingMap = new Dictionary<PortableModel.LunMappingRow, LunMapping>();
        }

		#region Display Tools

        /// <summary>
        /// Writes one console line per storage system, for example "dispControllerCount: before
        /// SM[0]: 2 controllers". The index in brackets comes from count++, so it starts at 0. A
        /// model with no storage systems prints nothing.
        /// </summary>
        public static void DispControllerCount(ScenarioModel sm, string prepend)
        {
            int count = 0;
            foreach ( StorageSystem ss in sm.StorageSystems) 
            {
                Console.WriteLine(string.Format("dispControllerCount: {0} SM[{2}]: {1} controllers", prepend, ss.Controllers.Count, count++));
            }
        }

        /// <summary>
        /// Does the same as the ScenarioModel overload but counts controller child rows of each
        /// storage system row, so the two outputs can be compared before and after translation.
        /// </summary>
        public static void DispControllerCount(PortableModel pm, string prepend)
        {
            int count = 0;
            foreach (PortableModel.StorageSystemRow ss in pm.StorageSystem.Rows)
            {
                Console.WriteLine(string.Format("dispControllerCount: {0} PM[{2}]: {1} controllers", prepend, ss.GetControllerRows().Count(), count++));
            }
        }

		#endregion


		// Can be called multiple times to augment a single target model.
        public ScenarioModel GetResult(ScenarioModel model)
        {
            // A null argument makes a new owned model. Otherwise the caller's model is used, and
            // the new objects are linked to it during wiring.
            if (model == null) InitializeTargetModel();
            else this.model = model;
            // Must run before the copy pass, because every copy helper adds to these dictionaries
            // and would throw on a null map.
            InitializeMaps();

            // Copying must finish before WireMaps: the wiring indexes the maps by parent row, and
            // it needs every reachable row to already have its object.
            CopyStorageSystemsAndBuildMap(source);
            WireMaps(); 

            return this.model;
        }


        /// <summary>
        /// Top of the copy recursion. Each storage system is added to its map only after
        /// CopyOneStorageSystem has returned, which is after all of its descendants have been
        /// copied.
        /// </summary>
        private void CopyStorageSystemsAndBuildMap(PortableModel pm) 
        {
            foreach (var ss in pm.StorageSystem.Rows.Cast<PortableModel.StorageSystemRow>())
            {
                // The dictionary uses the default equality of the typed row objects, so two
                // distinct rows holding equal data still give two separate StorageSystem objects.
                if (!storageSystemMap.ContainsKey(ss))
                {
                    StorageSystem result = CopyOneStorageSystem(ss);
                    storageSystemMap.Add(ss, result);
                }
            }
        }


        /// <summary>
        /// Drive rows reach this method from storage systems, controllers, shelves and RAID groups.
        /// The ContainsKey check makes sure a drive reachable by several paths is created only
        /// once.
        /// </summary>
        private void CopyDrivesAndBuildMap(PortableModel.DiskDriveRow [] diskDriveRows)
        {
            foreach (var row in diskDriveRows)
            {
                if ( !driveMap.ContainsKey( row))
                {
                    var result = CopyOneDrive( row );
                    // CopyOneDrive returns a Drive on both of its branches, so every drive row it
                    // handles is added here.
                    if ( result != null)
                        driveMap.Add(row, result);
                }
            }
        }

        /// <summary>
        /// Each StackRow copied here also copies its shelves through CopyOneStack before its own
        /// Stack object is created.
        /// </summary>
        private void CopyStacksAndBuildMap(PortableModel.StorageSystemRow storageSystem)
        {
            foreach (var row in storageSystem.GetStackRows())
            {
                if (!stackMap.ContainsKey(row))
                {
                    Stack result = CopyOneStack(row);
                    stackMap.Add(row, result);
                }
            }
        }

        /// <summary>
        /// Shelves reachable from a stack are copied here. The same shelves reached again through
        /// their storage system are skipped by the ContainsKey check.
        /// </summary>
        private void CopyShelvesAndBuildMap(PortableModel.StackRow stack)
        {
            foreach (var row in stack.GetShelfRows())
            {
                if (!shelfMap.ContainsKey(row))
                {
                    Shelf result = CopyOneShelf(row);
                    shelfMap.Add(row, result);
                }
            }
        }

        /// <summary>
        /// Catches shelves that hang directly off a storage system. For a shelf that both overloads
        /// reach, the Shelf object comes from whichever call sees it first.
        /// </summary>
        private void CopyShelvesAndBuildMap(PortableModel.StorageSystemRow storageSystem)
        {
            foreach (var row in storageSystem.GetShelfRows())
            {
                if (!shelfMap.ContainsKey(row))
                {
                    Shelf result = CopyOneShelf(row);
                    shelfMap.Add(row, result);
                }
            }
        }

        private void CopyControllersAndBuildMap(PortableModel.StorageSystemRow storageSystem)
        {
            foreach (var row in storageSystem.GetControllerRows())
            {
                if (!controllerMap.ContainsKey(row))
                {
                    Controller result = CopyOneController(row);
                    controllerMap.Add(row, result);
                }
            }
        }

        /// <summary>
        /// The Select(c =&gt; c) passes the rows through unchanged; a card is copied once even if
        /// it is enumerated again.
        /// </summary>
        private void CopyCardsAndBuildMap(PortableModel.ControllerRow row)
        {
            foreach (var card in row.GetCardRows().Select(c => c))
            {
                if (!cardMap.ContainsKey(card))
                {
                    Card result = CopyOneCard(card);
                    cardMap.Add(card, result);
                }
            }
        }

        /// <summary>
        /// Each aggregate copy also pulls in its RAID groups, their drives, and the volumes listed
        /// under the aggregate.
        /// </summary>
        private void CopyAggregatesAndBuildMap(PortableModel.ControllerRow row)
        {
            foreach (var aggregate in row.GetAggregateRows().Select(a => a))
            {
                if (!aggregateMap.ContainsKey(aggregate))
                {
                    Aggregate result = CopyOneAggregate(aggregate);
                    aggregateMap.Add(aggregate, result);
                }
            }
        }

        /// <summary>
        /// Takes volume rows from both a controller and an aggregate. A volume listed under both is
        /// created only on its first visit.
        /// </summary>
        private void CopyVolumesAndBuildMap(PortableModel.VolumeRow[] rows)
        {
            foreach (var volume in rows)
            {
                if (!volumeMap.ContainsKey(volume))
                {
                    Volume result = CopyOneVolume(volume);
                    volumeMap.Add(volume, result);
                }
            }
        }

        /// <summary>
        /// Copying an initiator group also copies its LUN mapping rows, so mappings can exist
        /// before their LUN objects do; the link between them is set later in WireLunMappingMap.
        /// </summary>
        private void CopyIGroupAndBuildMap(PortableModel.ControllerRow row)
        {
            foreach (var igroup in row.GetIGroupRows().Select(ig => ig))
            {
                if (!igroupMap.ContainsKey(igroup))
                {
                    IGroup result = CopyOneIGroup(igroup);
                    igroupMap.Add(igroup, result);
                }
            }
        }

        private void CopyShelfModulesAndBuildMap(PortableModel.ShelfRow shelf)
        {
            foreach (var row in shelf.GetShelfModuleRows().Select(s => s))
            {
                if (!this.shelfModuleMap.ContainsKey(row))
                {
                    ShelfModule result = CopyOneShelfModule(row);
                    shelfModuleMap.Add(row, result);
                }
            }
        }

        private void CopyRaidGroupsAndBuildMap(PortableModel.AggregateRow aggregate)
        {
            foreach (var row in aggregate.GetRaidGroupRows().Select(r => r))
            {
                if (!raidGroupMap.ContainsKey(row))
                {
                    RaidGroup result = CopyOneRaidGroup(row);
                    raidGroupMap.Add(row, result);
                }
            }
        }

        private void CopyQtreesAndBuildMap(PortableModel.VolumeRow volume)
        {
            foreach (var row in volume.GetQtreeRows().Select(q => q))
            {
                if (!qtreeMap.ContainsKey(row))
                {
                    Qtree result = CopyOneQtree(row);
                    qtreeMap.Add(row, result);
                }
            }
        }

        /// <summary>
        /// LUN rows arrive from both volumes and qtrees. Without the ContainsKey check,
        /// Dictionary.Add would throw ArgumentException for a LUN reachable by both paths.
        /// </summary>
        private void CopyLunsAndBuildMap(PortableModel.LunRow[] lunRows)
        {
            foreach (var row in lunRows)
            {
                if (!lunMap.ContainsKey(row))
                {
                    Lun result = CopyOneLun(row);
                    lunMap.Add(row, result);
                }
            }
        }

        /// <summary>
        /// Mapping rows come from both IGroup rows and LUN rows. The first path to see a mapping
        /// creates it, and the second only finds the key already present.
        /// </summary>
        private void CopyLunMappingsAndBuildMap(PortableModel.LunMappingRow[] lunMappings)
        {
            foreach (var lunMapping in lunMappings)
            {
                if (!lunMappingMap.ContainsKey(lunMapping))
                {
                    LunMapping result = CopyOneLunMapping(lunMapping);
                    lunMappingMap.Add(lunMapping, result);
                }
            }
        }


        /// <summary>
        /// Copies the children first: drives directly under the system, stacks (with their
        /// shelves), shelves directly under the system, then controllers (with cards, aggregates,
        /// volumes, initiator groups and drives). Only after that does it build the system object
        /// from its own columns.
        /// </summary>
        private StorageSystem CopyOneStorageSystem(PortableModel.StorageSystemRow storageSystem)
        {
            CopyDrivesAndBuildMap(storageSystem.GetDiskDriveRows());
            CopyStacksAndBuildMap(storageSystem);
            CopyShelvesAndBuildMap(storageSystem);
            CopyControllersAndBuildMap(storageSystem);

            // The imported model name is taken from the row. When it is null or empty and a
            // platform model row is linked, the platform model's name is used instead. For
            // example, a blank ImportedModel with a linked platform gives that platform's name.
            string importedModel = storageSystem.IsImportedModelNull() ? string.Empty : storageSystem.ImportedModel;
            if (string.IsNullOrEmpty(importedModel))
            {
                if (!storageSystem.IsDM_PlatformModelIdNull() && storageSystem.PlatformModel != null)
                    importedModel = storageSystem.PlatformModel.Name;
            }
            // Null imported versions fall back to the defaultVersion field. The value chosen is
            // also the key used to pick the bound platform below.
            var importedVersion = storageSystem.IsImportedOperatingSystemVersionNull() ? defaultVersion : storageSystem.ImportedOperatingSystemVersion;
            var platformId = storageSystem.IsDM_PlatformModelIdNull() ? -1 : storageSystem.DM_PlatformModelId;
            // Chooses the first bound platform OS row whose Version equals importedVersion. It is
            // null when no platform model is linked or no version matches, so a version of "7.3.2"
            // binds only a row whose Version is exactly that string.
            var boundPlatform = storageSystem.PlatformModel == null ? null : storageSystem.PlatformModel.GetBoundPlatformOSRows() == null ? null :
                storageSystem.PlatformModel.GetBoundPlatformOSRows().Where(p => p.Version == importedVersion).FirstOrDefault();

            // Null id columns become -1, and a null HasIOExpansionModule becomes false, so the
            // copied object never reads a DBNull column.
            var result = new StorageSystem
            {
                DM_OSId = storageSystem.IsDM_OSIdNull() ? -1 : storageSystem.DM_OSId,
                DM_PlatformModelId = platformId,
                ImportedModel = importedModel,
                ImportedOperatingSystemVersion = importedVersion,
                BoundPlatformIfKnown = boundPlatform,
                IsImported = storageSystem.IsImported,
                HasIOExpansionModule = !storageSystem.IsHasIOExpansionModuleNull() && storageSystem.HasIOExpansionModule
            };

            return result;
        }

        /// <summary>
        /// Copies the controller's children before building the controller: cards, aggregates,
        /// volumes listed directly under it, initiator groups, then drives. The drives come last,
        /// so drives already reached through the aggregates' RAID groups are not created again.
        /// </summary>
        private Controller CopyOneController(PortableModel.ControllerRow controller)
        {
            CopyCardsAndBuildMap(controller);
            CopyAggregatesAndBuildMap(controller);
            CopyVolumesAndBuildMap(controller.GetVolumeRows());
            CopyIGroupAndBuildMap(controller);
            CopyDrivesAndBuildMap(controller.GetDiskDriveRows());

            // Licenses and onboard port settings are parsed as comma-delimited text, while Options
            // goes through SerializableDictionary. A null column hands OptionDictionary a null
            // source instead of an empty parsed dictionary.
            var result = new Controller
            {
                Name = controller.Name,
                ImportedSerialNumber = controller.IsImportedSerialNumberNull() ? null : controller.ImportedSerialNumber,
                ImportedSystemID = controller.IsImportedSystemIDNull() ? null : controller.ImportedSystemID,
                Licenses = new OptionDictionary(controller.IsCommaDelimitedLicensesNull() ? null : new CommaDelimitedDictionary(controller.CommaDelimitedLicenses)),
                Options = new OptionDictionary(controller.IsCommaDelimitedOptionsNull() ? null : new SerializableDictionary(controller.CommaDelimitedOptions)),
                OnboardPortConfiguration = new OptionDictionary(controller.IsCommaDelimitedOnboardPortConfigurationNull() ? null : new CommaDelimitedDictionary(controller.CommaDelimitedOnboardPortConfiguration)),
            };
            return result;
        }

        /// <summary>
        /// A Stack is built with no properties of its own; its only link, the storage system, is
        /// set in WireStackMap.
        /// </summary>
        private Stack CopyOneStack(PortableModel.StackRow stack)
        {
            CopyShelvesAndBuildMap(stack);

            return new Stack();
        }

        /// <summary>
        /// Shelf modules and drives under the shelf are copied first. The model, shelf id and slot
        /// count are read without a null check, while the other imported strings become null and a
        /// null Number becomes 0.
        /// </summary>
        private Shelf CopyOneShelf(PortableModel.ShelfRow shelf) 
        {
            CopyShelfModulesAndBuildMap(shelf);
            CopyDrivesAndBuildMap(shelf.GetDiskDriveRows());

            var result = new Shelf 
            { 
                ShelfModelIfKnown = shelf.ShelfModel,
                DM_ShelfId = shelf.DM_ShelfId,
                ImportedModelIdentifier = shelf.IsImportedModelIdentifierNull() ? null : shelf.ImportedModelIdentifier, 
                ImportedLocation = shelf.IsImportedLocationNull() ? null : shelf.ImportedLocation,
                ImportedModuleIdentifier = shelf.IsImportedModuleIdentifierNull() ? null : shelf.ImportedModuleIdentifier,
                ImportedSerialNumber = shelf.IsImportedSerialNumberNull() ? null : shelf.ImportedSerialNumber,
                ImportedFirmwareVersion = shelf.IsImportedFirmwareVersionNull() ? null : shelf.ImportedFirmwareVersion,
                DriveSlotCount = shelf.DriveSlotCount,
                ImportedChannel = shelf.IsImportedChannelNull() ? null : shelf.ImportedChannel,
                IsEmbedded = shelf.IsEmbedded,
                Number = shelf.IsNumberNull() ? 0 : shelf.Number
            };
            return result;
        }

        /// <summary>
        /// Two paths build the drive. With a linked drive model row, the Drive is built from that
        /// model. Without one, a DriveSummary is assembled from the imported capacity and speed
        /// columns. A null shelf bay becomes -1 for both ShelfSlot and ShelfBay, and a null
        /// imported shelf number is -1 as well.
        /// </summary>
        private Drive CopyOneDrive(PortableModel.DiskDriveRow drive)
        {
            if (drive.DriveModel != null)
            {
                var result = new Drive(drive.DriveModel)
                {
                    PhysicalModelIfKnown = drive.DriveModel,
                    Role = drive.IsRoleNull() ? null : drive.Role,
                    ShelfSlot = drive.IsShelfBayNull() ? -1 : drive.ShelfBay,
                    DM_DriveId = drive.DM_DriveId,
                    ImportedSerialNumber = drive.IsImportedSerialNumberNull() ? null : drive.ImportedSerialNumber,
                    ImportedModelIdentifier = drive.IsImportedModelIdentifierNull() ? null : drive.ImportedModelIdentifier,
                    ImportedDevice = drive.IsImportedDeviceNull() ? null : drive.ImportedDevice,
                    ShelfBay = drive.IsShelfBayNull() ? -1 : drive.ShelfBay,
                    ImportedShelfNumber = drive.IsImportedShelfNumberNull() ? -1 : drive.ImportedShelfNumber,
                    ImportedRightSizedCapacity_KiB = drive.ImportedRightSizedCapacity_KiB,
                    ImportedPhysicalCapacity_KiB = drive.ImportedPhysicalCapacity_KiB,
                    ImportedVendor = drive.IsImportedVendorNull() ? null : drive.ImportedVendor,
                    ImportedDriveSpeed = drive.ImportedDriveSpeed
                };
                return result;
            }
            else
            {
                // DiskDriveRow's imported from an actual device summarization are NOT defined with ALL possible DriveSummary parameters set, so
                // a DriveSummary is built from the imported drive attributes. Some of these may be blank.

                var newType = DriveType.GALDALOR_X306A_RSE1272;
                // The summary uses the fixed newType together with the imported speed. The
                // imported physical capacity is passed twice, once cast through GiB to GB and once
                // as GiB, and the right-sized capacity is passed as GiB. All of them start from
                // the KiB columns.
                var newDriveSummary = new DriveSummary(newType, drive.ImportedDriveSpeed, (GB)(GiB)new KiB(drive.ImportedPhysicalCapacity_KiB), (GiB)new KiB(drive.ImportedRightSizedCapacity_KiB), (GiB)new KiB(drive.ImportedPhysicalCapacity_KiB));
                // This branch sets the same imported properties as the one above except
                // PhysicalModelIfKnown, which has no model row to point to here.
                var result = new Drive(newDriveSummary)
                {
                    Role = drive.IsRoleNull() ? null : drive.Role,
                    ShelfSlot = drive.IsShelfBayNull() ? -1 : drive.ShelfBay,
                    DM_DriveId = drive.DM_DriveId,
                    ImportedSerialNumber = drive.IsImportedSerialNumberNull() ? null : drive.ImportedSerialNumber,
                    ImportedModelIdentifier = drive.IsImportedModelIdentifierNull() ? null : drive.ImportedModelIdentifier,
                    ImportedDevice = drive.IsImportedDeviceNull() ? null : drive.ImportedDevice,
                    ShelfBay = drive.IsShelfBayNull() ? -1 : drive.ShelfBay,
                    ImportedShelfNumber = drive.IsImportedShelfNumberNull() ? -1 : drive.ImportedShelfNumber,
                    ImportedRightSizedCapacity_KiB = drive.ImportedRightSizedCapacity_KiB,
                    ImportedPhysicalCapacity_KiB = drive.ImportedPhysicalCapacity_KiB,
                    ImportedVendor = drive.IsImportedVendorNull() ? null : drive.ImportedVendor,
                    ImportedDriveSpeed = drive.ImportedDriveSpeed
                };
                return result;
            }

        }


        /// <summary>
        /// RAID groups (with their drives) and the aggregate's volumes are copied before the
        /// Aggregate itself.
        /// </summary>
        private Aggregate CopyOneAggregate(PortableModel.AggregateRow aggregate)
        {
            CopyRaidGroupsAndBuildMap(aggregate);
            CopyVolumesAndBuildMap(aggregate.GetVolumeRows());

            var result = new Aggregate
            {
                Name = aggregate.IsNameNull() ? null : aggregate.Name,
                SnapReserve = new Proportion((aggregate.IsSnapReserveNull() ? 0 : aggregate.SnapReserve) / 100M),
                SnapSched = aggregate.IsSnapSchedNull() ? null : aggregate.SnapSched
            };
            // Options and Status are filled only when their column is present. Otherwise they stay
            // as the Aggregate object provides them.
            if (!aggregate.IsCommaDelimitedOptionsNull())
                result.Options.Inhale(new CommaDelimitedDictionary(aggregate.CommaDelimitedOptions));
            if (!aggregate.IsCommaDelimitedStatusNull())
                result.Status.Inhale(new CommaDelimitedDictionary(aggregate.CommaDelimitedStatus));
            // Only the exact string "32-bit" maps to the 32-bit type; any other value, including a
            // differently spelled one, gives AGGRTYPE__64BIT.
            result.AggrType = aggregate.AggregateType == "32-bit" ? AggregateType.AGGRTYPE__32BIT_V2_NUKED_AGGR : AggregateType.AGGRTYPE__64BIT;
            // A null IsImported column is read as false.
            result.IsImported = aggregate.IsIsImportedNull() ? false : aggregate.IsImported;

            return result;
        }

        private Card CopyOneCard(PortableModel.CardRow card)
        {
            // Only the part number mask and slot are copied. The card's link to its controller is
            // set later in WireCardMap.
            var result = new Card  
            {
                PartNumberMask = card.PartNumberMask,
                Slot = card.Slot
            };
            return result;
        }

        /// <summary>
        /// Qtrees and the LUNs listed directly under the volume are copied first. The qtrees' own
        /// LUNs come along with them, so a LUN listed in both places is created from the qtree
        /// path.
        /// </summary>
        private Volume CopyOneVolume(PortableModel.VolumeRow volume)
        {
            CopyQtreesAndBuildMap(volume);
            CopyLunsAndBuildMap(volume.GetLunRows());

            var result = new Volume
            {
                Name = volume.Name,
                ProvisionedSize_Bytes = volume.IsProvisionedSize_BytesNull() ? -1 : volume.ProvisionedSize_Bytes,
                SecurityStyle = volume.IsSecurityStyleNull() ? null : volume.SecurityStyle,
                Options = new OptionDictionary(volume.IsCommaDelimitedOptionsNull() ? null : new CommaDelimitedDictionary(volume.CommaDelimitedOptions)),
                Status = new OptionDictionary(volume.IsCommaDelimitedStatusNull() ? null : new CommaDelimitedDictionary(volume.CommaDelimitedStatus)),
                VolAutoSizeSettings = new OptionDictionary(volume.IsCommaDelimitedVolAutoSizeSettingsNull() ? null : new CommaDelimitedDictionary(volume.CommaDelimitedVolAutoSizeSettings)),
                SnapshotAutoDeleteSettings = new OptionDictionary(volume.IsCommaDelimitedSnapshotAutoDeleteSettingsNull() ? null : new CommaDelimitedDictionary(volume.CommaDelimitedSnapshotAutoDeleteSettings)),
                SnapSched = volume.IsSnapSchedNull() ? null : volume.SnapSched,
                SnapReserve_Pct = volume.IsSnapReserve_PctNull() ? -1 : volume.SnapReserve_Pct
            };
            return result;
        }

        /// <summary>
        /// LUN mappings for this group are copied before the group. A LUN row they point to is only
        /// created if the copy pass also reaches it through a volume or qtree.
        /// </summary>
        private IGroup CopyOneIGroup(PortableModel.IGroupRow igroup)
        {
            CopyLunMappingsAndBuildMap(igroup.GetLunMappingRows());

            var result = new IGroup
            {
                Name = igroup.IsNameNull() ? null : igroup.Name,
                OSType = igroup.IsOSTypeNull() ? null : igroup.OSType,
                Protocol = igroup.IsProtocolNull() ? null : igroup.Protocol,
                SpaceDelimitedMemberList = igroup.IsSpaceDelimitedMemberListNull() ? null : igroup.SpaceDelimitedMemberList.Split(' ')
            };
            return result;
        }

        private ShelfModule CopyOneShelfModule(PortableModel.ShelfModuleRow shelfModule)
        {
            var result = new ShelfModule
            {
                ImportedSerialNumber = shelfModule.IsImportedSerialNumberNull() ? null : shelfModule.ImportedSerialNumber
            };
            return result;
        }

        /// <summary>
        /// Copying a RAID group copies its drives. Those Drive objects take their RaidGroup link
        /// from raidGroupMap in WireDriveMap.
        /// </summary>
        private RaidGroup CopyOneRaidGroup(PortableModel.RaidGroupRow raidGroup)
        {
            CopyDrivesAndBuildMap(raidGroup.GetDiskDriveRows());

            var result = new RaidGroup
            {
                PlexNumber = raidGroup.PlexNumber,
                RaidGroupNumber = raidGroup.RaidGroupNumber
            };
            return result;
        }

        private Qtree CopyOneQtree(PortableModel.QtreeRow qtree)
        {
            CopyLunsAndBuildMap(qtree.GetLunRows());

            var result = new Qtree
            {
                Name = qtree.IsNameNull() ? null : qtree.Name,
                SecurityStyle = qtree.IsSecurityStyleNull() ? null : qtree.SecurityStyle
            };
            return result;
        }

        /// <summary>
        /// Mapping rows of the LUN are copied first. A null size becomes -1, and a null space
        /// reservation flag becomes false.
        /// </summary>
        private Lun CopyOneLun(PortableModel.LunRow lun)
        {
            CopyLunMappingsAndBuildMap(lun.GetLunMappingRows());

            var result = new Lun
            {
                FullPath = lun.IsFullPathNull() ? null : lun.FullPath,
                MultiProtocolType = lun.IsMultiProtocolTypeNull() ? null : lun.MultiProtocolType,
                Size_Bytes = lun.IsSize_BytesNull() ? -1 : lun.Size_Bytes,
                SpaceReservationIsEnabled = !lun.IsSpaceReservationIsEnabledNull() && lun.SpaceReservationIsEnabled
            };

            return result;
        }

        private LunMapping CopyOneLunMapping(PortableModel.LunMappingRow lunMapping)
        {
            var result = new LunMapping
            {
                Address = lunMapping.Address
            };
            return result;
        }


        /// <summary>
        /// Every object already exists when this runs, so each step only reads finished maps. A
        /// direct map index throws KeyNotFoundException if a parent row was never reached during
        /// copying. Only the qtree and initiator group lookups are guarded with ContainsKey.
        /// </summary>
        private void WireMaps()
        {
            WireStorageSystemMap();
            WireControllerMap();
            WireStackMap();
            WireShelfMap();
            WireAggregateMap();
            WireIGroupMap();
            WireCardMap();
            WireShelfModuleMap();
            WireVolumeMap();
            WireRaidGroupMap();
            WireQTreeMap();
            WireLunMap();
            WireLunMappingMap();
            WireDriveMap();
        }


        /// <summary>
        /// Links each drive to its storage system, shelf, owning controller and RAID group through
        /// the matching maps. A null parent row leaves that link null.
        /// </summary>
        private void WireDriveMap()
        {
            if (driveMap == null || storageSystemMap == null || shelfMap == null || controllerMap == null) return;
            foreach (var row in driveMap.Keys)
            {
                var drive = driveMap[row];
                // Every parent row used here must have its own map entry, since a missing key
                // throws instead of yielding null.
                drive.StorageSystem = row.StorageSystemRow != null ? storageSystemMap[row.StorageSystemRow] : null;
                drive.Shelf = row.ShelfRow != null ? shelfMap[row.ShelfRow] : null;
                drive.OwningController = row.ControllerRow != null ? controllerMap[row.ControllerRow] : null;
                drive.RaidGroup = row.RaidGroupRow != null ? raidGroupMap[row.RaidGroupRow] : null;
            }
        }

        /// <summary>
        /// Stacks are linked only to their storage system, and they do not receive the Model
        /// reference.
        /// </summary>
        private void WireStackMap()
        {
            if (stackMap == null) return;

            foreach (var row in this.stackMap.Keys)
            {
                stackMap[row].StorageSystem = row.StorageSystemRow == null ? null : storageSystemMap[row.StorageSystemRow];
            }
        }

        /// <summary>
        /// A shelf can have both a storage system and a stack. Each is looked up separately, so
        /// either one may be null.
        /// </summary>
        private void WireShelfMap()
        {
            if (shelfMap == null) return;
            foreach (var row in shelfMap.Keys)
            {
                var shelf = shelfMap[row];
                shelf.StorageSystem = row.StorageSystemRow == null ? null : storageSystemMap[row.StorageSystemRow];
                shelf.Stack = row.StackRow == null ? null : stackMap[row.StackRow];
            }
        }

        private void WireCardMap()
        {
            if (cardMap == null) return;

            foreach (var row in cardMap.Keys)
            {
                cardMap[row].Controller = row.ControllerRow == null ? null : controllerMap[row.ControllerRow];
            }
        }

        /// <summary>
        /// Points each copied storage system at the target model. When GetResult received an
        /// existing model, this is what attaches the new systems to it.
        /// </summary>
        private void WireStorageSystemMap()
        {
            if (storageSystemMap == null) return;

            foreach (var row in storageSystemMap.Keys)
            {
                storageSystemMap[row].Model = model;
            }
        }

        /// <summary>
        /// Sets both the model and the owning storage system. The storage system must have been
        /// copied in this same call, or the lookup throws.
        /// </summary>
        private void WireControllerMap()
        {
            if (controllerMap == null) return;
            foreach (var row in controllerMap.Keys)
            {
                controllerMap[row].Model = model;
                controllerMap[row].StorageSystem = row.StorageSystemRow == null ? null : storageSystemMap[row.StorageSystemRow];
            }
        }

        private void WireShelfModuleMap()
        {
            if (shelfModuleMap == null) return;
            foreach (var row in shelfModuleMap.Keys)
            {
                shelfModuleMap[row].Model = model;
                shelfModuleMap[row].Shelf = row.ShelfRow == null ? null : shelfMap[row.ShelfRow];
            }
        }

        private void WireIGroupMap()
        {
            if (igroupMap == null) return;
            foreach (var row in igroupMap.Keys)
            {
                igroupMap[row].Model = model;
                igroupMap[row].Controller = row.ControllerRow == null ? null : controllerMap[row.ControllerRow];
            }
        }

        private void WireAggregateMap()
        {
            if (aggregateMap == null) return;
            foreach (var row in aggregateMap.Keys)
            {
                aggregateMap[row].Model = model;
                aggregateMap[row].Controller = row.ControllerRow == null ? null : controllerMap[row.ControllerRow];
            }
        }

        /// <summary>
        /// A volume can be linked to both a controller and an aggregate. A null row on either side
        /// leaves only that reference null.
        /// </summary>
        private void WireVolumeMap()
        {
            if (volumeMap == null) return;
            foreach (var row in volumeMap.Keys)
            {
                volumeMap[row].Model = model;
                volumeMap[row].Controller = row.ControllerRow == null ? null : controllerMap[row.ControllerRow];
                volumeMap[row].Aggregate = row.AggregateRow == null ? null : aggregateMap[row.AggregateRow];
            }
        }

        private void WireRaidGroupMap()
        {
            if (raidGroupMap == null) return;

            foreach (var row in raidGroupMap.Keys)
            {
                raidGroupMap[row].Model = model;
                raidGroupMap[row].Aggregate = row.AggregateRow == null ? null : aggregateMap[row.AggregateRow];
            }
        }

        private void WireLunMap()
        {
            if (lunMap  == null) return;
            foreach (var row in lunMap.Keys)
            {
                lunMap[row].Model = model;
                lunMap[row].Volume = row.VolumeRow == null ? null : volumeMap[row.VolumeRow];
                // A qtree row with no entry in qtreeMap gives a null Qtree instead of an
                // exception, unlike the volume lookup above.
                lunMap[row].Qtree = row.QtreeRow == null ? null : qtreeMap.ContainsKey(row.QtreeRow) ? qtreeMap[row.QtreeRow] : null;
            }
        }

        private void WireQTreeMap()
        {
            if (qtreeMap == null) return;
            foreach (var row in qtreeMap.Keys)
            {
                qtreeMap[row].Model = model;
                qtreeMap[row].Volume = row.VolumeRow == null ? null : volumeMap[row.VolumeRow];
            }
        }

        private void WireLunMappingMap()
        {
            if (lunMappingMap == null) return;
            foreach (var row in lunMappingMap.Keys)
            {
                lunMappingMap[row].Model = model;
                lunMappingMap[row].Lun = row.LunRow == null ? null : lunMap[row.LunRow];
                // The initiator group lookup is guarded in the same way, so a mapping whose group
                // was not copied gets a null IGroup. The LUN lookup has no such guard.
                lunMappingMap[row].IGroup = row.IGroupRow == null ? null : igroupMap.ContainsKey(row.IGroupRow) ? igroupMap[row.IGroupRow] : null;
            }
        }

        /// <summary>
        /// Used as the imported operating system version for any storage system row whose version
        /// column is null, and as the key for choosing the bound platform OS row.
        /// </summary>
        private string defaultVersion = "7.3.2";

    }

}
