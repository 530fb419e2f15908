/*
 * Holds the user's drive, shelf and operating system choices; they are saved with the user's
 * inputs and passed to the platform search.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using GaldaLor.Synergy.CommonMath;
    using System;

    [Serializable]
    public class DiskShelfAndOperatingSystemSelections
    {
        public FuzzyDrive SelectedDrive { get; set; }
        public FuzzyShelf SelectedShelf { get; set; }
        public string SelectedOperatingSystem { get; set; }
    }
}
