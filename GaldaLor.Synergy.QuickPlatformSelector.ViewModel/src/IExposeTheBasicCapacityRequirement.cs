namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using System.ComponentModel;

    /// <summary>
    /// Used to expose capacity requirement information in the capacity requirement view model.
    /// </summary>
    public interface IExposeTheBasicCapacityRequirement : INotifyPropertyChanged
    {
        /// <summary>
        /// Gets the requested capacity requirement.
        /// </summary>
        int RequestedCapacity { get; }

        /// <summary>
        /// Gets the requested capacity units.
        /// </summary>
        string RequestedCapacityUnits { get; }

        /// <summary>
        /// Gets the SAN percent requirement.
        /// </summary>
        int SANPercent { get; }
    }
}
