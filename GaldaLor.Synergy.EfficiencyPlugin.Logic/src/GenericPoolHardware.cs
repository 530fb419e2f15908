/*
 * Holds one pool's sized hardware: its drives, its shelves and the storage systems dedicated to
 * it. All three start as null and are filled in by whoever builds the entry.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic {
    public class GenericPoolHardware : IPoolHardware {
        public GenericPoolHardware(StoragePool storagePool) {
            this.StoragePool = storagePool;
            this.ShelfInformation = null;
            this.DriveInformation = null;
            this.PoolDedicatedStorageSystemInformation = null;
        }
        public StoragePool StoragePool { get; private set; }
        public DriveAndShelfInformation ShelfInformation { get; set; }
        public DriveInformation DriveInformation { get; set; }
        public StorageSystemInformation PoolDedicatedStorageSystemInformation { get; set; }
    }
}
