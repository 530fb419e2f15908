/*
 * Exposes a file-service workload's entry fields as properties backed by a shared OptionDictionary
 * of strings. Every getter reads one key and falls back to a default when the key is absent. Every
 * setter writes a string and then asks the owning CIFSViewModel to recheck the dictionary. The
 * constructor sizes the owner's list of parameter panels to the profile count and then fills
 * missing keys. Changing the profile count adds or trims panels at the end of that list, and
 * changing the application type rewrites every panel header.
 */
using System;
using System.Collections.ObjectModel;
using System.Linq;
using GaldaLor.Synergy.Common.Utility;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.RequirementsWorkbench.CIFSApplication.ViewModel
{
    using GaldaLor.Synergy.RequirementsWorkbench.Resources.Properties;
    [AutoNotifyPropertyChanged]
    public class CIFSApplicationInfoViewModel
    {
        #region Constants

        private const string ProtocolKey = "Protocol";
        private const string CIFSDetailsKey = "CIFSDetails";
        private const string NumberofUserProfilesKey = "NumberofUserProfiles";
        private const string OnlineBackupRetentionKey = "OnlineBackupRetention";
        private const string BackupFailureRetentionKey = "BackupFailureRetention";
        private const string VirusScanningKey = "VirusScanning";
        private const string SMBSigningKey = "SMBSigning";
        private const string SnapMirroredKey = "SnapMirrored";

        #endregion

        #region Fields

        /// <summary>
        /// Shared with the owner and passed on to each parameter panel created below, so all of
        /// them read and write the same string values.
        /// </summary>
        private OptionDictionary applicationSpecificRequirements;

        /// <summary>
        /// Owner that holds the parameter panel list and runs the name check and the change check
        /// after each write.
        /// </summary>
        private CIFSViewModel cifsViewModel;

        #endregion

        #region Properties

        /// <summary>
        /// Only one type is offered, and its first entry is the fallback used by the Application
        /// getter and by SetDefaultValues.
        /// </summary>
        private string[] applicationTypes =
        {
            "CIFS File Services"
        };

        public ObservableCollection<string> Applications { get; private set; }

        public string InstanceName
        {
            get
            {
                if (!applicationSpecificRequirements.ContainsKey(Resources.ApplicationNameKey))
                {
                    return string.Empty;
                }

                return applicationSpecificRequirements[Resources.ApplicationNameKey];
            }
            set
            {
                // The name is stored only when the owner's check returns false; on true the
                // dictionary is left as it was. The current Application is passed so the check
                // sees the type in effect.
                if (!cifsViewModel.CheckIfApplicationNameExistsOrIsEmptyAndAssign(value, Application))
                {
                    applicationSpecificRequirements[Resources.ApplicationNameKey] = value;
                    cifsViewModel.CheckIfValueChangedInDictionary();
                }
            }
        }

        public string Application
        {
            get
            {
                if (!applicationSpecificRequirements.ContainsKey(Resources.ApplicationKey))
                {
                    return Applications[0];
                }

                return applicationSpecificRequirements[Resources.ApplicationKey];
            }

            set
            {
                // The new type is checked together with the current InstanceName; a true result
                // leaves both the stored type and the panel headers unchanged.
                if (!cifsViewModel.CheckIfApplicationNameExistsOrIsEmptyAndAssign(InstanceName, value))
                {
                    applicationSpecificRequirements[Resources.ApplicationKey] = value;

                    cifsViewModel.CheckIfValueChangedInDictionary();

                    // Runs after the new type is stored, because the header update reads the
                    // Application getter.
                    ChangeCIFSApplicationType();
                }
            }
        }

        public int NumberofUserProfiles
        {
            get
            {
                if (!applicationSpecificRequirements.ContainsKey(NumberofUserProfilesKey))
                {
                    // A missing key counts as one profile, the same value SetDefaultValues writes.
                    return 1;
                }

                // Text that is not an integer makes Int32.Parse throw a FormatException.
                return Int32.Parse(applicationSpecificRequirements[NumberofUserProfilesKey]);
            }
            set
            {
                // Stored first, because ShowBasicOrAdvancedView reads this property back to decide
                // how many panels to keep.
                applicationSpecificRequirements[NumberofUserProfilesKey] = value.ToString();

                cifsViewModel.CheckIfValueChangedInDictionary();

                ShowBasicOrAdvancedView();
            }
        }

       
        public bool VirusScanning
        {
            get
            {
                if (!applicationSpecificRequirements.ContainsKey(VirusScanningKey))
                {
                    return false;
                }

                // bool.ToString writes "True" or "False", which Boolean.Parse reads back ignoring
                // case.
                return Boolean.Parse(applicationSpecificRequirements[VirusScanningKey]);
            }
            set
            {
                applicationSpecificRequirements[VirusScanningKey] = value.ToString();

                cifsViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public bool SMBSigning
        {
            get
            {
                if (!applicationSpecificRequirements.ContainsKey(SMBSigningKey))
                {
                    return false;
                }

                return Boolean.Parse(applicationSpecificRequirements[SMBSigningKey]);
            }
            set
            {
                applicationSpecificRequirements[SMBSigningKey] = value.ToString();

                cifsViewModel.CheckIfValueChangedInDictionary();
            }
        }

        public bool SnapMirrored
        {
            get
            {
                if (!applicationSpecificRequirements.ContainsKey(SnapMirroredKey))
                {
                    return false;
                }

                return Boolean.Parse(applicationSpecificRequirements[SnapMirroredKey]);
            }
            set
            {
                applicationSpecificRequirements[SnapMirroredKey] = value.ToString();

                cifsViewModel.CheckIfValueChangedInDictionary();
            }
        }
        #endregion

        #region Constructor
        /// <summary>
        /// Applications must exist before ShowBasicOrAdvancedView, since header updates read
        /// Application, which can fall back to Applications[0]. The panels can be sized before
        /// defaults are written because a missing profile count already reads as 1.
        /// </summary>
        public CIFSApplicationInfoViewModel(OptionDictionary applicationSpecificRequirements,
            CIFSViewModel cifsViewModel)
        {
            this.applicationSpecificRequirements = applicationSpecificRequirements;
            this.cifsViewModel = cifsViewModel;


            Applications = new ObservableCollection<string>(applicationTypes.ToList());

            ShowBasicOrAdvancedView();

            SetDefaultValues();
        }
        #endregion
        #region Methods

        /// <summary>
        /// Writes only keys that are absent, so values already in a dictionary being reopened are
        /// kept; InstanceName gets no default here.
        /// </summary>
        private void SetDefaultValues()
        {
            if (!applicationSpecificRequirements.ContainsKey(NumberofUserProfilesKey))
            {
                applicationSpecificRequirements[NumberofUserProfilesKey] = Convert.ToString(1);
            }

            if (!applicationSpecificRequirements.ContainsKey(Resources.ApplicationKey))
            {
                applicationSpecificRequirements[Resources.ApplicationKey] = Applications[0];
            }

            if (!applicationSpecificRequirements.ContainsKey(VirusScanningKey))
            {
                applicationSpecificRequirements[VirusScanningKey] = Convert.ToString(false);
            }

            if (!applicationSpecificRequirements.ContainsKey(SMBSigningKey))
            {
                applicationSpecificRequirements[SMBSigningKey] = Convert.ToString(false);
            }

            if (!applicationSpecificRequirements.ContainsKey(SnapMirroredKey))
            {
                applicationSpecificRequirements[SnapMirroredKey] = Convert.ToString(false);
            }
        }

        /// <summary>
        /// Brings the owner's panel count to NumberofUserProfiles by appending or removing panels
        /// only at the end, so existing panels keep their numbers.
        /// </summary>
        private void ShowBasicOrAdvancedView()
        {
            int numberDisplayedControlsViewModels =
                cifsViewModel.CIFSApplicationParametersViewModels.Count;

            if (NumberofUserProfiles > numberDisplayedControlsViewModels)
            {
                do
                {
                    // The pre-increment gives each new panel its 1-based position. For example,
                    // with 2 panels shown and 4 profiles, panels 3 and 4 are created in turn.
                    CIFSApplicationParametersViewModel cifsApplicationParametersViewModel =
                        new CIFSApplicationParametersViewModel(applicationSpecificRequirements,
                        ++numberDisplayedControlsViewModels, cifsViewModel);

                    cifsApplicationParametersViewModel.UpdateApplicationParamHeader(Application,
                        numberDisplayedControlsViewModels);

                    cifsViewModel.CIFSApplicationParametersViewModels.Add(cifsApplicationParametersViewModel);

                } while (numberDisplayedControlsViewModels < NumberofUserProfiles);
            }
            else if (NumberofUserProfiles < numberDisplayedControlsViewModels)
            {
                do
                {
                    // The last panel is removed and the count is re-read from the list. For
                    // example, going from 4 panels to 2 removes index 3 and then index 2.
                    cifsViewModel.CIFSApplicationParametersViewModels.RemoveAt(numberDisplayedControlsViewModels - 1);

                    numberDisplayedControlsViewModels =
                      cifsViewModel.CIFSApplicationParametersViewModels.Count;

                } while (numberDisplayedControlsViewModels > NumberofUserProfiles);
            }
            else if (numberDisplayedControlsViewModels > 0)
            {
                // When the counts already match and at least one panel exists, only the last
                // panel's header is refreshed with the current type.
                CIFSApplicationParametersViewModel cifsApplicationParametersViewModel =
                    cifsViewModel.CIFSApplicationParametersViewModels[numberDisplayedControlsViewModels - 1];

                cifsApplicationParametersViewModel.UpdateApplicationParamHeader(Application,
                  numberDisplayedControlsViewModels);
            }

        }

        private void ChangeCIFSApplicationType()
        {
            // Iterates over a copy of the list and passes index plus one, so the numbering matches
            // the positions given when the panels were created.
            cifsViewModel.CIFSApplicationParametersViewModels.ToList()
                .ForEachWithIndex((cifsApplicationParametersViewModels, index) =>
                cifsApplicationParametersViewModels.UpdateApplicationParamHeader(Application, ++index));

        }
      
        #endregion
    }
}
