/*
 * Root view model for one custom application requirement, holding the header view model, the list
 * of per-workload parameter view models and the notes view model, all built from the same
 * requirement. The header view model fills and trims the parameter list itself and uses this
 * object as its owner.
 */
namespace GaldaLor.Synergy.RequirementsWorkbench.CustomApplication.ViewModel
{
    using System.Collections.ObjectModel;
    using System.Diagnostics.CodeAnalysis;

    using GaldaLor.Synergy.Core.Aspects;
    using GaldaLor.Synergy.Model.Things;
    using GaldaLor.Synergy.RequirementsWorkbench.Common.ViewModel;
    using GaldaLor.Synergy.RequirementsWorkbench.Interfaces;
    using GaldaLor.Synergy.RequirementsWorkbench.Resources.Properties;

    /// <summary>
    /// Class CustomApplicationViewModel.
    /// </summary>
    [AutoNotifyPropertyChanged]
    public class CustomApplicationViewModel : BaseViewModel
    {
        /// <summary>
        /// Initializes a new instance of the <see cref="CustomApplicationViewModel" /> class.
        /// </summary>
        /// <param name="requirement">The requirement.</param>
        /// <param name="checkRequirementName">Name of the check requirement.</param>
        [SuppressMessage("Microsoft.Reliability", "CA2000:DisposeObjectsBeforeLosingScope", Justification = "Reviewed. Suppression is OK here.")]
        public CustomApplicationViewModel(Requirement requirement, ICheckRequirementName checkRequirementName)
            : base(requirement, checkRequirementName)
        {
            // The collection must exist before the header view model is built, because that
            // constructor calls ShowView, which reads its Count and adds one section per workload;
            // in the other order it would hit a null reference.
            this.CustomApplicationParametersViewModels = new ObservableCollection<CustomApplicationParametersViewModel>();
            this.CustomApplicationInfoViewModel = new CustomApplicationInfoViewModel(requirement.ApplicationSpecificRequirements, this);
            // Notes get their own view model over the same requirement and name checker.
            this.NotesViewModel = new NotesViewModel(requirement, checkRequirementName);
        }

        /// <summary>
        ///  Binds Application Header and Parameters together
        /// </summary>
        public CustomApplicationInfoViewModel CustomApplicationInfoViewModel { get; private set; }

        /// <summary>
        ///  Binds different Application parameters together
        /// </summary>
        public ObservableCollection<CustomApplicationParametersViewModel> CustomApplicationParametersViewModels { get; private set; }

        /// <summary>
        ///  Allows view model to enter notes.
        /// </summary>
        public NotesViewModel NotesViewModel { get; private set; }
    }
}
