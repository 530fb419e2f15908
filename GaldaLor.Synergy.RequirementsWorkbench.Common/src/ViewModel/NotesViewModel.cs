/*
 * Exposes a requirement's notes for binding. Each edit writes the text back, shows or hides the
 * notes icon, and sets AskforSave when the text differs from the notes captured at construction.
 */
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.RequirementsWorkbench.Interfaces;
using System.Windows;
using GaldaLor.Synergy.Common.Utility;

namespace GaldaLor.Synergy.RequirementsWorkbench.Common.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class NotesViewModel
    {
        #region "Property"
        private Requirement requirement;
        private ICheckRequirementName requirementViewModel;
        private string orignalNotes;

        #endregion

        public NotesViewModel(Requirement requirement, ICheckRequirementName checkRequirement)
        {
            this.requirement = requirement;
            this.requirementViewModel = checkRequirement;
            // Null notes are stored as an empty string, so clearing the text back to empty counts
            // as unchanged.
            this.orignalNotes = requirement.Notes==null?string.Empty:ObjectCopier.Clone(requirement.Notes);
        }

        public string Notes
        {
            get
            {
                return requirement.Notes;
            }
            set
            {
                // Cleared on every set, so typing the text back to its original value removes the
                // save prompt.
                requirementViewModel.AskforSave = false;
                requirement.Notes = value;
                // Any non-empty text shows the icon; empty text hides it.
                requirementViewModel.NotesIcon = value.Length > 0 ? Visibility.Visible : Visibility.Hidden;
                // string.Compare is culture-sensitive and case-sensitive, so changing "Note" to
                // "note" counts as a change.
                if (string.Compare(orignalNotes, value) != 0)
                {
                    requirementViewModel.AskforSave = true;
                }
            }
        }
    }
}
