/*
 * The view model of QPSView, which holds one view model per section and gathers everything
 * (IGatheredEverything): the inputs to save and the results of the chosen platform. The capacity
 * requirement and the options give the storage pool the platform list is sized for
 * (GetStoragePoolSize), with the hardware build options of the options section.
 * A change in any section raises Inputs and Outputs, the names the results summary listens for.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using System.ComponentModel;
    using CommonMath.Units;
    using Model;
    using Util;

    public class QPSViewModel : PropertyNotifier, IGatheredEverything, IExposeTheStoragePoolRequirement,
        IDetermineStoragePoolSizeGivenStorageRequirementSelections
    {
        public QPSViewModel()
        {
            StorageRequirementVM = new StorageRequirementViewModel();
            SelectDiskVM = new SelectDiskViewModel();
            SelectOptionsVM = new SelectOptionsViewModel();
            SelectLicensesVM = new SelectLicensesViewModel(new DefaultLicenseOptionFactory());
            SelectPlatformVM = new SelectPlatformViewModel { Determinator = new DeterminesConformingSystemsByStoragePoolSizeAndBuildOptions() };
            ResultsVM = new ResultsViewModel { ResultsSummaryVM = new ResultsSummaryViewModel() };

            SelectPlatformVM.BindEvents(this, SelectDiskVM, SelectOptionsVM);
            ResultsVM.ResultsSummaryVM.BindEvents(this);
            StorageRequirementVM.PropertyChanged += StoragePoolRequirementChanged;
            SelectOptionsVM.PropertyChanged += StoragePoolRequirementChanged;
            SelectDiskVM.PropertyChanged += InputsOrResultsChanged;
            SelectPlatformVM.PropertyChanged += InputsOrResultsChanged;
            SelectLicensesVM.PropertyChanged += InputsOrResultsChanged;
        }

        public StorageRequirementViewModel StorageRequirementVM { get; private set; }
        public SelectDiskViewModel SelectDiskVM { get; private set; }
        public SelectOptionsViewModel SelectOptionsVM { get; private set; }
        public SelectLicensesViewModel SelectLicensesVM { get; private set; }
        public SelectPlatformViewModel SelectPlatformVM { get; private set; }
        public ResultsViewModel ResultsVM { get; private set; }

        public UserInputsAndSelectionsWeNeedToSave Inputs
        {
            get
            {
                return new UserInputsAndSelectionsWeNeedToSave
                {
                    StorageRequirementSelections = StorageRequirementSelections,
                    DiskShelfAndOperatingSystemSelections = SelectDiskVM.Selections,
                    SelectedModel = SelectPlatformVM.Platform?.Model,
                    LicenseOptionSelections = SelectLicensesVM.LicenseOptionSelections,
                    SystemBuildOptionSelections = SelectOptionsVM.BuildOptions
                };
            }
        }

        public ResultsWeNeedToPresent Results
        {
            get
            {
                var platform = SelectPlatformVM.Platform;
                return new ResultsWeNeedToPresent
                {
                    StoragePoolRequirement = StoragePoolRequirement,
                    NASPoolRequirement = NASPoolRequirement,
                    SANPoolRequirement = SANPoolRequirement,
                    DriveSummaryInformation = platform?.DriveSummaryInformation,
                    Consumption = platform?.Consumption,
                    HeadRoom = platform?.HeadRoom,
                    RoughPerformanceInformation = platform?.RoughPerformanceInformation,
                    CreationInformation = platform?.CreationInformation
                };
            }
        }

        /// <summary>
        /// The capacity in the user's units (TB or TiB) with the options as proportions.
        /// </summary>
        public StorageRequirementSelections StorageRequirementSelections
        {
            get
            {
                return new StorageRequirementSelections
                {
                    TotalDataSize = StorageRequirementVM.RequestedCapacity,
                    UserPreferredUnits = StorageRequirementVM.RequestedCapacityUnits,
                    SANProportion = (Proportion)(StorageRequirementVM.SANPercent / 100m),
                    SnapReserve = (Proportion)(SelectOptionsVM.SnapshotReservePercent / 100m),
                    FractionalReserve = (Proportion)(SelectOptionsVM.FractionalReservePercent / 100m),
                    DeduplicationSavingsPercent = (Proportion)(SelectOptionsVM.DeduplicationSavingsPercent / 100m)
                };
            }
        }

        public TiB StoragePoolRequirement => GetStoragePoolSize(StorageRequirementSelections);

        public TiB NASPoolRequirement => NASPool(StorageRequirementSelections);

        public TiB SANPoolRequirement => SANPool(StorageRequirementSelections);

        /// <summary>
        /// The NAS and SAN pools together.
        /// </summary>
        public TiB GetStoragePoolSize(StorageRequirementSelections selections)
        {
            return NASPool(selections) + SANPool(selections);
        }

        /// <summary>
        /// The data that remains after deduplication, in TiB: 10 TB are 9.09 TiB, and 20% savings
        /// leave 7.28 TiB of it.
        /// </summary>
        private static TiB DataAfterDeduplication(StorageRequirementSelections selections)
        {
            TiB data = selections.UserPreferredUnits == "TB"
                ? (TiB)(TB)selections.TotalDataSize
                : (TiB)selections.TotalDataSize;
            return data * (1 - selections.DeduplicationSavingsPercent);
        }

        /// <summary>
        /// The NAS share of the data with its snapshot reserve on top: 8 TiB with 20% reserve need 10 TiB.
        /// </summary>
        private static TiB NASPool(StorageRequirementSelections selections)
        {
            return DataAfterDeduplication(selections) * (1 - selections.SANProportion) / (1 - selections.SnapReserve);
        }

        /// <summary>
        /// The SAN share (LUNs) with its fractional reserve, then the snapshot reserve on top.
        /// </summary>
        private static TiB SANPool(StorageRequirementSelections selections)
        {
            return DataAfterDeduplication(selections) * selections.SANProportion * (1 + selections.FractionalReserve) / (1 - selections.SnapReserve);
        }

        private void StoragePoolRequirementChanged(object sender, PropertyChangedEventArgs e)
        {
            FirePropertyChangedEvent("StoragePoolRequirement", "Inputs", "Outputs");
        }

        private void InputsOrResultsChanged(object sender, PropertyChangedEventArgs e)
        {
            FirePropertyChangedEvent("Inputs", "Outputs");
        }
    }
}
