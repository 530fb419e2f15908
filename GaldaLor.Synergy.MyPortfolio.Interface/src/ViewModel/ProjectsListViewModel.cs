/*
 * Acts as the view model behind the portfolio's project tree. It builds one view model per
 * repository project on first use, keeps a current selection, and handles add, edit, delete,
 * duplicate, attach, export and import requests. These requests arrive either as bound commands or
 * as mediator messages registered in the constructor. Most handlers take an optional target and
 * fall back to the selected project, scenario or attachment when given null. Every model change
 * ends in PersistAll, which saves the repository and broadcasts a size update. Export and import
 * go through ZipUnzip with optional password dialogs, and import renames or re-keys duplicates
 * before writing plugin and attachment files to storage.
 */
#region

using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel.Composition;
using System.ComponentModel.Composition.Hosting;
using System.IO;
using System.Linq;
using System.Windows;
using System.Windows.Input;
using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.Common.Utility;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.MyPortfolio.Interface.Properties;
using GaldaLor.Synergy.MyPortfolio.Interface.Utility;
using GaldaLor.Synergy.MyPortfolio.Interface.View;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.MyPortfolio.Model.Saver;
using GaldaLor.Synergy.MyPortfolio.Model.Saver.Util;
using GaldaLor.Synergy.Plugin;
using GaldaLor.Synergy.Resources;
using GaldaLor.Synergy.Metrics;
using Ionic.Zip;
using PostSharp;
using System.Windows.Media;

