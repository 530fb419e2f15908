/*
 * Contract for finding the platforms that can hold a storage pool of the given size with the
 * chosen drive, shelf, OS and build options, returning one result per fitting platform.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.Model
{
    using System.Collections.Generic;

    using GaldaLor.Synergy.CommonMath;
    using GaldaLor.Synergy.CommonMath.Units;

    public interface IDetermineConformingSystemsByStoragePoolSizeAndBuildOptions
    {
        IEnumerable<ModelAndHeadRoomInformation> DetermineConformingSystems(TiB storagePoolSize, DiskShelfAndOperatingSystemSelections diskShelfAndOperatingSystemSelections, SystemBuildOptions buildOptions);
    }
}
