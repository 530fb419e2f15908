/*
 * Carries the chosen drive, shelf and operating-system name as one unit that sizing reads from,
 * and it is serializable so it can be saved with the user's other inputs.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.Model
{
    using System;

    using GaldaLor.Synergy.CommonMath;

    /// <summary>
    /// Holds selected values of drive, shelf, and OS, that have (at the moment)
    /// the ability to create a set of system
    /// </summary>
    [Serializable]
    public class DiskShelfAndOperatingSystemSelections
    {
        public FuzzyDrive SelectedDrive { get; set; }
        public FuzzyShelf SelectedShelf { get; set; }
        public string SelectedOperatingSystem { get; set; }
    }
}
