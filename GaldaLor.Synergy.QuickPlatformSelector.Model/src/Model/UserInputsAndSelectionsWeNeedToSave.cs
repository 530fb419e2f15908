/*
 * Groups all user state that gets saved: sizing inputs, drive, shelf and OS picks, the chosen
 * model, licence selections and build options. For binary serialization to work,
 * LicenseOptionSelections must hold a serializable collection such as a List, and the model image
 * is not saved.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.Model
{
    using System;
    using System.Collections.Generic;

    using GaldaLor.Synergy.CommonMath;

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
