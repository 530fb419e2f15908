/*
 * Extension methods that copy edited values from a newer object onto an existing one in place, so
 * code holding the existing references sees the changes.
 */
using GaldaLor.Synergy.RequirementsWorkbench.Plugin.ViewModel;
using GaldaLor.Synergy.Model.Things;
using System.Windows;


namespace GaldaLor.Synergy.RequirementsWorkbench.Plugin.ViewModel
{
    public static class RequirementViewModelExtensionMethod
    {
        public static void Update(this RequirementViewModel oldRequirementViewModel, RequirementViewModel newRequirementViewModel)
        {
            oldRequirementViewModel.ApplicationName = newRequirementViewModel.ApplicationName;
            oldRequirementViewModel.UniqueApplicationName = newRequirementViewModel.UniqueApplicationName;
            // Recomputed from the old view model's own Requirement, not from the new one, so the
            // icon tracks whatever notes that requirement holds at call time; null or empty notes
            // hide it while keeping its layout space.
            oldRequirementViewModel.NotesIcon = oldRequirementViewModel.Requirement.Notes != null && oldRequirementViewModel.Requirement.Notes.Length > 0 ?
                Visibility.Visible : Visibility.Hidden;
        }

        public static void Update(this Requirement oldRequirement, Requirement newRequirement)
        {
            oldRequirement.ApplicationSpecificRequirements = newRequirement.ApplicationSpecificRequirements;
            oldRequirement.Notes = newRequirement.Notes;
        }
    }
}
