/*
 * Maintains the list of controller models that fit the current storage pool requirement, the disk,
 * shelf and operating system choices, and the build options. BindEvents snapshots those three
 * inputs from their providers and subscribes to their change events. Each event refreshes its
 * snapshot and calls UpdatePlatforms, which asks Determinator for conforming systems, reloads
 * Platforms and restores the earlier selection by model number. It also sets the warning text and
 * whether the list is enabled. BindEvents and Determinator must both be set before any update
 * runs.
 */
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.Units;
using GaldaLor.Synergy.QuickPlatformSelector.Model;
using GaldaLor.Synergy.QuickPlatformSelector.Util;
using GaldaLor.Synergy.QuickPlatformSelector.Resource;

namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    public class SelectPlatformViewModel : PropertyNotifier, IExposeTheSelectedModelAndHeadRoomInformation
    {
        #region public properties

        public IDetermineConformingSystemsByStoragePoolSizeAndBuildOptions Determinator { get; set; }

        public ObservableCollection<ModelAndHeadRoomInformation> Platforms { get; private set; }

        private ModelAndHeadRoomInformation platform;
        public ModelAndHeadRoomInformation Platform
        {
            get { return platform; }
            set { SetProperty(ref platform, value, "Platform"); }
        }

        /// <summary>
        /// Snapshots of the latest inputs, passed unchanged to Determinator on every update.
        /// </summary>
        private TiB lastStoragePoolRequirement;
        private DiskShelfAndOperatingSystemSelections lastHardwareSelections;
        private SystemBuildOptions lastHardwareBuildOptions;

        #endregion

        #region Constructor

        public SelectPlatformViewModel()
        {
            // Starts empty and disabled with the prompt, the same state UpdatePlatforms produces
            // when the selections are incomplete.
            Platforms = new ObservableCollection<ModelAndHeadRoomInformation>();
            PlatformsListIsEnabled = false;
        WarningMessage = GaldaLor.Synergy.QuickPlatformSelector.Resource.Properties.Resources.PleaseSpecifyYourDiskShelfAndOperatingSystem;
        }

        #endregion

        #region updating platforms list

        public void UpdatePlatforms()
        {
            // Without a drive, a shelf and a non-empty operating system there is nothing to match,
            // so the list and selection are cleared and the prompt is shown.
            // lastHardwareSelections itself must already be set, which BindEvents does.
            if (lastHardwareSelections.SelectedDrive == null 
                || lastHardwareSelections.SelectedShelf == null 
                || string.IsNullOrEmpty(lastHardwareSelections.SelectedOperatingSystem))
            {
                Platform = null;
                Platforms.Clear();
                PlatformsListIsEnabled = false;
                WarningMessage = GaldaLor.Synergy.QuickPlatformSelector.Resource.Properties.Resources.PleaseSpecifyYourDiskShelfAndOperatingSystem;
                return;
            }

            // Captured before the list is reloaded, so the choice can be restored if that model
            // still conforms.
            var oldSelection = Platform;
            // ToList enumerates the determinator's result once, and that same list feeds both the
            // reload and the count below.
            var conforming = Determinator.DetermineConformingSystems(lastStoragePoolRequirement, lastHardwareSelections, lastHardwareBuildOptions).ToList();
            Platforms.UpdateFromEnumerable(conforming);
            if (oldSelection != null)
            {
                // Matched by model number, so if the model no longer conforms, Platform becomes
                // null. Two entries with the same number would make SingleOrDefault throw.
                Platform = Platforms.SingleOrDefault(p => p.Model.ModelNumber.Equals(oldSelection.Model.ModelNumber));
            }

            // An empty result disables the list and explains why, while any match clears the
            // warning.
            if (conforming.Count() > 0)
            {
                WarningMessage = string.Empty;
                PlatformsListIsEnabled = true;
            }
            else
            {
                WarningMessage = GaldaLor.Synergy.QuickPlatformSelector.Resource.Properties.Resources.ThereAreNoPlatformsThatMatch;
                PlatformsListIsEnabled = false;
            }
        }

        #endregion

        #region active model

        public string SelectedPlatformModelNumber
        {
            set
            {
                // Write-only. An unknown number clears the selection instead of keeping the old
                // one.
                var newPlatform = Platforms.SingleOrDefault(p => p.Model.ModelNumber.Equals(value));
                Platform = newPlatform;
            }
        }

        #endregion Active Model

        #region bound properties

        private bool platformsListIsEnabled ;
        public bool PlatformsListIsEnabled
        {
            get { return platformsListIsEnabled; }
            set { SetProperty(ref platformsListIsEnabled, value, "PlatformsListIsEnabled"); }
        }

        #endregion bound properties

        #region Event Handling and Update

        /// <summary>
        /// Saves away the values of the inputs to be used as parameters when asking Determinator for platforms.
        /// </summary>
        /// <param name="storagePoolRequirementsProvider">The view model that is handling the input of the storage pool size.</param>
        /// <param name="hardwareSelectionsProvider">The view model that is collecting input about hardware choices.</param>
        /// <param name="hardwareBuildOptionsProvider">The view model collecting input about hardware build options.</param>
        public void BindEvents(IExposeTheStoragePoolRequirement storagePoolRequirementsProvider,
                               IExposeTheDiskShelfAndOperatingSystemSelections hardwareSelectionsProvider,
                               IExposeTheHardwareBuildOptions hardwareBuildOptionsProvider)
        {
            ((INotifyPropertyChanged)storagePoolRequirementsProvider).PropertyChanged += StoragePoolRequirementChanged;
            // Current values are captured at bind time because events report only later changes.
            // No list is built until the first change arrives.
            lastHardwareSelections = hardwareSelectionsProvider.Selections;
            hardwareSelectionsProvider.PropertyChanged += HardwareSelectionsChanged;
            lastStoragePoolRequirement = storagePoolRequirementsProvider.StoragePoolRequirement;
            hardwareBuildOptionsProvider.PropertyChanged += HardwareBuildOptionsChanged;
            lastHardwareBuildOptions = hardwareBuildOptionsProvider.BuildOptions;
        }

        private void StoragePoolRequirementChanged(object sender, PropertyChangedEventArgs e)
        {
            // Other property names from this provider are ignored.
            if (e.PropertyName == "StoragePoolRequirement")
            {
                lastStoragePoolRequirement = ((IExposeTheStoragePoolRequirement)sender).StoragePoolRequirement;
                UpdatePlatforms();
            }
        }

        private void HardwareSelectionsChanged(object sender, PropertyChangedEventArgs e)
        {
            if (e.PropertyName != "Selections")
                return;

            lastHardwareSelections = ((IExposeTheDiskShelfAndOperatingSystemSelections)sender).Selections;
            UpdatePlatforms();
        }

        private void HardwareBuildOptionsChanged(object sender, PropertyChangedEventArgs e)
        {
            // Refreshes on every property change whatever its name, unlike the two filtered
            // handlers above.
            lastHardwareBuildOptions = ((IExposeTheHardwareBuildOptions)sender).BuildOptions;
            UpdatePlatforms();
        }

        #endregion

        #region warning message handlers

        private string warningMessage;
        public string WarningMessage
        {
            get { return warningMessage; }
            set { SetProperty(ref warningMessage, value, "WarningMessage"); }
        }

        #endregion

    }
}
