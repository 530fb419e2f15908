/*
 * Bundles everything saved from the user's work: storage requirements, drive, shelf and operating
 * system choices, the chosen model, license selections and build options. Because the class is
 * Serializable, each assigned part must be serializable as well. The selected model comes back
 * without its image.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using System;
    using System.Collections.Generic;
    using GaldaLor.Synergy.CommonMath;
    using GaldaLor.Synergy.QuickPlatformSelector.Model;

    [Serializable]
    public class UserInputsAndSelectionsWeNeedToSave
    {
        public StorageRequirementSelections StorageRequirementSelections { get; set; }
        public DiskShelfAndOperatingSystemSelections DiskShelfAndOperatingSystemSelections { get; set; }
        public ModelInformation SelectedModel { get; set; }
        public IEnumerable<LicenseOptionSelection> LicenseOptionSelections { get; set; }
        public SystemBuildOptions SystemBuildOptionSelections { get; set; }
    }
}
