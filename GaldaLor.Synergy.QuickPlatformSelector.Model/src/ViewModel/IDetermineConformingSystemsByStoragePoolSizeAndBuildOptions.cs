/*
 * Contract for finding the platforms that can hold a given storage pool size under the chosen
 * drive, shelf, operating system and build options. Each result carries its limits, consumption
 * and headroom.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using GaldaLor.Synergy.CommonMath;
    using GaldaLor.Synergy.CommonMath.Units;
    using System.Collections.Generic;

    public interface IDetermineConformingSystemsByStoragePoolSizeAndBuildOptions
    {
        IEnumerable<ModelAndHeadRoomInformation> DetermineConformingSystems(TiB storagePoolSize, DiskShelfAndOperatingSystemSelections diskShelfAndOperatingSystemSelections, SystemBuildOptions buildOptions);
    }
}
