/*
 * Contract for turning the user's storage requirement selections into a required storage pool size
 * in TiB.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using GaldaLor.Synergy.CommonMath.Units;

    public interface IDetermineStoragePoolSizeGivenStorageRequirementSelections
    {
        TiB GetStoragePoolSize(StorageRequirementSelections storageRequirementSelections);
    }
}
