/*
 * Contract for turning the user's sizing inputs into the storage pool size, in TiB, that platform
 * sizing then uses.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.Model
{
    using GaldaLor.Synergy.CommonMath.Units;

    public interface IDetermineStoragePoolSizeGivenStorageRequirementSelections
    {
        TiB GetStoragePoolSize(StorageRequirementSelections storageRequirementSelections);
    }
}
