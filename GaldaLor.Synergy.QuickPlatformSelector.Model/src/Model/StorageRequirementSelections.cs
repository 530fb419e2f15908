/*
 * Stores the user's sizing inputs for saving: total data size as a whole number in the unit named
 * by UserPreferredUnits, plus the SAN share, snap reserve, fractional reserve and deduplication
 * savings as proportions. IDetermineStoragePoolSizeGivenStorageRequirementSelections turns these
 * inputs into a pool size.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.Model
{
    using System;

    using GaldaLor.Synergy.CommonMath.Units;

    /// <summary>
    /// Holds all the inputs (with defaults) that determine our storage pool size
    /// </summary>
    [Serializable]
    public class StorageRequirementSelections
    {
        public int TotalDataSize { get; set; }
        public string UserPreferredUnits { get; set; }
        public Proportion SANProportion { get; set; }
        public Proportion SnapReserve { get; set; }
        public Proportion FractionalReserve { get; set; }
        public Proportion DeduplicationSavingsPercent { get; set; }
    }
}
