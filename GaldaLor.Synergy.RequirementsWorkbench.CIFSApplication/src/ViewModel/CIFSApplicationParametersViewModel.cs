/*
 * Presents one profile's file-share parameters as bindable properties whose values are kept in a
 * caller-supplied dictionary, not in fields. Each property reads and writes an entry keyed by a
 * base name plus the profile index, so several instances can share one dictionary without
 * collisions. Construction fills any missing entries with defaults. Each setter stores the string
 * form and then asks the parent view model to recheck the dictionary.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.RequirementsWorkbench.CIFSApplication.ViewModel
{
    public class CIFSApplicationParametersViewModel : INotifyPropertyChanged, IHaveOnPropertyChangedMethod
    {
        #region UI Binding Properties

        /// <summary>
        /// This is the fixed set of choices. The constructor copies it into UserTypes, and its
        /// first item becomes the default user type.
        /// </summary>
        private string[] userTypes = new[] { "Light", "Medium", "Heavy" };

        #endregion UI Binding Properties

        #region Private Fields

        /// <summary>
        /// Each key below is suffixed with profileCount when used, so profile 2 stores its user
        /// count under "NumberOfUsers2".
        /// </summary>
        private const string NumberOfUsersKey = "NumberOfUsers";
        private const string ConcurrencyKey = "Concurrency";
        private const string UserTypesKey = "UserType";
        private const string SizeofHomeDirectoryKey = "SizeofHomeDirectory";
        /// <summary>
        /// The caller supplies this dictionary and it is written in place, so changes are visible
        /// to anyone else holding it. Values are kept as strings and converted on every get or set.
        /// </summary>
        private OptionDictionary applicationSpecificRequirements;
        private int profileCount;
        private CIFSViewModel cifsViewModel;

        #endregion Private Fields

        public CIFSApplicationParametersViewModel(OptionDictionary applicationSpecificRequirements, int profileCount, CIFSViewModel cifsViewModel)
        {
            this.applicationSpecificRequirements = applicationSpecificRequirements;
            // UserTypes must be set before SetDefaultValues runs, because that method reads its
            // first entry. The list is a copy, so editing it leaves the array unchanged.
            this.UserTypes = new List<string>(this.userTypes.ToList());
            this.profileCount = profileCount;
            this.cifsViewModel = cifsViewModel;
            // Defaults are written straight to the dictionary rather than through the setters, so
            // the parent is not asked to recheck during construction.
            this.SetDefaultValues();
        }

        [AutoNotifyPropertyChanged]
        public List<string> UserTypes { get; private set; }

        [AutoNotifyPropertyChanged]
        public string ApplicationParameterHeading { get; private set; }

        [AutoNotifyPropertyChanged]
        public int NumberOfUsers // UI-BINDABLE
        {
            get
            {
                // After construction this key normally exists, so 0 is returned only if the entry
                // has since been removed.
                if (!this.applicationSpecificRequirements.ContainsKey(NumberOfUsersKey + this.profileCount))
                {
                    return 0;
                }

                // int.Parse throws FormatException if the entry holds text that is not an integer,
                // such as text written by other code.
                return int.Parse(this.applicationSpecificRequirements[NumberOfUsersKey + this.profileCount]);
            }

            set
            {
                {
                    // The setter does not compare with the old value, so every assignment, even of
                    // the same number, triggers the parent's check. The dictionary is updated
                    // first so that check sees the new value.
                    this.applicationSpecificRequirements[NumberOfUsersKey + this.profileCount] = value.ToString();
                    this.cifsViewModel.CheckIfValueChangedInDictionary();
                }
            }
        }

        [AutoNotifyPropertyChanged]
        public int Concurrency // UI-BINDABLE
        {
            get
            {
                if (!this.applicationSpecificRequirements.ContainsKey(ConcurrencyKey + this.profileCount))
                {
                    return 0;
                }

                return int.Parse(this.applicationSpecificRequirements[ConcurrencyKey + this.profileCount]);
            }

            set
            {
                {
                    this.applicationSpecificRequirements[ConcurrencyKey + this.profileCount] = value.ToString();
                    this.cifsViewModel.CheckIfValueChangedInDictionary();
                }
            }
        }

        [AutoNotifyPropertyChanged]
        public string UserType // UI-BINDABLE
        {
            get
            {
                if (!this.applicationSpecificRequirements.ContainsKey(UserTypesKey + this.profileCount))
                {
                    // This falls back to "Light", the same value SetDefaultValues writes.
                    return this.UserTypes[0];
                }
                return this.applicationSpecificRequirements[UserTypesKey + this.profileCount];
            }

            set
            {
                {
                    // Any string is stored as given, including one not in UserTypes.
                    this.applicationSpecificRequirements[UserTypesKey + this.profileCount] = value;
                    this.cifsViewModel.CheckIfValueChangedInDictionary();
                }
            }
        }

        [AutoNotifyPropertyChanged]
        public int SizeofHomeDirectory // UI-BINDABLE
        {
            get
            {
                if (!this.applicationSpecificRequirements.ContainsKey(SizeofHomeDirectoryKey + this.profileCount))
                {
                    return 0;
                }

                return int.Parse(this.applicationSpecificRequirements[SizeofHomeDirectoryKey + this.profileCount]);
            }

            set
            {
                {
                    this.applicationSpecificRequirements[SizeofHomeDirectoryKey + this.profileCount] = value.ToString();
                    this.cifsViewModel.CheckIfValueChangedInDictionary();
                }
            }
        }

        public void UpdateApplicationParamHeader(string applicationType, int profileNumber)
        {
            // For example, ("CIFS", 2) gives "Application Parameters (CIFS - Profile 2)".
            // profileNumber is separate from the profileCount used in keys.
            this.ApplicationParameterHeading = "Application Parameters (" + applicationType + " - Profile " + profileNumber + ")";

        }

        #region Private Implementation

        private void SetDefaultValues()
        {
            // Only missing entries are filled, so values already stored for this profile survive a
            // new instance. Counts and size default to "1", and user type to the first list item.
            if (!this.applicationSpecificRequirements.ContainsKey(NumberOfUsersKey + this.profileCount))
            {
                this.applicationSpecificRequirements[NumberOfUsersKey + this.profileCount] = Convert.ToString(1);
            }
            if (!this.applicationSpecificRequirements.ContainsKey((UserTypesKey) + this.profileCount))
            {
                this.applicationSpecificRequirements[UserTypesKey + this.profileCount] = this.UserTypes[0];
            }
            if (!this.applicationSpecificRequirements.ContainsKey(SizeofHomeDirectoryKey + this.profileCount))
            {
                this.applicationSpecificRequirements[SizeofHomeDirectoryKey + this.profileCount] = Convert.ToString(1);
            }
            if (!this.applicationSpecificRequirements.ContainsKey(ConcurrencyKey + this.profileCount))
            {
                this.applicationSpecificRequirements[ConcurrencyKey + this.profileCount] = Convert.ToString(1);
            }

        }
        #endregion Private Implementation

        #region Boilerplate NotifyPropertyChanged

        public event PropertyChangedEventHandler PropertyChanged;
        protected virtual void OnPropertyChanged(string propertyName) { }
        /// <summary>
        /// This explicit interface member forwards to the virtual method, so a subclass override
        /// also handles calls made through the interface.
        /// </summary>
        void IHaveOnPropertyChangedMethod.OnPropertyChanged(string propertyName) { OnPropertyChanged(propertyName); }

        #endregion Boilerplate NotifyPropertyChanged
    }
}
