/*
 * Backs the CIFS editing screen by composing child view models around one requirement. The base
 * class receives the requirement and name checker, then application-details and notes view models
 * are built from it, and a parameter list is started.
 */
using System.Collections.ObjectModel;
using GaldaLor.Synergy.Core.Aspects;

namespace GaldaLor.Synergy.RequirementsWorkbench.CIFSApplication.ViewModel
{
    using Common.ViewModel;
    using Interfaces;
    using Model.Things;
    using Core.Interfaces;
    [AutoNotifyPropertyChanged]
    public class CIFSViewModel : BaseViewModel
    {
        public CIFSApplicationInfoViewModel CIFSApplicationInfoViewModel { get; private set; }

        public ObservableCollection<CIFSApplicationParametersViewModel> CIFSApplicationParametersViewModels { get; private set; }

        public NotesViewModel NotesViewModel { get; private set; }


        public CIFSViewModel(Requirement requirement, ICheckRequirementName checkRequirementName)
            : base(requirement, checkRequirementName)
        {
            // The parameter list starts empty, and nothing in this constructor adds to it.
            this.CIFSApplicationParametersViewModels = new ObservableCollection<CIFSApplicationParametersViewModel>();
            this.CIFSApplicationInfoViewModel = new CIFSApplicationInfoViewModel(requirement.ApplicationSpecificRequirements, this);
            this.NotesViewModel = new NotesViewModel(requirement, checkRequirementName);
        }
    }
}
