/*
 * Builds the view model behind the Virtual Desktop editing screen from one requirement. The base
 * class receives the requirement and the name checker, an info view model wraps the requirement's
 * application-specific requirements with this object passed in as well, and a notes view model is
 * made over the same requirement.
 */
using System.Collections.ObjectModel;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.RequirementsWorkbench.Interfaces;
using GaldaLor.Synergy.RequirementsWorkbench.Common.ViewModel;

namespace GaldaLor.Synergy.RequirementsWorkbench.VirtualDesktopApplication.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class VirtualDesktopViewModel : BaseViewModel
    {
        public VirtualDesktopViewModel(Requirement requirement, ICheckRequirementName checkRequirementName): base(requirement, checkRequirementName)
        {
            // Starts empty; because it is an ObservableCollection, the bound ItemsControl follows
            // later additions and removals.
            VirtualDesktopApplicationParametersViewModels = new ObservableCollection<VirtualDesktopApplicationParamentersViewModel>();
           VirtualDesktopApplicationInfoViewModel = new VirtualDesktopApplicationInfoViewModel(requirement.ApplicationSpecificRequirements, this);
            NotesViewModel = new NotesViewModel(requirement, checkRequirementName);
        }

        public VirtualDesktopApplicationInfoViewModel VirtualDesktopApplicationInfoViewModel
        {
            get; 
            private set;
        }

       public  ObservableCollection<VirtualDesktopApplicationParamentersViewModel> VirtualDesktopApplicationParametersViewModels{get; private set;}

       public NotesViewModel NotesViewModel { get; private set; }
    }
}
