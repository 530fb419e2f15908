/*
 * The requirement list of the workbench: a row for each requirement of the scenario, the kinds
 * of requirement that can be added (all but the last-resort kind), and the check that a row left
 * with changes not yet applied gets them applied or reverted, or keeps the selection.
 */
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Linq;
using System.Windows;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.RequirementsWorkbench.Interfaces;

namespace GaldaLor.Synergy.RequirementsWorkbench.Plugin.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class RWBApplicationListViewModel
    {
        private RWBWorkspaceViewModel rwbWorkspaceViewModel;

        public RWBApplicationListViewModel(RWBWorkspaceViewModel rwbWorkspaceViewModel)
        {
            this.rwbWorkspaceViewModel = rwbWorkspaceViewModel;
            Requirements = new ObservableCollection<RequirementViewModel>();
            foreach (var requirement in rwbWorkspaceViewModel.ScenarioModel.Requirements)
            {
                string name;
                requirement.ApplicationSpecificRequirements.TryGetValue(Resources.Properties.Resources.ApplicationNameKey, out name);
                Requirements.Add(new RequirementViewModel(requirement, rwbWorkspaceViewModel)
                {
                    ApplicationName = name ?? string.Empty,
                    NotesIcon = string.IsNullOrEmpty(requirement.Notes) ? Visibility.Hidden : Visibility.Visible
                });
            }
            RequirementsTypes = rwbWorkspaceViewModel.RequirementsTypes
                .Where(type => type.RequirementTypeIdentifier != rwbWorkspaceViewModel.LastResortRequirementsType.RequirementTypeIdentifier)
                .OrderBy(type => type.RequirementTypeIdentifier).ToList();
            AddApplicationCommand = new ComposableCommand(AddApplication);
        }

        public ObservableCollection<RequirementViewModel> Requirements { get; private set; }

        public List<IRequirementsType> RequirementsTypes { get; private set; }

        /// <summary>
        /// Adds a requirement of the kind given as the command's parameter.
        /// </summary>
        public ComposableCommand AddApplicationCommand { get; private set; }

        /// <summary>
        /// A new requirement is named after its kind, made unique as a duplicate's name is.
        /// </summary>
        private void AddApplication(object requirementsType)
        {
            var requirement = new Requirement
            {
                RequirementTypeIdentifier = ((IRequirementsType)requirementsType).RequirementTypeIdentifier,
                ApplicationSpecificRequirements = new OptionDictionary()
            };
            var requirementViewModel = new RequirementViewModel(requirement, rwbWorkspaceViewModel) { IsNewRequirement = true };
            requirementViewModel.ApplicationName = requirementViewModel.CreateDuplicateRequiremtName(requirement.RequirementTypeIdentifier, 1);
            AddRequirement(requirement, requirementViewModel);
        }

        /// <summary>
        /// Puts the requirement into the scenario and its row into the list, and selects the row in
        /// place of the rows selected before.
        /// </summary>
        public void AddRequirement(Requirement requirement, RequirementViewModel requirementViewModel)
        {
            Requirements.Where(row => row.IsSelected).ToList().ForEach(row => row.IsSelected = false);
            rwbWorkspaceViewModel.ScenarioModel.Add(requirement);
            Requirements.Add(requirementViewModel);
            rwbWorkspaceViewModel.TotalApps = Requirements.Count;
            requirementViewModel.IsSelected = true;
        }

        /// <summary>
        /// False when the user keeps the row with changes not yet applied; true when there is none,
        /// or once its changes are applied (Yes) or reverted (No).
        /// </summary>
        public bool PromptTheUserToSaveTheChangesIfUncommittedChangesExists()
        {
            var outstandingRequirement = Requirements.FirstOrDefault(requirement => requirement.AskforSave);
            if (outstandingRequirement == null)
                return true;
            var result = MessageBox.Show(string.Format("Would you like to apply the changes to requirement '{0}' ?", outstandingRequirement.ApplicationName),
                                         "Apply Changes", MessageBoxButton.YesNoCancel);
            if (result == MessageBoxResult.Cancel)
                return false;
            rwbWorkspaceViewModel.RWBApplicationDetailsViewModel.ApplyRevert(result == MessageBoxResult.Yes);
            return true;
        }
    }
}
