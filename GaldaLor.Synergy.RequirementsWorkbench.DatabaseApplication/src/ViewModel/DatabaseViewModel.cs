/*
 * Gathers the database requirement editor's state into child view models for application info,
 * size, performance and notes, each built once in the constructor.
 */
using System.Windows;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.RequirementsWorkbench.Common.ViewModel;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.RequirementsWorkbench.Interfaces;


namespace GaldaLor.Synergy.RequirementsWorkbench.DatabaseApplication.ViewModel
{
    public class DatabaseViewModel : BaseViewModel
    {
        /// <summary>
        /// The setters are private, so each child view model is assigned only in the constructor.
        /// </summary>
        [AutoNotifyPropertyChanged]
        public DatabaseApplicationInfoViewModel DatabaseApplicationInfoViewModel { get; private set; }

	    [AutoNotifyPropertyChanged]
	    public DatabaseSizeViewModel DatabaseSizeViewModel { get; private set; }

	    [AutoNotifyPropertyChanged]
	    public DatabasePerformanceViewModel DatabasePerformanceViewModel { get; private set; }

        [AutoNotifyPropertyChanged]
        public NotesViewModel NotesViewModel { get; private set; }

        /// <summary>
        /// Nothing here sets it, so it starts at the enum default, Visibility.Visible, until a
        /// caller changes it.
        /// </summary>
        [AutoNotifyPropertyChanged]
        public Visibility DatabasePerformanceViewVisibility { get; set; }

        public DatabaseViewModel(Requirement requirement, ICheckRequirementName checkRequirementName)
            : base(requirement, checkRequirementName)
        {
	        // The three database children share the requirement's ApplicationSpecificRequirements
	        // and get this view model as their second argument, while notes take the whole
	        // requirement and the name checker.
	        DatabaseApplicationInfoViewModel = new DatabaseApplicationInfoViewModel(requirement.ApplicationSpecificRequirements, this);
	        DatabasePerformanceViewModel = new DatabasePerformanceViewModel(requirement.ApplicationSpecificRequirements, this);
			DatabaseSizeViewModel = new DatabaseSizeViewModel(requirement.ApplicationSpecificRequirements, this);
            NotesViewModel = new NotesViewModel(requirement, checkRequirementName);
        }
    }
}
