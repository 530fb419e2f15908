/*
 * Exposes a project count and a formatted total size, both read live from a ProjectsListViewModel,
 * and turns the add, import and expand/collapse buttons into mediator broadcasts for the view to
 * act on. The constructor stores the list view model, builds the three commands and registers for
 * two mediator messages. When a size or count message arrives, the matching property change is
 * raised by hand, because those properties are computed getters with no setter of their own. The
 * only state kept here is the reference to the list view model.
 */
namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    using System.Linq;
    using System.Windows;
    using GaldaLor.Synergy.Core.Aspects;
    using GaldaLor.Synergy.Core.Interfaces;
    using GaldaLor.Synergy.Core.ViewModelSupport;
    using GaldaLor.Synergy.MyPortfolio.Interface.Utility;
    using PostSharp;

    /// <summary>
    /// ViewModel for drys search button,add project button and project lists showing total number of projects 
    /// </summary>
    [AutoNotifyPropertyChanged(Inherited = true)]
    public class ProjectSearchAddAndListViewModel
    {
        #region Constructor

        /// <summary>
        /// Source of the count and size shown here; it is assigned only in the constructor and read
        /// by every getter, so it must not be null.
        /// </summary>
        private ProjectsListViewModel projectListViewModel;

        /// <summary>
        /// Initializes a new instance of the ProjectSearchAddAndListViewModel class.
        /// </summary>
        /// <param name="projectListViewModel">A reference to the subscriber for each command</param>
        public ProjectSearchAddAndListViewModel(ProjectsListViewModel projectListViewModel)
        {
            this.projectListViewModel = projectListViewModel;
            this.AttachCommands();
            // The field is set before these registrations so that bindings re-reading the getters
            // after a notification find the list view model; the message payload is ignored.
            Mediator.Instance.Register((x) => this.RefreshProjectSize(), ViewModelMessages.ProjectSizeUpdated);
            Mediator.Instance.Register((x) => this.UpdateProjectCount(), ViewModelMessages.ProjectCountChanged);
        }
        
        #endregion

        #region Properties

        /// <summary>
        /// Gets the command called after Add Project button is clicked.
        /// </summary>
        public ComposableCommand OpenAddProjectDialog { get; private set; }

        /// <summary>
        /// Gets the command called after Import Project button is clicked.
        /// </summary>
        public ComposableCommand OpenImportProjectDialog { get; private set; }

        /// <summary>
        /// Gets the command called after expand/collapse image is clicked.
        /// </summary>
        public ComposableCommand ExpandCollpaseAllProject { get; private set; }

        public string NoOfProjects
        {
            get
            {
                // Count() enumerates the projects on every read, so 3 projects give "(3)" and an
                // empty list gives "(0)".
                return "(" + this.projectListViewModel.Projects.Count().ToString() + ")";
            }
        }
        #endregion
       
        #region Command Handler
        /// <summary>
        /// Commands Assigned to OpenAddProjectDialog,OpenImportProjectDialog and ExpandCollpaseAllProject
        /// </summary>
        private void AttachCommands()
        {
            // Add and import wrap parameterless handlers, while expand/collapse takes the command
            // parameter.
            this.OpenAddProjectDialog = new ComposableCommand(this.OpenAddProjectDialogCommand);
            this.OpenImportProjectDialog = new ComposableCommand(this.ImportProject);
            this.ExpandCollpaseAllProject = new ComposableCommand(this.ExpandCollapseProjectsCommand);
        }

        /// <summary>
        /// To notify View to Open Add Project Dialog Box
        /// </summary>
        public void OpenAddProjectDialogCommand()
        {
            Mediator.Instance.NotifyColleagues(ViewModelMessages.OpenAddProjectDialogBox, null);
        }

        /// <summary>
        /// To notify View to Expand/Collapse Project Lists
        /// </summary>
        /// <param name="expand">Expand=True or Collapse=false
        /// </param>
        public void ExpandCollapseProjectsCommand(object expand)
        {
            // The command parameter is forwarded unchanged as the message payload, without
            // checking that it is a bool.
            Mediator.Instance.NotifyColleagues(ViewModelMessages.ExpandAllProjects, expand);
        }

        /// <summary>
        /// To notify View to Open Import Project Dialog Box
        /// </summary>
        public void ImportProject()
        {
            Mediator.Instance.NotifyColleagues(ViewModelMessages.ImportProject, null);
        }

        #endregion

        public string ProjectsSize
        {
            get
            {
                var sizeOfAllProjects = this.projectListViewModel.TotalSizeOfProjectInMP;
                // A size of zero or less gives an empty string rather than a formatted zero, which
                // the visibility getter uses to hide the size.
                if (sizeOfAllProjects > 0)
                {
                    return FileSizeFormater.FormatByteToString(sizeOfAllProjects);
                }

                return string.Empty;
            }
        }

        public Visibility IsProjectsSizeVisible
        {
            get
            {
                if (this.ProjectsSize.Length > 0)
                {
                    return Visibility.Visible;
                }

                // Hidden keeps the element's layout space, unlike Collapsed, so the surrounding
                // layout does not shift when the size appears.
                return Visibility.Hidden;
            }
        }

        private void RefreshProjectSize()
        {
            // Visibility is derived from ProjectsSize, so both are raised together; Post.Cast
            // reaches the change method that the aspect adds, since the class declares no such
            // interface itself.
            Post.Cast<ProjectSearchAddAndListViewModel, IHaveOnPropertyChangedMethod>(this).OnPropertyChanged("ProjectsSize");
            Post.Cast<ProjectSearchAddAndListViewModel, IHaveOnPropertyChangedMethod>(this).OnPropertyChanged("IsProjectsSizeVisible");
        }

        private void UpdateProjectCount()
        {
            Post.Cast<ProjectSearchAddAndListViewModel, IHaveOnPropertyChangedMethod>(this).OnPropertyChanged("NoOfProjects");
        }
    }
}
