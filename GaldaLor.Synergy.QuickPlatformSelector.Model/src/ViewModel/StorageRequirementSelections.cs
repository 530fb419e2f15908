/*
 * Captures the user's capacity requirement: an integer data size, with the preferred unit name
 * kept as text. It also holds proportions for the SAN share, snap reserve, fractional reserve and
 * deduplication savings.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using GaldaLor.Synergy.CommonMath.Units;
    using GaldaLor.Synergy.Data.DM;
    using System;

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
