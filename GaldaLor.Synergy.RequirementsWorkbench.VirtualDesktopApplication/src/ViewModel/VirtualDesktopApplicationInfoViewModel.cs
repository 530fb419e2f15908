/*
 * Holds the sizing entries for one virtual desktop workload as strings in a shared option
 * dictionary. Each property reads its key back, or a fallback when the key is absent, and each
 * setter writes through and then calls the parent's CheckIfValueChangedInDictionary. Changes to
 * the name and the application type are first passed to the parent's name check, and are stored
 * only when that check returns false. The parent's list of per-profile parameter view models is
 * kept the same length as the profile count, both at construction and on every later change to the
 * count.
 */
using System;
using System.Collections.ObjectModel;
using System.Linq;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.RequirementsWorkbench.VirtualDesktopApplication.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class VirtualDesktopApplicationInfoViewModel
    {
        private const string NumberofUserProfilesKey = "NumberofUserProfiles";
        private const string SnapReserveKey = "SnapReserve";
        private const string ProtocolKey = "Protocol";
        private const string ApplicationKey = "Application";
        /// <summary>
        /// Supplied by the caller and also handed to every parameter view model this class creates,
        /// so all of them read and write the same entries.
        /// </summary>
        private OptionDictionary applicationSpecificRequirements;
        private string[] applicationTypes = { "Virtual Desktop" };
        private string[] protocols = { "FCP", "iSCSI", "NFS"};
        private VirtualDesktopViewModel virtualDesktopViewModel;

        public ObservableCollection<string> Applications { get; private set; }
        public ObservableCollection<string> Protocols { get; private set; }

        public VirtualDesktopApplicationInfoViewModel(OptionDictionary applicationSpecificRequirements,
            VirtualDesktopViewModel virtualDesktopViewModel)
        {
            this.applicationSpecificRequirements = applicationSpecificRequirements;
            Applications = new ObservableCollection<string>(applicationTypes.ToList());
            Protocols = new ObservableCollection<string>(protocols.ToList());
            this.virtualDesktopViewModel = virtualDesktopViewModel;
            // Runs before SetDefaultValues, so it relies on the getter fallbacks: a count of 1 and
            // the first application type. That is why Applications is filled before this call.
            ShowBasicOrAdvancedView();
            SetDefaultValues();
        }

        public string InstanceName
        {
            // Returns an empty string until a name has been stored.
            get { return applicationSpecificRequirements.ContainsKey(Resources.Properties.Resources.ApplicationNameKey) ? applicationSpecificRequirements[Resources.Properties.Resources.ApplicationNameKey] : string.Empty; }
            set
            {
                // The dictionary is left unchanged when the parent's check returns true.
                if (!virtualDesktopViewModel.CheckIfApplicationNameExistsOrIsEmptyAndAssign(value, Application))
                {
                    applicationSpecificRequirements[Resources.Properties.Resources.ApplicationNameKey] = value;
                    virtualDesktopViewModel.CheckIfValueChangedInDictionary();
                }
            }
        }

        public String Application
        {
            get { return applicationSpecificRequirements.ContainsKey(ApplicationKey) ? applicationSpecificRequirements[ApplicationKey] : Applications[0]; }
            set
            {
                // The check is given the current instance name paired with the new type, so
                // changing the type alone can also be refused.
                if (!virtualDesktopViewModel.CheckIfApplicationNameExistsOrIsEmptyAndAssign(InstanceName, value))
                {
                    applicationSpecificRequirements[ApplicationKey] = value;
                    virtualDesktopViewModel.CheckIfValueChangedInDictionary();
                }
            }
        }

        public String Protocol
        {
            get { return applicationSpecificRequirements.ContainsKey(ProtocolKey) ? applicationSpecificRequirements[ProtocolKey] : (Protocols[0]); }
            set
            {
                applicationSpecificRequirements[ProtocolKey] = value;
                virtualDesktopViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public int NumberofUserProfiles
        {
            // Stored as text and parsed on every read. A missing key gives 1, the same value
            // SetDefaultValues writes.
            get { return applicationSpecificRequirements.ContainsKey(NumberofUserProfilesKey) ? int.Parse(applicationSpecificRequirements[NumberofUserProfilesKey]) : 1; }
            set
            {
                applicationSpecificRequirements[NumberofUserProfilesKey] = value.ToString();
                virtualDesktopViewModel.CheckIfValueChangedInDictionary();
                // Runs after the new count is stored, so the resync reads the updated value.
                ShowBasicOrAdvancedView();
            }
        }

        public int SnapReserve
        {
            get { return applicationSpecificRequirements.ContainsKey(SnapReserveKey) ? int.Parse(applicationSpecificRequirements[SnapReserveKey]) : 0; }
            set
            {
                applicationSpecificRequirements[SnapReserveKey] = value.ToString();
                virtualDesktopViewModel.CheckIfValueChangedInDictionary();
            }
        }

        /// <summary>
        /// Brings the parent's list to the profile count. For example, a count of 3 with 1 entry
        /// adds entries numbered 2 and 3. A count of 2 with 4 entries removes index 3 and then
        /// index 2. When the two are equal, only the last entry's header is refreshed.
        /// </summary>
        private void ShowBasicOrAdvancedView()
        {
            int currentNumberofUserProfiles = virtualDesktopViewModel.VirtualDesktopApplicationParametersViewModels.Count;
            if (NumberofUserProfiles > currentNumberofUserProfiles)
            {
                do
                {
                    // Pre-increment gives each new entry a 1-based number equal to the list length
                    // after it is added.
                    VirtualDesktopApplicationParamentersViewModel virtualDesktopApplicationParamentersViewModel = new VirtualDesktopApplicationParamentersViewModel(applicationSpecificRequirements, ++currentNumberofUserProfiles, virtualDesktopViewModel);
                    virtualDesktopApplicationParamentersViewModel.UpdateApplicationParamHeader(Application, currentNumberofUserProfiles);
                    virtualDesktopViewModel.VirtualDesktopApplicationParametersViewModels.Add(virtualDesktopApplicationParamentersViewModel);
                } while (currentNumberofUserProfiles < NumberofUserProfiles);
                return;
            }
            if (NumberofUserProfiles < currentNumberofUserProfiles)
            {
                do
                {
                    // Removes from the end, so the remaining entries keep their numbers.
                    virtualDesktopViewModel.VirtualDesktopApplicationParametersViewModels.RemoveAt(currentNumberofUserProfiles - 1);
                    currentNumberofUserProfiles = virtualDesktopViewModel.VirtualDesktopApplicationParametersViewModels.Count;
                } while (currentNumberofUserProfiles > NumberofUserProfiles);
                return;
            }
            if (currentNumberofUserProfiles == 0)
            {
                return;
            }
            var virtualDesktopApplicationParamentersViewModelLast = virtualDesktopViewModel.VirtualDesktopApplicationParametersViewModels[currentNumberofUserProfiles - 1];
            virtualDesktopApplicationParamentersViewModelLast.UpdateApplicationParamHeader(Application, currentNumberofUserProfiles);
        }

        private void SetDefaultValues()
        {
            // Defaults are written only for missing keys, so values already in the dictionary are
            // kept. They match the getter fallbacks, so reads give the same result before and
            // after this runs. No change notification is sent from here.
            if (!applicationSpecificRequirements.ContainsKey(NumberofUserProfilesKey))
            {
                applicationSpecificRequirements[NumberofUserProfilesKey] = Convert.ToString(1);
            }

            if (!applicationSpecificRequirements.ContainsKey(SnapReserveKey))
            {
                applicationSpecificRequirements[SnapReserveKey] = Convert.ToString(0);
            }

            if (!applicationSpecificRequirements.ContainsKey(ApplicationKey))
            {
                applicationSpecificRequirements[ApplicationKey] = Applications[0];
            }

            if (!applicationSpecificRequirements.ContainsKey(ProtocolKey))
            {
                applicationSpecificRequirements[ProtocolKey] = Protocols[0];
            }
        }
    }
}
