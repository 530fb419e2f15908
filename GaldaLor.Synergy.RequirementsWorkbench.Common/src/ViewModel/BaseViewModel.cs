/*
 * Checks a proposed application instance name for a requirement and, when it passes, writes the
 * name and type to the shared ICheckRequirementName object. It also compares the requirement's
 * application-specific settings against a snapshot taken in the constructor, and sets AskforSave
 * from the result. Both methods act on the same checkRequirementName, so the state built at
 * construction decides what counts as unchanged.
 */
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows;
using GaldaLor.Synergy.Common.Utility;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.RequirementsWorkbench.Interfaces;
using OptionDictionary = GaldaLor.Synergy.Model.Things.OptionDictionary;

namespace GaldaLor.Synergy.RequirementsWorkbench.Common.ViewModel
{
    public  class BaseViewModel
    {
        #region Constructor & Private Properties
        private  ICheckRequirementName checkRequirementName;
        private  Requirement requirement;
        /// <summary>
        /// Baseline for change detection; the constructor replaces this initial value with a clone.
        /// </summary>
        private  OptionDictionary orignalDictionary = new OptionDictionary();
  
        public BaseViewModel(Requirement requirement,ICheckRequirementName checkRequirementName)
        {
            this.requirement = requirement;
            this.checkRequirementName = checkRequirementName;
            // The snapshot is taken once here, and later edits to
            // requirement.ApplicationSpecificRequirements are measured against it.
            this.orignalDictionary = ObjectCopier.Clone(requirement.ApplicationSpecificRequirements);
        }
        #endregion
        #region Methods
        /// <summary>
        /// Returns true when the name is rejected, after showing a message box, and false when it
        /// is accepted and assigned. The checks run in the order empty, first character, duplicate,
        /// so only the first failure is reported.
        /// </summary>
        public bool CheckIfApplicationNameExistsOrIsEmptyAndAssign(string name, string application)
        {
            // Duplicates are judged on the composite form; for example, name "Orders" and
            // application "Web" give "Orders (Web)".
            string applicationName = name + " (" + application + ")";
            if (string.IsNullOrEmpty(name))
            {
                MessageBox.Show("Please provide a valid App Instance Name.", "Invalid Application Name", MessageBoxButton.OK, MessageBoxImage.Hand);
                return true;
            }
            // Only the first character is tested, so "A1-x" passes and "1A" fails.
            if (!Regex.IsMatch(name, "^[A-Za-z].*", RegexOptions.IgnoreCase))
            {
                MessageBox.Show("The App Instance Name must begin with a letter A-Z.", "Invalid Name", MessageBoxButton.OK, MessageBoxImage.Hand);
                return true;
            }
            // A null result means no existing entry matches the composite name.
            string notused = checkRequirementName.UniqueApplicationNames.Where(uniqueName => uniqueName == applicationName).FirstOrDefault();
            if (notused != null)
            {
                MessageBox.Show(string.Format("Requirement with Name:'{0}' already exists.Please provide a different Name.", applicationName), "Duplicate Name", MessageBoxButton.OK, MessageBoxImage.Hand);
                return true;
            }
            // This point is reached only when every check passed; UniqueApplicationName receives
            // the bare name, not the composite.
            checkRequirementName.ApplicationType = application;
            checkRequirementName.ApplicationName = name;
            checkRequirementName.UniqueApplicationName = name;
            return false;
        }

        public void CheckIfValueChangedInDictionary()
        {
            // Reset first so that an earlier true does not persist when nothing differs now.
            checkRequirementName.AskforSave = false;
            // The loop stops at the first added key or changed value; keys present only in the
            // snapshot show as a difference in the key counts below.
            foreach (string key in requirement.ApplicationSpecificRequirements.Keys)
            {
                if (orignalDictionary.ContainsKey(key))
                {
                    if (requirement.ApplicationSpecificRequirements[key] != orignalDictionary[key])
                    {
                        checkRequirementName.AskforSave = true;
                        break;
                    }
                }
                else
                {
                    checkRequirementName.AskforSave = true;
                    break;
                }
            }
            if (requirement.ApplicationSpecificRequirements.Keys.Count() != orignalDictionary.Keys.Count())
            {
                checkRequirementName.AskforSave = true;
            }
        }
        #endregion
    }
}
