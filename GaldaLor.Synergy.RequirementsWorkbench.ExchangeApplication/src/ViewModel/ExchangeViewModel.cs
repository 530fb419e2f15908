/*
 * Holds the child view models that the Exchange editing control binds to. Each one is built once
 * in the constructor from the given requirement, and the private setters keep them fixed after
 * that.
 */
using System.Collections.ObjectModel;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.RequirementsWorkbench.Common.ViewModel;
using GaldaLor.Synergy.RequirementsWorkbench.Interfaces;

namespace GaldaLor.Synergy.RequirementsWorkbench.ExchangeApplication.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class ExchangeViewModel : BaseViewModel
    {
        public ExchangeApplicationInfoViewModel ExchangeApplicationInfoViewModel { get; private set; }
        public ObservableCollection<ExchangeApplicationParametersViewModel> ExchangeApplicationParametersViewModels { get; private set; }
        public NotesViewModel NotesViewModel { get; private set; }

        public ExchangeViewModel(Requirement requirement, ICheckRequirementName checkRequirementName) : base(requirement, checkRequirementName)
        {
            // Starts empty but never null, so the bound ItemsControl always has a source; items
            // added later appear through the collection's change notifications.
            ExchangeApplicationParametersViewModels = new ObservableCollection<ExchangeApplicationParametersViewModel>();
            // Dereferences requirement, so a null requirement throws here at the latest.
            ExchangeApplicationInfoViewModel = new ExchangeApplicationInfoViewModel(requirement.ApplicationSpecificRequirements, this);
            NotesViewModel = new NotesViewModel(requirement, checkRequirementName);
        }
    }
}