#endregion

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    /// <summary>
    /// MEF builds the instance through the constructor marked ImportingConstructor, which also
    /// wires all mediator handlers, so creating it has side effects beyond setting fields.
    /// </summary>
    [Export]
    [AutoNotifyPropertyChanged]
    public class ProjectsListViewModel
    {
        /// <summary>
        /// Backing field of SelectedProjectView; the setter never leaves it null while the list has
        /// projects, because a null value is replaced by the first project.
        /// </summary>
        private ProjectViewModel selectedProjectView;
        private IManageScenarioWindows scenarioWindowOpener;
        private ICollectPlugins pluginCollector;
        /// <summary>
        /// File storage imported under the name MyPortfolioFileStorage; scenario files and plugin
        /// .scn files are found in it by whether their names contain a scenario GUID.
        /// </summary>
        private IStoreNamedFiles storage;
        /// <summary>
        /// File-dialog filter shared by export and import, so both offer .spz archives.
        /// </summary>
        private const string ZipFileFilter = "Synergy Project Zip (*.spz)|*.spz";
        /// <summary>
        /// Built on the first read of Projects, not in the constructor; assigning Projects replaces
        /// it without rebuilding from the repository.
        /// </summary>
        private ObservableCollection<ProjectViewModel> projects;
        /// <summary>
        /// Root under which imported attachments are written, one subfolder per project name.
        /// </summary>
        private string myPortfolioAttachmentsFolderPath;
        #region Constructor
        [ImportingConstructor]
        public ProjectsListViewModel(IPersistProjects projectsRepository, IManageScenarioWindows scenarioWindowOpener, ICollectPlugins pluginCollector,
            [Import("MyPortfolioFileStorage")]IStoreNamedFiles storage, [Import]IKnowWhereToSaveMyPortfolio myPortfolioLocation)
        {
            // Fields are assigned before the mediator registration below because the registered
            // handlers read them as soon as any message arrives.
            this.scenarioWindowOpener = scenarioWindowOpener;
            this.ProjectsRepository = projectsRepository;
            this.pluginCollector = pluginCollector;
            this.storage = storage;
            // Only the attachments folder path is kept; the location object itself is not stored.
            this.myPortfolioAttachmentsFolderPath = myPortfolioLocation.MyPortfolioAttachmentsFolderPath;
            RegisterMediatorMessages();
            AttachCommands();
        }

        /// <summary>
        /// Wraps each repository project in a ProjectViewModel only while the collection is null;
        /// later reads reuse the same collection, so projects added to the repository afterwards
        /// appear only through AddProjectViewModel or Projects.Add.
        /// </summary>
        private void CreateProjectViewModelsCollectionIfNecessary()
        {
            if (projects == null)
            {
                IEnumerable<ProjectViewModel> projectViewModel = from model in ProjectsRepository.Projects
                                                                 select new ProjectViewModel(model, this.pluginCollector, this);
                projects = new ObservableCollection<ProjectViewModel>(projectViewModel);

                if (projects.Count() > 0)
                {
                    // Marks the first project selected when the list is first built; with an empty
                    // repository nothing is selected.
                    projects.ElementAtOrDefault(0).IsSelected = true;
                }
            }
        }
   
        #endregion

        #region Commands

        /// <summary>
        /// ExpandCollapseAllProjects receives the command parameter as its expand flag.
        /// </summary>
        private void AttachCommands()
        {
            OpenAddProjectDialog = new ComposableCommand(OpenAddProjectDialogCommand);
            OpenImportProjectDialog = new ComposableCommand(ImportProject);
            ExpandCollpaseAllProject = new ComposableCommand(ExpandCollapseAllProjects);
        }

        /// <summary>
        /// Each message maps to one handler, and its payload is cast to the view model type that
        /// handler expects. Many handlers accept a null payload and fall back to the current
        /// selection, while ExportProject and ImportProject ignore the payload.
        /// </summary>
        private void RegisterMediatorMessages()
        {
            Mediator.Instance.Register(x => OpenAddProjectDialogCommand(), ViewModelMessages.OpenAddProjectDialogBox);
            Mediator.Instance.Register(x => DeleteProject((ProjectViewModel) x), ViewModelMessages.ProjectDeleted);
            Mediator.Instance.Register(x => OpenAddScenarioDialogCommand((ProjectViewModel) x),
                                       ViewModelMessages.OpenAddScenarioDialogBox);
            Mediator.Instance.Register(x => OpenEditScenarioDialogBox((ScenarioViewModel) x),
                                       ViewModelMessages.OpenEditScenarioDialogBox);
            Mediator.Instance.Register(x => LoadScenario((ScenarioViewModel) x),
                                       ViewModelMessages.LoadScenario);
            Mediator.Instance.Register(x => DeleteScenario((ScenarioViewModel) x), 
                                       ViewModelMessages.ScenarioDeleted);
            Mediator.Instance.Register(x => DuplicateScenario((ScenarioViewModel)x),
                                       ViewModelMessages.DuplicateScenario);
            Mediator.Instance.Register(x => OpenAddAttachmentDialogCommand((ProjectViewModel) x),
                                       ViewModelMessages.OpenAddAttachmentDialogBox);
            Mediator.Instance.Register(x => DeleteAttachment((AttachmentViewModel) x), ViewModelMessages.AttachmentDeleted);
            Mediator.Instance.Register(x => ExportProject(), ViewModelMessages.ExportProject);
            Mediator.Instance.Register(x => ImportProject(), ViewModelMessages.ImportProject);
            Mediator.Instance.Register(x => ExpandCollapseAllProjects(x), ViewModelMessages.ExpandAllProjects);
        }

        public ComposableCommand OpenAddProjectDialog { get; private set; }
        public ComposableCommand OpenImportProjectDialog { get; private set; }
        public ComposableCommand ExpandCollpaseAllProject { get; private set; }

        /// <summary>
        /// The flag is parsed from its string form, so a bool or the text True or False in any case
        /// works; other text makes bool.Parse throw FormatException. Only projects whose state
        /// differs are assigned.
        /// </summary>
        public void ExpandCollapseAllProjects(object expand)
        {
            bool expandAll = bool.Parse(expand.ToString());
            foreach (ProjectViewModel project in Projects)
            {
                if (project.IsExpanded != expandAll)
                {
                    project.IsExpanded = expandAll;
                }
            }
        }

        /// <summary>
        /// Adds to the collection, building it from the repository first if needed; the project is
        /// not added to the repository here.
        /// </summary>
        public void AddProjectViewModel(ProjectViewModel projectViewModel)
        {
            Projects.Add(projectViewModel);
        }
        #endregion

        #region Properties

        public IPersistProjects ProjectsRepository { get; private set; }

        public IManageScenarioWindows ScenarioWindowOpener
        {
            get { return scenarioWindowOpener; }
        }

        /// <summary>
        /// Reading Projects is what builds the collection, so members that need the list go through
        /// this getter rather than the field.
        /// </summary>
        public ObservableCollection<ProjectViewModel> Projects
        {
            get
            {
                CreateProjectViewModelsCollectionIfNecessary();
                return projects;
            }

            set { projects = value; }
        }

        public ProjectViewModel SelectedProjectView
        {
            get { return selectedProjectView; }

            // Setting null while projects exist selects the first project instead; with an empty
            // list the value stays null.
            set
            {
                if (value == null && Projects.Count() > 0)
                {
                    selectedProjectView = Projects.FirstOrDefault();
                }
                else
                {
                    selectedProjectView = value;
                }
                
                // Both messages go out on every set, first whether a project is now selected, then
                // the selected view model, even when the value did not change.
                Mediator.Instance.NotifyColleagues(ViewModelMessages.ProjectSelected,
                                                   selectedProjectView != null ? true : false);
                Mediator.Instance.NotifyColleagues(ViewModelMessages.ShowProjectDetail, selectedProjectView);
                
            }
        }

        /// <summary>
        /// Counts through the Projects getter, so reading it also builds the collection.
        /// </summary>
        public int NoOfProjects
        {
            get { return Projects.Count(); }
        }

        public IStoreNamedFiles Storage
        {
            get { return storage; }
        }

        public Dictionary<AddProjectViewModel, Dictionary<string, string>> ChangedFields { get; set; }

        #region Enums
        public enum Mode
        {
            Display,
            Add,
            Edit
        }
        #endregion

        #endregion

        #region Private methods

        /// <summary>
        /// Lets handlers be called with a null payload: null becomes the selected project, which
        /// may itself be null, so callers still check the result.
        /// </summary>
        private ProjectViewModel GetSelectedProjectViewIfParamIsNull(ProjectViewModel projectViewModel)
        {
            if (projectViewModel == null && SelectedProjectView != null)
            {
                projectViewModel = SelectedProjectView;
            }

            return projectViewModel;
        }

        /// <summary>
        /// When the selected project reports unsaved projects the request is dropped; otherwise the
        /// inline add-project panel is shown, because no owner window is passed.
        /// </summary>
        private void OpenAddProjectDialogCommand()
        {
            if (this.SelectedProjectView != null && this.SelectedProjectView.DoesExistUnsavedProjects(true))
            {
                return;
            }
            ShowProjectDialogBox(null, null);
        }

        /// <summary>
        /// With an owner window the form opens as a separate dialog bound to a new
        /// AddProjectViewModel that gets the attachments folder. With a null owner it instead asks
        /// the main view to show project details and focuses the name box of the AddProjectView
        /// hosted in the main window, whose content is cast to MyPortfolioView.
        /// </summary>
        public void ShowProjectDialogBox(ProjectViewModel projectViewModel, Window owner)
        {
            if (owner != null)
            {
                AddProjectView addProjectView = new AddProjectView();
                AddProjectViewModel addProjectViewModel = new AddProjectViewModel(projectViewModel, pluginCollector, this,
                       true, myPortfolioAttachmentsFolderPath);
                addProjectView.DataContext = addProjectViewModel;

                FocusManager.SetFocusedElement(addProjectView, addProjectView.txtProjectName);

                DialogBox addProjectDialogBox = new DialogBox();
                // The view model closes its own dialog through this command, so it is set before
                // Show.
                addProjectViewModel.CloseDialogBox = new ComposableCommand(addProjectDialogBox.Close);
                addProjectDialogBox.Show(addProjectView, "Add Project", FrameworkIcons.AddProject32X32, owner);
            }
            else
            {
                Mediator.Instance.NotifyColleagues(ViewModelMessages.ShowProjectDetail, true);
                AddProjectView addProjectView = (Application.Current.MainWindow.Content as MyPortfolioView).AddProjectView;
                FocusManager.SetFocusedElement(Application.Current.MainWindow, addProjectView.txtProjectName);
            }
        }

        /// <summary>
        /// Confirms, then closes every open scenario window of the project, removes it from both
        /// the list and the repository, saves, and selects the neighbour above.
        /// </summary>
        private void DeleteProject(ProjectViewModel projectViewModel)
        {
            projectViewModel = GetSelectedProjectViewIfParamIsNull(projectViewModel);

            if (projectViewModel == null)
            {
                return;
            }

            // The index is taken before removal so the neighbour can be picked afterwards.
            int projectIndex = Projects.IndexOf(projectViewModel);
            MessageBoxResult messageBoxResult =
                MessageBox.Show(Application.Current.MainWindow, string.Format(Properties.Resources.DeleteProjectConfirmationMsg, projectViewModel.Name),
                                Properties.Resources.DeleteProjectConfirmationMsgHeading, MessageBoxButton.YesNo);

            if (messageBoxResult == MessageBoxResult.Yes)
            {
                projectViewModel.Scenarios.ToList().ForEach(svm => scenarioWindowOpener.Close(svm.Scenario, this));
                Projects.Remove(projectViewModel);
                this.ProjectsRepository.Remove(projectViewModel.Project);

                PersistAll();

                // ProjectSelected false is sent first and, when projects remain, is followed by
                // true once the new selection is set.
                Mediator.Instance.NotifyColleagues(ViewModelMessages.ProjectSelected, false);
                if (Projects.Count() > 0)
                {
                    // Selects the project just above the removed one: removing index 3 selects
                    // index 2; removing index 0 selects the new first project at index 0.
                    int newIndex = projectIndex - 1 < 0 ? 0 : projectIndex - 1;
                    Projects[newIndex].IsSelected = true;
                    
                    Mediator.Instance.NotifyColleagues(ViewModelMessages.ProjectSelected, true);
                }
                else
                {
                    // With no projects left, scenario and attachment selections are cleared as
                    // well.
                    Mediator.Instance.NotifyColleagues(ViewModelMessages.ScenarioSelected, false);
                    Mediator.Instance.NotifyColleagues(ViewModelMessages.AttachmentSelected, false);
                }
                Mediator.Instance.NotifyColleagues(ViewModelMessages.ProjectCountChanged, null);
            }
        }

        /// <summary>
        /// Shared by add and edit: a null scenarioViewModel creates an add form for the parent,
        /// otherwise an edit form loaded with that scenario. The parent and scenario are marked
        /// selected so the tree matches the dialog.
        /// </summary>
        private void ShowScenarioDialogBox(ProjectViewModel parent, ScenarioViewModel scenarioViewModel, bool openInEditMode)
        {
            AddScenarioView addScenarioView = new AddScenarioView();
            parent = GetSelectedProjectViewIfParamIsNull(parent);

            if (parent == null)
            {
                return;
            }

            parent.IsSelected = true;

            AddScenarioViewModel addScenarioViewModel;
            if (scenarioViewModel == null)
            {
                addScenarioViewModel = new AddScenarioViewModel(parent, pluginCollector, this);
            }
            else
            {
                scenarioViewModel.IsSelected = true;
                addScenarioViewModel = new AddScenarioViewModel(parent, scenarioViewModel, pluginCollector, this);
            }

            DialogBox addScenarioDialogBox = new DialogBox();

            // The form gets the repository, the edit flag and its close command before Show is
            // called.
            addScenarioViewModel.ProjectsRepository = this.ProjectsRepository;
            addScenarioViewModel.IsOpenedInEditMode = openInEditMode;
            addScenarioViewModel.CloseDialogBox = new ComposableCommand(addScenarioDialogBox.Close);
            addScenarioView.DataContext = addScenarioViewModel;
            string title = openInEditMode ? "Edit Scenario" : "Add Scenario";

            FocusManager.SetFocusedElement(addScenarioView, addScenarioView.txtScenarioName);

            addScenarioDialogBox.Show(addScenarioView,
                                      title,
                                      openInEditMode ? FrameworkIcons.EditScenario32x32 : FrameworkIcons.AddScenario32x32,
                                      Application.Current.MainWindow);
        }

        private void OpenAddScenarioDialogCommand(ProjectViewModel parent)
        {
            ShowScenarioDialogBox(parent, null, false);
        }
        
        /// <summary>
        /// Picks a file and wraps it as an attachment of the parent project. It rejects the file
        /// when the parent already has an attachment with the same file name, and otherwise adds
        /// and saves it.
        /// </summary>
        private void OpenAddAttachmentDialogCommand(ProjectViewModel parent)
        {
            parent = GetSelectedProjectViewIfParamIsNull(parent);

            if (parent == null)
            {
                return;
            }

            parent.IsSelected = true;
            string attachmentPath = DialogBox.OpenFileDialog("Attach File", "All Files (*.*)|*.*");
         
            // A cancelled file dialog gives null or an empty string; both end the command without
            // change.
            if (attachmentPath == null || attachmentPath == string.Empty)
            {
                return;
            }

            Attachment attachment = new Attachment { FilePath = attachmentPath };
            AttachmentViewModel attchmentViewModel = new AttachmentViewModel(attachment, parent);

            if (CheckAttachmentNameExists(attchmentViewModel))
            {
                return;
            }
            
            parent.AddAttachmentViewModel(attchmentViewModel);
            PersistAll();
        }

        /// <summary>
        /// Returns true and shows a stop message when another attachment of the same parent has an
        /// identical FileName; the GUID test keeps the new attachment from matching itself.
        /// String.Compare with two arguments is case-sensitive, so names differing only in case
        /// both pass.
        /// </summary>
        private bool CheckAttachmentNameExists(AttachmentViewModel attachmentViewModel)
        {
            Attachment newAttachment = attachmentViewModel.Attachment;

            AttachmentViewModel existingAttachmentViewModel = null;
            if (attachmentViewModel.ParentViewModel != null)
            {
                existingAttachmentViewModel =
                attachmentViewModel.ParentViewModel.Attachments.Where(a => String.Compare(a.Attachment.FileName, newAttachment.FileName) == 0 && a.Attachment.GUID != newAttachment.GUID).FirstOrDefault();
            }

            if ((existingAttachmentViewModel != null))
            {
                MessageBox.Show(Application.Current.MainWindow, Properties.Resources.AttachmentNameExistMsg,
                        Properties.Resources.AttachmentNameExistMsgBoxHeading, MessageBoxButton.OK, MessageBoxImage.Stop);
                return true;
            }
            return false;
        }

        /// <summary>
        /// Null falls back to the first selected scenario of the selected project; with no project
        /// selected the result stays null.
        /// </summary>
        private ScenarioViewModel GetSelectedScenarioIfParamIsNull(ScenarioViewModel scenarioViewModel)
        {
            if (scenarioViewModel == null)
            {
                ProjectViewModel p = GetSelectedProjectViewIfParamIsNull(null);
                if (p != null)
                {
                    scenarioViewModel = p.Scenarios.Where(s => s.IsSelected).FirstOrDefault();
                }
            }

            return scenarioViewModel;
        }

        /// <summary>
        /// Same fallback as for scenarios, using the selected project's selected attachment.
        /// </summary>
        private AttachmentViewModel GetSelectedAttachmentIfParamIsNull(AttachmentViewModel attachmentViewModel)
        {
            if (attachmentViewModel == null)
            {
                ProjectViewModel p = GetSelectedProjectViewIfParamIsNull(null);
                if (p != null)
                {
                    attachmentViewModel = p.Attachments.Where(a => a.IsSelected).FirstOrDefault();
                }
            }

            return attachmentViewModel;
        }

        private void OpenEditScenarioDialogBox(ScenarioViewModel scenarioViewModel)
        {
            scenarioViewModel = GetSelectedScenarioIfParamIsNull(scenarioViewModel);

            if (scenarioViewModel == null)
            {
                return;
            }

            ShowScenarioDialogBox(scenarioViewModel.ParentViewModel, scenarioViewModel, true);
        }

        /// <summary>
        /// Opens the scenario's window through the window manager, with null as the second
        /// argument.
        /// </summary>
        private void LoadScenario(ScenarioViewModel scenarioViewModel)
        {
            scenarioViewModel = GetSelectedScenarioIfParamIsNull(scenarioViewModel);

            if (scenarioViewModel == null)
            {
                return;
            }

            scenarioWindowOpener.Show(scenarioViewModel.Scenario, null, this);
        }

        /// <summary>
        /// After confirmation, removes the scenario from its parent and closes its window. It then
        /// deletes the scenario's files from storage and saves.
        /// </summary>
        private void DeleteScenario(ScenarioViewModel scenarioViewModel)
        {
            scenarioViewModel = GetSelectedScenarioIfParamIsNull(scenarioViewModel);
            if (scenarioViewModel == null)
            {
                return;
            }

            MessageBoxResult messageBoxResult =
                MessageBox.Show(Application.Current.MainWindow, string.Format(Properties.Resources.DeleteScenarioConfirmationMsg, scenarioViewModel.Name),
                                Properties.Resources.DeleteScenarioConfirmationMsgBoxHeading, MessageBoxButton.YesNo);

            if (messageBoxResult == MessageBoxResult.Yes)
            {
                ProjectViewModel projectViewModel = scenarioViewModel.ParentViewModel;
                projectViewModel.RemoveScenarioViewModel(scenarioViewModel);
                scenarioWindowOpener.Close(scenarioViewModel.Scenario, this);

                //Find the scenario xml related to the scenario and delete
                string file = storage.GetFileNames(false).Where(fileName => fileName.Contains(scenarioViewModel.GUID)).SingleOrDefault();

                // SingleOrDefault throws InvalidOperationException if more than one non-plugin
                // file name contains the GUID; no match gives null and nothing is deleted.
                if (file != null)
                {
                    File.Delete(file);
                }

                //Find the scenario scn plugin file related to the scenario and delete
                IEnumerable<string> pluginFiles = storage.GetFileNames(true).Where(fileName  => fileName.Contains(scenarioViewModel.GUID));
               
                if (pluginFiles != null)
                {
                    // Every plugin file whose name contains the GUID is deleted, so one scenario
                    // can own several.
                    pluginFiles.ToList().ForEach(pluginFile =>
                    {
                        File.Delete(pluginFile);
                    });
                }
                PersistAll();
                // Post.Cast gives the project view model as IHaveOnPropertyChangedMethod so the
                // scenario count change can be raised by hand after the removal.
                Post.Cast<ProjectViewModel, IHaveOnPropertyChangedMethod>(projectViewModel).OnPropertyChanged("NoOfScenarios");
                Mediator.Instance.NotifyColleagues(ViewModelMessages.ScenarioSelected, false);
            }
        }

        /// <summary>
        /// Same shape as scenario deletion, but the confirmation text depends on whether the file
        /// still exists on disk. No file is deleted; only the attachment entry is removed and the
        /// change saved.
        /// </summary>
        private void DeleteAttachment(AttachmentViewModel attachmentViewModel)
        {
            attachmentViewModel = GetSelectedAttachmentIfParamIsNull(attachmentViewModel);

            if (attachmentViewModel == null)
            {
                return;
            }

            MessageBoxResult messageBoxResult;
            if (File.Exists(attachmentViewModel.FilePath))
                messageBoxResult = MessageBox.Show(Application.Current.MainWindow, string.Format(Properties.Resources.DeleteAttachmentConfirmationMsg, attachmentViewModel.AttachmentName),
                                                       Properties.Resources.DeleteAttachmentConfirmationMsgHeading, MessageBoxButton.YesNo);
            else
                messageBoxResult = MessageBox.Show(Application.Current.MainWindow, string.Format(Properties.Resources.DeleteAttachmentNoFileConfirmationMsg, attachmentViewModel.AttachmentName),
                                                       Properties.Resources.DeleteAttachmentConfirmationMsgHeading, MessageBoxButton.YesNo);

            if (messageBoxResult == MessageBoxResult.Yes)
            {
                ProjectViewModel projectViewModel = attachmentViewModel.ParentViewModel;
                projectViewModel.RemoveAttachmentViewModel(attachmentViewModel);
                PersistAll();
                Post.Cast<ProjectViewModel, IHaveOnPropertyChangedMethod>(projectViewModel).OnPropertyChanged("NoOfAttachments");
                Mediator.Instance.NotifyColleagues(ViewModelMessages.AttachmentSelected, false);
            }
        }

        /// <summary>
        /// Clones the scenario into the currently selected project under a new GUID and a unique
        /// name, saves, and copies the scenario's storage file under the new GUID.
        /// </summary>
        private void DuplicateScenario(ScenarioViewModel scenarioViewModel)
        {
            scenarioViewModel = GetSelectedScenarioIfParamIsNull(scenarioViewModel);
            if (scenarioViewModel == null)
            {
                return;
            }

            ProjectViewModel projectViewModel = scenarioViewModel.ParentViewModel;

            // With no projects the add-project request is made first; the selected project is read
            // again afterwards, and if it is still null nothing is duplicated.
            if (Projects.Count == 0)
            {
                OpenAddProjectDialogCommand();                
            }
            // The target is the selected project, which may differ from the scenario's own parent.
            projectViewModel = SelectedProjectView;
            //Continue only if a project has been selected
            if (projectViewModel != null)
            {
                // The clone gets its own GUID, which names the copied file below, and a name that
                // CreateNewScenarioName picks within the target project, starting its count at 1.
                ScenarioMetadata newScenario = ObjectCopier.Clone(scenarioViewModel.Scenario);
                newScenario.GUID = Guid.NewGuid().ToString();
                newScenario.Name = projectViewModel.CreateNewScenarioName(newScenario.Name, projectViewModel.Project, 1);
                projectViewModel.AddScenarioViewModel(new ScenarioViewModel(newScenario, projectViewModel, pluginCollector));
                PersistAll();

                // The source file is found by the old GUID; the copy keeps its folder and
                // extension but takes the new GUID as its name, so dir\<old>.ext becomes
                // dir\<new>.ext. Only the non-plugin file is copied.
                string file = storage.GetFileNames(false).Where(fileName => fileName.Contains(scenarioViewModel.GUID)).SingleOrDefault();

                if (file != null)
                {
                    String directory = Path.GetDirectoryName(file);
                    String extension = Path.GetExtension(file);
                    String destination = Path.Combine(directory, newScenario.GUID + extension);
                    File.Copy(file, destination);
                }

                Post.Cast<ProjectViewModel, IHaveOnPropertyChangedMethod>(projectViewModel).OnPropertyChanged("NoOfScenarios");
                Mediator.Instance.NotifyColleagues(ViewModelMessages.ScenarioSelected, true);
            }
        }

        /// <summary>
        /// Asks whether to protect the archive. Yes opens the password creation dialog, and an
        /// empty result ends the export; after that the export continues only when both entries
        /// matched or the user chose No, so a mismatch ends it without a message.
        /// </summary>
        public void ExportProject()
        {
            MessageBoxResult result = MessageBox.Show(Application.Current.MainWindow,
                                                            Properties.Resources.PasswordPromptMsg,
                                                            Properties.Resources.PasswordPromptHeading,
                                                            MessageBoxButton.YesNo, MessageBoxImage.Question);
            string password = string.Empty;
            PasswordCreationViewModel pcvm = null;
            if (result == MessageBoxResult.Yes)
            {
                pcvm = GetPasswordforExport();
                password = pcvm.Password;

                //Empty password means the user clicked the close button (cross) to exit in dialogue box , just return
                if (string.IsNullOrEmpty(password))
                    return;
            }

            // The project to export is the first one marked IsSelected, read from the list rather
            // than from SelectedProjectView.
            ProjectViewModel selectedProject = Projects.Where(p => p.IsSelected).FirstOrDefault();
            if ((pcvm != null && pcvm.IsPasswordMatch == true) || result == MessageBoxResult.No)
            {
                //Get the attachments to be exported
                if (selectedProject.Attachments.Count > 0)
                {
                    // The selection dialog stores the chosen attachments in the project's
                    // AttachmentsToExport.
                    GetAttachmentsforExport();
                }
                // Null is replaced by an empty list, for example when the project has no
                // attachments or none were confirmed, so the zip step is given a list.
                if (selectedProject.Project.AttachmentsToExport == null)
                {
                    selectedProject.Project.AttachmentsToExport = new List<Attachment>();
                }
                ShowExportFileSaveDialogBox(password);
            }
           
        }

        /// <summary>
        /// Reads IsAttachmentSelected after Show returns; only then are the checked attachments
        /// collected and assigned to AttachmentsToExport, otherwise the project keeps its previous
        /// value.
        /// </summary>
        private List<Attachment> GetAttachmentsforExport()
        {
            {
                List<Attachment> attachmentsToExport = new List<Attachment>();
                ProjectViewModel selectedProject = Projects.Where(p => p.IsSelected).FirstOrDefault();
                AttachmentListViewModel attachmentListViewModel = new AttachmentListViewModel(selectedProject);
                AttachmentListView attachmentListView = new AttachmentListView();
                attachmentListView.DataContext = attachmentListViewModel;

                DialogBox attachmentListDialogBox = new DialogBox();
                attachmentListViewModel.CloseDialogBox = new ComposableCommand(attachmentListDialogBox.Close);
                attachmentListViewModel.CancelDialogBox = new ComposableCommand(attachmentListDialogBox.DialogCancelled);
                attachmentListDialogBox.Show(attachmentListView, "Select Attachments", (ImageSource)Icons.GaldaLorIcon, Application.Current.MainWindow);

                if (attachmentListViewModel.IsAttachmentSelected)
                {
                    List<AttachmentViewModel> avmList = attachmentListViewModel.AttachmentViewModels.Where(avm => avm.AttachmentChecked).ToList();
                    avmList.ForEach(avm => attachmentsToExport.Add(avm.Attachment));
                    selectedProject.Project.AttachmentsToExport = attachmentsToExport;
                }
                return attachmentsToExport;
            }
        }

        /// <summary>
        /// An empty or cancelled save path skips the export. ZipUnzip gets the path and the
        /// password, which is empty when the user chose No. The archive is built from the project
        /// and storage, then a metrics entry with the project GUID and path is logged.
        /// </summary>
        private void ShowExportFileSaveDialogBox(string password)
        {
            string lastSelectedZipPath = DialogBox.ShowSaveDialog("Export Project", ZipFileFilter);
            if (!string.IsNullOrEmpty(lastSelectedZipPath))
            {
                ProjectViewModel selectedProject = Projects.Where(p => p.IsSelected).FirstOrDefault();
                ZipUnzip zip = new ZipUnzip(lastSelectedZipPath, password);
                zip.Zip(selectedProject.Project, storage);
                SynergyMetricsLog.Instance.Log(ModCommon.IdSynergyApp, (int)MetricCode.SolutionExport, 0, selectedProject.GUID + "," + lastSelectedZipPath);
            }
        }


        /// <summary>
        /// Returns the dialog's view model after Show, so the caller reads Password and
        /// IsPasswordMatch from it.
        /// </summary>
        private PasswordCreationViewModel GetPasswordforExport()
        {
            PasswordCreationViewModel pcvm = new PasswordCreationViewModel();

            PasswordCreationView pcv = new PasswordCreationView();
            pcv.DataContext = pcvm;

            DialogBox addScenarioDialogBox = new DialogBox();
            pcvm.CloseDialogBox = new ComposableCommand(addScenarioDialogBox.Close);
            FocusManager.SetFocusedElement(pcv, pcv.Password);
            addScenarioDialogBox.Show(pcv,
                                      "Password Confirmation",
                                      (ImageSource)Icons.GaldaLorIcon,
                                      Application.Current.MainWindow);
            return pcvm;
        }

        /// <summary>
        /// A cancelled open dialog returns null or empty and nothing is imported.
        /// </summary>
        private void ImportProject()
        {
            string importFileName = DialogBox.OpenFileDialog("Import Project", ZipFileFilter);

            if (!string.IsNullOrEmpty(importFileName))
            {
                CheckForPasswordAndUnzip(importFileName);
            }
        }

        /// <summary>
        /// Opens the archive, asks for a password only when it is protected, then unzips a Project.
        /// A wrong password shows a message and calls this method again with the same file. The
        /// prompt therefore repeats until the password works or the user closes the dialog, which
        /// yields an empty password and ends the import.
        /// </summary>
        public void CheckForPasswordAndUnzip(string importFileName)
        {
            string password = string.Empty;
            ZipUnzip zip = new ZipUnzip(importFileName);
            if (zip.CheckZipFileIsPasswordProtected() == true)
            {
                PasswordConfirmationViewModel pcvm = GetPassowrdForImport();
                // A dialog closed without entering a password counts as an empty password.
                password = pcvm.IsPasswordEntered ? pcvm.Password : string.Empty;

                //Empty password means the user clicked the close button (cross) to exit in dialogue box , just return
                if (string.IsNullOrEmpty(password))
                    return;
            }

            try
            {
                Project project = (Project)zip.UnZip<Project>(password);

                // A null project from UnZip stops the import with a message.
                if (project == null)
                {
                    MessageBox.Show(Properties.Resources.ImportAbortedMsg, Properties.Resources.ImportAbortedMsgBoxHeading, MessageBoxButton.OK, MessageBoxImage.Stop);
                }
                else
                {
                    ImportProjectToMyPortfolio(project, zip, password);
                }

            }
            catch (BadPasswordException)
            {
                MessageBox.Show(Application.Current.MainWindow, Properties.Resources.ImportInvalidPasswordMsg,
                                        Properties.Resources.ImportInvalidPasswordHeading, MessageBoxButton.OK, MessageBoxImage.Stop);
                // Each retry builds a fresh ZipUnzip and a new password dialog.
                CheckForPasswordAndUnzip(importFileName);
            }
        } 

        /// <summary>
        /// Same pattern as the export password dialog, but with a confirmation view whose
        /// IsPasswordEntered tells whether a password was given.
        /// </summary>
        private PasswordConfirmationViewModel GetPassowrdForImport()
        {
            PasswordConfirmationViewModel pcvm = new PasswordConfirmationViewModel();

            PasswordConfirmationView pcv = new PasswordConfirmationView();
            pcv.DataContext = pcvm;

            DialogBox addScenarioDialogBox = new DialogBox();
            pcvm.CloseDialogBox = new ComposableCommand(addScenarioDialogBox.Close);
            FocusManager.SetFocusedElement(pcv, pcv.Password);
            addScenarioDialogBox.Show(pcv,
                                      "Password Confirmation",
                                      (ImageSource)Icons.GaldaLorIcon,
                                      Application.Current.MainWindow);
            
            return pcvm;
        }

        /// <summary>
        /// Resolves a GUID clash with an existing project. Yes keeps both and gives the import a
        /// new GUID, No replaces the existing project by removing it from the repository and the
        /// list, and Cancel ends the import. Without a clash the project is added as is.
        /// </summary>
        private void ImportProjectToMyPortfolio(Project project, ZipUnzip zipUnzip, string password)
        {
            bool isDuplicate = false;
            ProjectViewModel projectViewModel = Projects.Where(p => p.Project.GUID == project.GUID).FirstOrDefault();

            if (projectViewModel != null)
            {
                MessageBoxResult messageBoxResult = MessageBox.Show(Application.Current.MainWindow,
                                                                    Properties.Resources.ImportConfirmationMsg, Properties.Resources.ImportConfirmationMsgBoxHeading,
                                                                    MessageBoxButton.YesNoCancel, MessageBoxImage.Warning);

                if (messageBoxResult == MessageBoxResult.Yes)
                {
                    project.GUID = Guid.NewGuid().ToString();
                    isDuplicate = true;
                }
                else if (messageBoxResult == MessageBoxResult.No)
                {
                    ProjectsRepository.Remove(projectViewModel.Project);
                    Projects.Remove(projectViewModel);
                }
                else
                {
                    return;
                }
            }

            AddProjectScenario(project, isDuplicate, zipUnzip, password);
        }

        /// <summary>
        /// Adds an imported project. On a duplicate, every scenario gets a new GUID and its plugin
        /// entry is re-keyed, then the name is made unique and attachments are extracted. The view
        /// model and repository entry are added and selected, and each plugin entry is written to
        /// storage as &lt;GUID&gt;.scn.
        /// </summary>
        private void AddProjectScenario(Project project, bool isDuplicate, ZipUnzip zipUnzip, string password)
        {
            if (isDuplicate)
            {
                project.Scenarios.ToList().ForEach(scenario =>
                {
                    string oldScenarioGUID = scenario.GUID;
                    scenario.GUID = Guid.NewGuid().ToString();

                    // Plugins maps scenario GUIDs to zip entries, so the entry moves to the new
                    // key; otherwise the .scn file would be saved under the old GUID and not match
                    // the renamed scenario.
                    if (zipUnzip.Plugins.ContainsKey(oldScenarioGUID))
                    {
                        ZipEntry ze = zipUnzip.Plugins[oldScenarioGUID];
                        zipUnzip.Plugins.Remove(oldScenarioGUID);
                        zipUnzip.Plugins.Add(scenario.GUID, ze);
                    }
                });
            }
            // The name is made unique before attachments are extracted because the attachment
            // folder is named after the project.
            project.Name = CreateNewProjectName(project.Name, 1);

            AddProjectAttachments(project, zipUnzip, password);

            ProjectViewModel importProjectViewModel = new ProjectViewModel(project, pluginCollector, this);
            AddProjectViewModel(importProjectViewModel);
            ProjectsRepository.Add(project);
            // Assigning the selection broadcasts ProjectSelected and ShowProjectDetail for the
            // imported project.
            SelectedProjectView = importProjectViewModel;

            // Keys are copied with ToList before the loop. Each entry is opened with the import
            // password, read whole into memory with its stream length cast to int, and saved under
            // its scenario GUID.
            zipUnzip.Plugins.Keys.ToList().ForEach(key =>
            {
                using (var reader = new BinaryReader(zipUnzip.Plugins[key].OpenReader(password)))
                {
                    var buffer = reader.ReadBytes((int)reader.BaseStream.Length);
                    storage.SaveToFile(key + ".scn", buffer, false);
                }
            });
            // Logs the import with the project GUID, then tells listeners the project count
            // changed.
            SynergyMetricsLog.Instance.Log(ModCommon.IdSynergyApp, (int)MetricCode.SolutionImport, 0, project.GUID);
            Mediator.Instance.NotifyColleagues(ViewModelMessages.ProjectCountChanged, null);
        }

        /// <summary>
        /// Extracts each attachment entry to &lt;attachments folder&gt;\&lt;project
        /// name&gt;\&lt;entry name&gt;, creating folders as needed, and collects one Attachment per
        /// written file. project.Attachments is replaced only when the archive has attachment
        /// entries; otherwise it keeps what was unzipped.
        /// </summary>
        private void AddProjectAttachments(Project project, ZipUnzip zipUnzip, string password)
        {
            ObservableCollection<Attachment> attachments = new ObservableCollection<Attachment>();
            if(zipUnzip.AttachmentEntries != null && zipUnzip.AttachmentEntries.Count() > 0)
            {
                zipUnzip.AttachmentEntries.ForEach(attachmentEntry =>
                    {
                        BinaryReader reader = null;
                        FileStream writer = null;
                        BinaryWriter writr = null;

                        try
                        {
                            reader = new BinaryReader(attachmentEntry.OpenReader(password));
                            string projectFolderPath = Path.Combine(myPortfolioAttachmentsFolderPath, project.Name);
                            string filePath = Path.Combine(projectFolderPath, attachmentEntry.FileName);
                            // Entries whose resolved path falls outside the attachments root or
                            // the project's own folder are skipped, and return inside the ForEach
                            // lambda moves on to the next entry. For example an entry named
                            // ..\other\a.txt resolves beside the project folder and is not
                            // written.
                            if (!IsPathInsideFolder(filePath, myPortfolioAttachmentsFolderPath) ||
                                !IsPathInsideFolder(filePath, projectFolderPath))
                            {
                                return;
                            }
                            if (!Directory.Exists(Path.GetDirectoryName(filePath)))
                            {
                                Directory.CreateDirectory(Path.GetDirectoryName(filePath));
                            }

                            // FileMode.Create overwrites a file of the same name; the entry is
                            // copied in 4096-byte chunks until Read returns 0.
                            using (FileStream fs = File.Open(filePath, FileMode.Create))
                            {
                                const int BUFFER_SIZE = 4096;
                                byte[] b = new byte[BUFFER_SIZE];
                                int r = reader.Read(b, 0, b.Length);
                                while (r > 0)
                                {
                                    fs.Write(b, 0, r); // Write to the stream the number of bytes read 
                                    r = reader.Read(b, 0, b.Length); // Read the next part of the stream (as long as the byte[] we send is x long)      
                                }
                            }
                            Attachment attachment = new Attachment { FilePath = filePath };
                            attachments.Add(attachment);
                        }
                        catch (IOException)
                        {
                            // An IOException drops only this entry; the reader is still closed in
                            // finally.
                            return;
                        }
                        finally
                        {
                            if (reader != null)
                                reader.Close();
                            if (writr != null)
                                writr.Close();
                            if (writer != null)
                                writer.Close();
                        }
                    });
                project.Attachments = attachments;
            }
        }

        /// <summary>
        /// Compares fully resolved paths, ignoring case, so .. segments are applied before the
        /// test. The folder gets exactly one trailing separator so a sibling with a longer name
        /// doesn't match. With folder C:\A, C:\A\x.txt is inside, while C:\AB\x.txt and C:\A itself
        /// are not. An empty folder means the current directory.
        /// </summary>
        private static bool IsPathInsideFolder(string path, string folder)
        {
            char separator = Path.DirectorySeparatorChar;
            string fullPath = Path.GetFullPath(path);
            string folderPath = Path.GetFullPath(string.IsNullOrEmpty(folder) ? "." : folder).TrimEnd(separator, Path.AltDirectorySeparatorChar);
            return fullPath.StartsWith(folderPath + separator, StringComparison.OrdinalIgnoreCase);
        }

        /// <summary>
        /// Returns the name unchanged when no project has it, compared case-insensitively;
        /// otherwise it appends (count) to the result of Util.GetIndex and checks again with
        /// count+1. Importing Plan when Plan exists gives Util.GetIndex("Plan") + "(1)"; if that
        /// name exists too, the next pass applies Util.GetIndex to it and appends (2).
        /// </summary>
        private string CreateNewProjectName(string projectName, int count)
        {
            ProjectViewModel existingProject = Projects.Where(p => (p.Project.Name.ToLower() == projectName.ToLower())).FirstOrDefault();

            if (existingProject != null)
            {
                projectName = Util.GetIndex(projectName) + "(" + count + ")";

                //Repeat the process to see if the same name exists in any of other projects, pass count as count+1
                projectName = CreateNewProjectName(projectName, count = count + 1);
            }
            return projectName;
        }

        /// <summary>
        /// Returns bytes. It adds the length of each scenario's non-plugin storage file, found by
        /// GUID substring, and each attachment's SizeInByte. A file that isn't found adds nothing,
        /// since File.Exists is false for a missing path and for null, and plugin .scn files are
        /// not counted.
        /// </summary>
        private long GetProjectSizeInMB(Project project)
        {
            long size = 0;

            project.Scenarios.ToList().ForEach(s =>
                {
                    string scnFile = storage.GetFileNames(false).ToList().Where(fileName => fileName.Contains(s.GUID)).SingleOrDefault();
                    if (File.Exists(scnFile))
                        size = size + new FileInfo(scnFile).Length;
                });

            project.Attachments.ToList().ForEach(a =>
                {
                    size = size + a.SizeInByte;
                });

            return size;
        }

        /// <summary>
        /// Sums the byte counts of all projects, building the list first if needed.
        /// </summary>
        public long TotalSizeOfProjectInMP
        {
            get
            {
                long totalsize = 0;
                Projects.ToList().ForEach(p =>
                {
                    totalsize = totalsize + GetProjectSizeInMB(p.Project);
                });

                return totalsize;
            }
        }

        /// <summary>
        /// Formats the selected project's byte count through FileSizeFormater; empty text when
        /// nothing is selected.
        /// </summary>
        public string SelectedProjectSize
        {
            get
            {
                if (selectedProjectView != null)
                {
                    return FileSizeFormater.FormatByteToString(GetProjectSizeInMB(selectedProjectView.Project));
                }
                return string.Empty;
            }
        }
        #endregion

        #region public methods
        /// <summary>
        /// Saves every project through the repository, then broadcasts ProjectSizeUpdated; the
        /// delete, duplicate and attachment handlers call this after each change.
        /// </summary>
        public void PersistAll()
        {
            ProjectsRepository.PersistAll();
            Mediator.Instance.NotifyColleagues(ViewModelMessages.ProjectSizeUpdated, null);
        }
        #endregion

        /// <summary>
        /// Hands this view model and the storage to RestoreBackupFile, which performs the check.
        /// </summary>
        public void CheckForScenarioBackup()
        {
            RestoreBackupFile restore = new RestoreBackupFile(this, storage);
            restore.CheckForBackup();            
        }
    }
}
