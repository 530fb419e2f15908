/*
 * View model of SelectOptionsView: the snapshot reserve, fractional reserve and deduplication savings,
 * each a whole percentage (the view keeps the first two within 0-90 and 0-100), which the main view
 * model turns into proportions of the storage requirement; and the hardware build options, which stay
 * at their defaults (no view sets them).
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using CommonMath;
    using Util;

    public class SelectOptionsViewModel : PropertyNotifier, IExposeTheCapacityRequirementOptions, IExposeTheHardwareBuildOptions
    {
        private decimal snapshotReservePercent = 20;
        private decimal fractionalReservePercent;
        private decimal deduplicationSavingsPercent;

        public decimal SnapshotReservePercent
        {
            get { return snapshotReservePercent; }
            set { SetProperty(ref snapshotReservePercent, value, "SnapshotReservePercent"); }
        }

        public decimal FractionalReservePercent
        {
            get { return fractionalReservePercent; }
            set { SetProperty(ref fractionalReservePercent, value, "FractionalReservePercent"); }
        }

        public decimal DeduplicationSavingsPercent
        {
            get { return deduplicationSavingsPercent; }
            set { SetProperty(ref deduplicationSavingsPercent, value, "DeduplicationSavingsPercent"); }
        }

        public SystemBuildOptions BuildOptions { get; } = new SystemBuildOptions();
    }
}
