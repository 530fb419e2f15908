/*
 * Wires the workbench: the workspace view model behind the view, with the first requirement
 * selected; the details of a selected requirement (the editor its kind builds, with Apply, Cancel
 * and Revert); and the welcome view in place of the details while there is no requirement.
 * Apply keeps the changes and Revert puts back the requirement as the details took it; both open
 * the details again, so that the editor starts from the requirement as it now is. Cancel drops a
 * new requirement.
 */
using System.Collections.Generic;
using System.Linq;
using System.Windows;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.RequirementsWorkbench.Interfaces;
using GaldaLor.Synergy.RequirementsWorkbench.Plugin.View;
using GaldaLor.Synergy.RequirementsWorkbench.Plugin.ViewModel;

namespace GaldaLor.Synergy.RequirementsWorkbench.Plugin.PluginBehavior
{
    public static class RWBBehaviorFactory
    {
        public static RWBWorkspaceView WireAndReturnView(RWBWorkspaceView view, ScenarioModel scenarioModel, Project project,
                                                         IEnumerable<IRequirementsType> requirementsTypes, IRequirementsType lastResortRequirementsType)
        {
            var rwbWorkspaceViewModel = new RWBWorkspaceViewModel(scenarioModel, project, requirementsTypes, lastResortRequirementsType);
            var requirements = rwbWorkspaceViewModel.RWBApplicationListViewModel.Requirements;
            rwbWorkspaceViewModel.TotalApps = requirements.Count;
            ShowHideWelcomeView(rwbWorkspaceViewModel);
            if (requirements.Count > 0)
                requirements[0].IsSelected = true;
            view.DataContext = rwbWorkspaceViewModel;
            return view;
        }

        public static void CreateRequirementsDetailsView(Requirement requirement, RWBWorkspaceViewModel rwbWorkspaceViewModel, bool isNewRequirement)
        {
            var requirementViewModel = rwbWorkspaceViewModel.RWBApplicationListViewModel.Requirements.First(r => r.Requirement == requirement);
            var detailsViewModel = new RWBApplicationDetailsViewModel(requirement, isNewRequirement);
            // Set before the editor is built: the editor's changes show and hide these details' buttons.
            rwbWorkspaceViewModel.RWBApplicationDetailsViewModel = detailsViewModel;
            detailsViewModel.CurrentApplicationView = rwbWorkspaceViewModel.GetRequirementsType(requirement.RequirementTypeIdentifier)
                                                                           .CreateRequirementEditingView(requirement, requirementViewModel);
            detailsViewModel.ApplyRevertChanges += (appliedRequirement, apply, updatedCount) =>
                                                   ApplyRevertChanges(rwbWorkspaceViewModel, requirementViewModel, appliedRequirement, apply);
            detailsViewModel.CancelDetails += appliedRequirement => CancelDetails(rwbWorkspaceViewModel, requirementViewModel);
            ShowHideWelcomeView(rwbWorkspaceViewModel);
        }

        public static void ShowHideWelcomeView(RWBWorkspaceViewModel rwbWorkspaceViewModel)
        {
            bool noRequirement = rwbWorkspaceViewModel.TotalApps == 0;
            rwbWorkspaceViewModel.WelcomeViewVisibility = noRequirement ? Visibility.Visible : Visibility.Collapsed;
            if (rwbWorkspaceViewModel.RWBApplicationDetailsViewModel != null)
                rwbWorkspaceViewModel.RWBApplicationDetailsViewModel.IsVisible = noRequirement ? Visibility.Collapsed : Visibility.Visible;
        }

        private static void ApplyRevertChanges(RWBWorkspaceViewModel rwbWorkspaceViewModel, RequirementViewModel requirementViewModel, Requirement appliedRequirement, bool apply)
        {
            if (!apply)
            {
                requirementViewModel.Requirement.Update(appliedRequirement);
                string name;
                appliedRequirement.ApplicationSpecificRequirements.TryGetValue(Resources.Properties.Resources.ApplicationNameKey, out name);
                requirementViewModel.Update(new RequirementViewModel(appliedRequirement, rwbWorkspaceViewModel) { ApplicationName = name ?? string.Empty });
            }
            else
            {
                requirementViewModel.IsNewRequirement = false;
            }
            requirementViewModel.AskforSave = false;
            CreateRequirementsDetailsView(requirementViewModel.Requirement, rwbWorkspaceViewModel, requirementViewModel.IsNewRequirement);
        }

        private static void CancelDetails(RWBWorkspaceViewModel rwbWorkspaceViewModel, RequirementViewModel requirementViewModel)
        {
            var requirements = rwbWorkspaceViewModel.RWBApplicationListViewModel.Requirements;
            requirements.Remove(requirementViewModel);
            rwbWorkspaceViewModel.ScenarioModel.Remove(requirementViewModel.Requirement);
            rwbWorkspaceViewModel.TotalApps = requirements.Count;
            ShowHideWelcomeView(rwbWorkspaceViewModel);
            if (requirements.Count > 0)
                requirements[0].IsSelected = true;
        }
    }
}
