namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using System.ComponentModel;

    /// <summary>
    /// Used to expose capacity requirement options information in the capacity requirement options view model.
    /// </summary>
    public interface IExposeTheCapacityRequirementOptions : INotifyPropertyChanged
    {
        /// <summary>
        /// Gets the percentage of capacity reserved for snapshots.
        /// </summary>
        decimal SnapshotReservePercent { get; }

        /// <summary>
        /// Gets the percentage of capacity reserved for storage management.
        /// </summary>
        decimal FractionalReservePercent { get; }

        /// <summary>
        /// Gets the percentage of capacity expected to result from de-duplication processing.
        /// </summary>
        decimal DeduplicationSavingsPercent { get; }
    }
}
