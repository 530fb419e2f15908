/*
 * Represents one shelf in a scenario, holding its model row, imported identity strings, slot count
 * and two collections of drives and modules. The collections are lazy views that only exist after
 * DeclareIndexes has run through a registry. Deletion empties both collections, clears the system
 * and stack links, then runs the base deletion.
 */
using System;
using GaldaLor.Synergy.Core.ModelSupport;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.Model.Things {
    [Serializable]
    public class Shelf: BelongsToScenario, IWantToRegisterIndexes {
        /// <summary>
        /// These are marked non-serialized, so after deserialization they stay null until
        /// DeclareIndexes runs again, and reading Drives or ShelfModules before that throws.
        /// </summary>
        [NonSerialized]
        private Lazy<INotifiableCollection<Drive>> drives;
        [NonSerialized]
        private Lazy<INotifiableCollection<ShelfModule>> shelfModules;
        [NonSerialized]
        private ShelfRow shelfModelIfKnown;

        public ShelfRow ShelfModelIfKnown {
            get => shelfModelIfKnown;
            // Setting the row also copies its ShelfId and DriveSlotCount; a null value throws on
            // reading ShelfId, after the field has already been assigned.
            set {
                shelfModelIfKnown = value;
                DM_ShelfId = value.ShelfId;
                DriveSlotCount = value.DriveSlotCount;
            }
        }

        public StorageSystem StorageSystem { get; set; }

        public Stack Stack { get; set; }

        public int DM_ShelfId { get; set; }

        public string ImportedModelIdentifier { get; set; }

        public string ImportedLocation { get; set; }

        public string ImportedModuleIdentifier { get; set; }

        public string ImportedSerialNumber { get; set; }

        public string ImportedFirmwareVersion { get; set; }

        public int DriveSlotCount { get; set; }

        public string ImportedChannel { get; set; }

        public bool IsEmbedded { get; set; }

        public int Number { get; set; }

        public INotifiableCollection<Drive> Drives => drives.Value;
        public INotifiableCollection<ShelfModule> ShelfModules => shelfModules.Value;

        void IWantToRegisterIndexes.DeclareIndexes(IHandleIndexRegistrations registry) {
            // Each index selects the items whose Shelf equals this instance, so reassigning an
            // item's Shelf changes which collection it belongs to.
            drives = registry.DeclareIndex<Drive>(this, drive => drive.Shelf == this);
            shelfModules = registry.DeclareIndex<ShelfModule>(this, shelfModule => shelfModule.Shelf == this);
        }

        public void Clear() {
            Drives.DeleteAll();
            ShelfModules.DeleteAll();
        }

        /// <summary>
        /// Children are deleted first, while the links still exist, and only then are the links
        /// cleared and the base deletion run.
        /// </summary>
        public override void Delete() {
            Clear();
            StorageSystem = null;
            Stack = null;
            base.Delete();
        }
    }
}
