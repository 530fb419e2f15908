/*
 * Edits the header of a custom application requirement: its instance name, application name and
 * number of workloads, all stored as strings in the requirement's OptionDictionary. The name
 * setters write only after the owning CustomApplicationViewModel's check returns false, and every
 * write then calls that owner's CheckIfValueChangedInDictionary. The workload count drives
 * ShowView, which grows or shrinks the owner's parameter list to one entry per workload. ShowView
 * runs once from the constructor and again after each count change.
 */
namespace GaldaLor.Synergy.RequirementsWorkbench.CustomApplication.ViewModel
{
    using System.Collections.Generic;

    using GaldaLor.Synergy.Common.Utility;
    using GaldaLor.Synergy.Core.Aspects;
    using GaldaLor.Synergy.Model.Things;
    using GaldaLor.Synergy.RequirementsWorkbench.Common.ViewModel;
    using GaldaLor.Synergy.RequirementsWorkbench.Interfaces;
    using GaldaLor.Synergy.RequirementsWorkbench.Resources.Properties;

    /// <summary>
    /// Class Application Info View Model for Customized Requirement Application .
    /// </summary>
    [AutoNotifyPropertyChanged]
    public class CustomApplicationInfoViewModel
    {
        /// <summary>
        /// Assigns The Name of the number of workloads in the requirement.
        /// </summary>
        private const string NumberofWorkloadsKey = "NumberofWorkloads";

        /// <summary>
        ///  Applciation Specific Requirements are stored in option dictionary
        /// </summary>
        private readonly OptionDictionary applicationSpecificRequirements;

        /// <summary>
        /// Contains Information of CustomApplication View Model
        /// </summary>
        private readonly CustomApplicationViewModel customApplicationViewModel;

        /// <summary>
        /// Initializes a new instance of the <see cref="CustomApplicationInfoViewModel" /> class.
        /// </summary>
        /// <param name="applicationSpecificRequirements">The application specific requirements.</param>
        /// <param name="customApplicationViewModel">The custom application view model.</param>
        public CustomApplicationInfoViewModel(OptionDictionary applicationSpecificRequirements, CustomApplicationViewModel customApplicationViewModel)
        {
            // Both fields must be set before ShowView, which reads the count through
            // NumberofWorkloads and changes the owner's list; with no stored count this adds one
            // section.
            this.applicationSpecificRequirements = applicationSpecificRequirements;
            this.customApplicationViewModel = customApplicationViewModel;
            this.ShowView();
        }

        /// <summary>
        /// Gets or sets the protocols.
        /// </summary>
        /// <value>The protocols.</value>
        public List<string> Protocols { get; private set; }

        /// <summary>
        ///   Sets and Gets Instance Name From KeyValue Pair.
        /// </summary>
        /// <value>The name of the application CustomApp Key.</value>
        public string InstanceName
        {
            get
            {
                // A missing key reads as an empty instance name, so the key is only created by the
                // setter.
                if (!this.applicationSpecificRequirements.ContainsKey(Resources.ApplicationNameKey))
                {
                    return string.Empty;
                }

                return this.applicationSpecificRequirements[Resources.ApplicationNameKey];
            }

            set
            {
                // The check gets the proposed instance name together with the current application
                // name; only when it returns false is the value stored and the change reported.
                if (!this.customApplicationViewModel.CheckIfApplicationNameExistsOrIsEmptyAndAssign(value, this.ApplicationName))
                {
                    this.applicationSpecificRequirements[Resources.ApplicationNameKey] = value;
                    this.customApplicationViewModel.CheckIfValueChangedInDictionary();
                }
            }
        }

        /// <summary>
        /// Gets and Sets the name of the application stored in key.
        /// </summary>
        /// <value>The name of the application.</value>
        public string ApplicationName
        {
            get
            {
                // Without a stored value, the application name defaults to the text "Application".
                if (!this.applicationSpecificRequirements.ContainsKey(Resources.ApplicationKey))
                {
                    return "Application";
                }

                return this.applicationSpecificRequirements[Resources.ApplicationKey];
            }

            set
            {
                // Mirrors the InstanceName setter: the current instance name and the proposed
                // application name are checked together, and only a false result stores the value.
                if (!this.customApplicationViewModel.CheckIfApplicationNameExistsOrIsEmptyAndAssign(this.InstanceName, value))
                {
                    this.applicationSpecificRequirements[Resources.ApplicationKey] = value;
                    this.customApplicationViewModel.CheckIfValueChangedInDictionary();
                }
            }
        }

        /// <summary>
        ///  Sets and Gets the Value of Number of Workloads from option dictionary.
        /// </summary>
        public int NumberofWorkloads
        {
            get
            {
                // No stored count means one workload, which is why a fresh requirement opens with
                // one parameter section.
                if (!this.applicationSpecificRequirements.ContainsKey(NumberofWorkloadsKey))
                {
                    return 1;
                }

                // The count is kept as text, so int.Parse throws FormatException if the stored
                // string is not an integer.
                return int.Parse(this.applicationSpecificRequirements[NumberofWorkloadsKey]);
            }

            set
            {
                // The new count is stored and reported before ShowView runs, because ShowView
                // reads it back through the getter.
                this.applicationSpecificRequirements[NumberofWorkloadsKey] = value.ToString();
                this.customApplicationViewModel.CheckIfValueChangedInDictionary();
                this.ShowView();
            }
        }

        /// <summary>
        ///  Adds Applications (Parameters) based on the number of workloads.Also removes the applications.
        /// </summary>
        private void ShowView()
        {
            // The current section count is the starting index; comparing it with the wanted count
            // decides between adding, removing or neither.
            var workLoadsIndex = this.customApplicationViewModel.CustomApplicationParametersViewModels.Count;
            if (this.NumberofWorkloads > workLoadsIndex)
            {
                do
                {
                    // Sections are numbered from 1: with a count of 3 and none present, the
                    // pre-increment builds sections 1, 2 and 3, each given its number and heading.
                    var customApplicationParametersViewModel = new CustomApplicationParametersViewModel(this.applicationSpecificRequirements, ++workLoadsIndex, this.customApplicationViewModel);
                    customApplicationParametersViewModel.ShowHeading(workLoadsIndex);
                    this.customApplicationViewModel.CustomApplicationParametersViewModels.Add(customApplicationParametersViewModel);
                }
                while (workLoadsIndex < this.NumberofWorkloads);
                {
                    return;
                }
            }
            else if (this.NumberofWorkloads < workLoadsIndex)
            {
                do
                {
                    // Removal always takes the last section and then rereads Count; going from 3
                    // to 1 removes the third section and then the second.
                    this.customApplicationViewModel.CustomApplicationParametersViewModels.RemoveAt(workLoadsIndex - 1);
                    workLoadsIndex = this.customApplicationViewModel.CustomApplicationParametersViewModels.Count;
                }
                while (workLoadsIndex > this.NumberofWorkloads && workLoadsIndex > 0);
                {
                    return;
                }
            }

            // Reached only when the counts already match; the last section's heading is refreshed
            // with its number, for example 2 when two workloads exist.
            if (workLoadsIndex == 0)
            {
                return;
            }

            var customApplicatio = this.customApplicationViewModel.CustomApplicationParametersViewModels[workLoadsIndex - 1];
            customApplicatio.ShowHeading(workLoadsIndex);
        }
    }
}
