/*
 * Drives the ribbon of one scenario window: it sorts the visible plugin groups into four tabs
 * built from a XAML template, and it switches buttons and tabs between the summary view and plugin
 * views. Those switches follow ScenarioViewChanged and PluginSavingStateChanged events raised by
 * the parent window view model. Saving runs in two steps: Save picks or confirms the target
 * project through dialogs, then SavePluginData writes the data. The cancelSaveScenario field
 * carries the save dialog's result between those steps and back to the close prompt. Unsaved
 * changes are detected by comparing change counters or, for the requirements workbench, the
 * requirement set against the last saved one.
 */
namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    using System;
    using System.Collections.Generic;
    using System.IO;
    using System.Linq;
    using System.Text;
    using System.Windows;
    using System.Windows.Markup;
    using System.Windows.Media;
    using GaldaLor.Synergy.Common.Utility;
    using GaldaLor.Synergy.Core.Aspects;
    using GaldaLor.Synergy.Core.Interfaces;
    using GaldaLor.Synergy.Core.ViewModelSupport;
    using GaldaLor.Synergy.Model.Things;
    using GaldaLor.Synergy.MyPortfolio.Interface.Extensions;
    using GaldaLor.Synergy.MyPortfolio.Interface.Utility;
    using GaldaLor.Synergy.MyPortfolio.Interface.View;
    using GaldaLor.Synergy.MyPortfolio.Model;
    using GaldaLor.Synergy.MyPortfolio.Model.Saver;
    using GaldaLor.Synergy.Plugin;
    using GaldaLor.Synergy.Resources;
    using Properties;
    using Telerik.Windows.Controls;
    using GaldaLor.Synergy.Plugin.Interfaces;

    /// <summary>
    /// The aspect raises change notifications for members marked AutoNotifyProperty. The class
    /// reaches OnPropertyChanged by casting itself to IHaveOnPropertyChangedMethod, an interface it
    /// does not declare in its own source.
    /// </summary>
    [AutoNotifyPropertyChanged]
    public class ScenarioRibbonBarViewModel
    {
        private readonly ICollectPlugins pluginCollector;
        private readonly IManageScenarioWindows manageScenarioWindow;
        private readonly IClosePlugins pluginCloser;
        private string expandRibbonBarTooltip = "Expand the RibbonBar";
        private string collapseRibbonBarTooltip = "Collapse the RibbonBar";
        private ImageSource minimizeRibbonBarImage;
        private ImageSource restoreRibbonBarImage;
        /// <summary>
        /// Holds the result of the most recent save dialog, true when it was closed or cancelled.
        /// Each save starts it at false and paths that return early set it to true;
        /// SaveScenario, SaveAsScenario and the close prompt all read it afterwards.
        /// </summary>
        private bool cancelSaveScenario;
        /// <summary>
        /// Starts as the scenario this window opened with. Save repoints it to the matching entry
        /// in the project's scenario list, so later saves and titles use that entry.
        /// </summary>
        private ScenarioViewModel scenarioViewModel;

        public ScenarioRibbonBarViewModel(ScenarioViewModel scenarioViewModel, ICollectPlugins pluginCollector, IManageScenarioWindows manageScenarioWindow, ScenarioWindowViewModel parent, IClosePlugins pluginCloser)
        {
            this.pluginCollector = pluginCollector;
            this.manageScenarioWindow = manageScenarioWindow;
            this.pluginCloser = pluginCloser;

            // These are deferred LINQ queries, so each enumeration filters VisiblePluginGroups
            // again by the exact, case-sensitive group string. A plugin whose category group
            // matches none of the four strings appears in no tab.
            this.RequirementsGroups = (from PluginGroup pg in this.pluginCollector.VisiblePluginGroups where pg.Category.Group.Equals("Requirements") select pg);
            this.CapacityToolsGroups = (from PluginGroup pg in this.pluginCollector.VisiblePluginGroups where pg.Category.Group.Equals("CapacityTools") select pg);
            this.ReferenceToolsGroups = (from PluginGroup pg in this.pluginCollector.VisiblePluginGroups where pg.Category.Group.Equals("ReferenceTools") select pg);
            this.PerformanceToolsGroups = (from PluginGroup pg in this.pluginCollector.VisiblePluginGroups where pg.Category.Group.Equals("PerformanceTools") select pg);

            this.ParentViewModel = parent;
            // Both handlers keep this view model in step with the parent. View changes reset
            // buttons and tabs, and saving-state changes enable or disable the add and replace
            // buttons.
            this.ParentViewModel.ScenarioViewChanged += this.ScenarioWindowViewModel_ViewChanged;
            this.ParentViewModel.PluginSavingStateChanged += this.PluginSavingState_Changed;
            this.scenarioViewModel = scenarioViewModel;
            this.SaveCommand = new ComposableCommand(this.SaveScenario);
            this.SaveAsCommand = new ComposableCommand(this.SaveAsScenario);
            this.CloseCommand = new ComposableCommand(this.CloseScenarioWindow);
            this.ShowMyPortfolioCommand = new ComposableCommand(this.ShowMyPortfolioWindow);
            this.DuplicateAndOpenCommand = new ComposableCommand(this.DuplicateAndOpenScenario);
            this.ShowHideRibbonBar = new ComposableCommand(this.ShowHideRibbonBarCommand);
            
            // The summary view later sets ViewName to null, so the initial "Summary" text only
            // appears in the title until the first view change.
            this.ViewName = "Summary";

            this.minimizeRibbonBarImage = CommonIcons.ExpandIcon16x16;
            this.restoreRibbonBarImage = CommonIcons.CollapseIcon16x16;
            this.ShowHideRibbonBarButtonImage = this.minimizeRibbonBarImage;

            // The collapse tooltip goes with the expanded state. IsMinimizedRibbon starts false,
            // and ShowHideRibbonBarCommand keeps this image and tooltip pair in step with it.
            this.ShowHideRibbonBarTooltip = this.collapseRibbonBarTooltip;

            this.OpenPluginView = new ComposableCommand(
                pluginId =>
                    {
                        // The title is set after the view switch so it picks up any ViewName
                        // change that the switch causes through the view-changed event.
                        this.ParentViewModel.SetCurrentView(pluginId.ToString());
                        this.manageScenarioWindow.SetWindowTitle(this.Title, this.scenarioViewModel);
                    });
            // These bind straight to the plugin closer's methods, so the ribbon only forwards the
            // request and the closer decides how the plugin closes and how systems are added or
            // replaced.
            this.AddSystemsToModel = new ComposableCommand(this.pluginCloser.RequestCloseAndAddSystems);
            this.ReplaceSystemsInModel = new ComposableCommand(this.pluginCloser.RequestCloseAndReplaceSystems);
            this.OpenScenarioSummaryView = new ComposableCommand(this.OpenScenarioSummaryViewCommand);

            // Tabs are created last. Their XAML binding paths name the four group properties by
            // string, and those properties are assigned above.
            this.ScenarioRibbonBarTabs = this.CreateRibbonBarTabs();
        }

        [AutoNotifyProperty]
        public ScenarioWindowViewModel ParentViewModel { get; set; }

        [AutoNotifyProperty]
        public IEnumerable<PluginGroup> RequirementsGroups { get; private set; }

        [AutoNotifyProperty]
        public IEnumerable<PluginGroup> CapacityToolsGroups { get; private set; }

        [AutoNotifyProperty]
        public IEnumerable<PluginGroup> ReferenceToolsGroups { get; private set; }

        [AutoNotifyProperty]
        public IEnumerable<PluginGroup> PerformanceToolsGroups { get; private set; }

        [AutoNotifyProperty]
        public ProjectsListViewModel ProjectsListViewModel { get; set; }

        [AutoNotifyProperty]
        public bool IsMinimizedRibbon { get; set; }

        /// <summary>
        /// Title is computed, not stored, so setting ViewName also raises a change notification for
        /// Title.
        /// </summary>
        [AlsoNotifyForDerivedProperties("Title")]
        [AutoNotifyProperty]
        public string ViewName { get; set; }

        public string Title
        {
            get
            {
                // Joins the scenario name, the project name when the scenario has one, and the
                // view name when it is not empty, then adds a fixed product suffix, all separated
                // by " - ". For example, scenario Base in project P1 on view Disk gives "Base - P1
                // - Disk - " followed by the suffix.
                var title = new List<string> { this.scenarioViewModel.Scenario.Name };
                if (this.scenarioViewModel.ParentViewModel != null)
                {
                    title.Add(this.scenarioViewModel.ParentViewModel.Name);
                }
                if (!string.IsNullOrEmpty(this.ViewName))
                {
                    title.Add(this.ViewName);
                }
                title.Add("GaldaLor Synergy 3");
                return string.Join(" - ", title.ToArray());
            }
        }

        [AutoNotifyProperty]
        public ComposableCommand AddSystemsToModel { get; set; }

        [AutoNotifyProperty]
        public ComposableCommand ReplaceSystemsInModel { get; set; }

        [AutoNotifyProperty]
        public ComposableCommand OpenScenarioSummaryView { get; set; }

        [AutoNotifyProperty]
        public ComposableCommand OpenPluginView { get; set; }

        [AutoNotifyProperty]
        public ComposableCommand SaveCommand { get; set; }

        [AutoNotifyProperty]
        public ComposableCommand SaveAsCommand { get; set; }

        [AutoNotifyProperty]
        public ComposableCommand CloseCommand { get; set; }

        [AutoNotifyProperty]
        public ComposableCommand ShowMyPortfolioCommand { get; set; }

        [AutoNotifyProperty]
        public ComposableCommand DuplicateAndOpenCommand { get; set; }

        [AutoNotifyProperty]
        public ComposableCommand ShowHideRibbonBar { get; set; }

        [AutoNotifyProperty]
        public ImageSource ShowHideRibbonBarButtonImage { get; set; }

        [AutoNotifyProperty]
        public string ShowHideRibbonBarTooltip { get; set; }

        [AutoNotifyProperty]
        public Visibility EditScenarioToolbarButtonVisibility { get; set; }

        [AutoNotifyProperty]
        public Visibility ScenarioSummaryRibbonBarTabVisibility { get; set; }

        [AutoNotifyProperty]
        public Visibility AddSystemsButtonVisibility { get; set; }

        [AutoNotifyProperty]
        public Visibility ReplaceSystemsButtonVisibility { get; set; }

        [AutoNotifyProperty]
        public Visibility ReturnToSummaryButtonVisibility { get; set; }

        [AutoNotifyProperty]
        public bool AddReplaceSystemsButtonEnabled { get; set; }

        /// <summary>
        /// Holds all four tabs built once in the constructor. ScenarioRibbonBarVisibleTabs either
        /// points to this same list in the summary view or to an empty list in plugin views.
        /// </summary>
        [AutoNotifyProperty]
        public IList<RadRibbonTab> ScenarioRibbonBarTabs { get; set; }

        [AutoNotifyProperty]
        public IList<RadRibbonTab> ScenarioRibbonBarVisibleTabs { get; set; }

        /// <summary>
        /// Hands the scenario and the projects list to the window manager, which carries out the
        /// close.
        /// </summary>
        private void CloseScenarioWindow()
        {
            this.manageScenarioWindow.Close(this.scenarioViewModel.Scenario, this.ProjectsListViewModel);
        }

        /// <summary>
        /// Returns true when closing should be cancelled. With no model to save it never asks and
        /// returns false. With an unchanged model the &amp;&amp; short-circuits, so the user is not
        /// asked.
        /// </summary>
        public bool AskForSaveAndPerformSaveAndGetCancellation(Window owner)
        {
            if (this.WeCannotSave)
            {
                return false;
            }

            return this.TheModelChangedSinceWeLastSaved && this.AskUserToSaveAndGetCancellation(owner);
        }

        private bool WeCannotSave
        {
            get
            {
                // A missing ModelAndSaver or Model means there is nothing to save, and it also
                // guards the later property reads on Model.
                return this.ParentViewModel.ModelAndSaver == null || this.ParentViewModel.ModelAndSaver.Model == null;
            }
        }

        private bool TheModelChangedSinceWeLastSaved
        {
            get
            {
                bool isModelChangedSinceWeLastSaved = false;

                // The requirements workbench is recognised by its exact plugin id and compares
                // requirement sets. Every other view compares the model's counters, so
                // LastChangeCount 5 with ChangeCount 7 counts as changed, while 7 and 7 does not.
                if (this.ParentViewModel.CurrentPlugin != null && this.ParentViewModel.CurrentPlugin.Id.Equals("GaldaLor.Synergy.RequirementsWorkbench"))
                {
                    isModelChangedSinceWeLastSaved = this.IsRequirementChangedSinceLastSave();
                }
                else
                {
                    isModelChangedSinceWeLastSaved = !(this.ParentViewModel.ModelAndSaver.Model.LastChangeCount == this.ParentViewModel.ModelAndSaver.Model.ChangeCount);
                }

                return isModelChangedSinceWeLastSaved;
            }
        }

        /// <summary>
        /// Compares the current requirements with the identifiers recorded at the last save. It
        /// reports a change when the counts differ or any current identifier is missing from that
        /// record. Saved {A, B} against current {A, C} has equal counts of 2, but C is missing, so
        /// it is changed. A requirement flagged IsChanged marks a change even when the set is
        /// unchanged.
        /// </summary>
        private bool IsRequirementChangedSinceLastSave()
        {
            bool isRequirementChangedSinceLastSave = false;

            if (this.ParentViewModel.LastSavedRequirements.Count() != this.ParentViewModel.ModelAndSaver.Model.Requirements.Count())
            {
                isRequirementChangedSinceLastSave = true;
            }
            else
            {
                foreach (Requirement req in this.ParentViewModel.ModelAndSaver.Model.Requirements)
                {
                    if (!this.ParentViewModel.LastSavedRequirements.Contains(req.Identifier.ToString()))
                    {
                        isRequirementChangedSinceLastSave = true;
                        break;
                    }
                }
            }

            // This check runs after the set comparison, so an edited requirement counts as a
            // change even when no requirement was added or removed.
            var modifiedRequirements = this.ParentViewModel.ModelAndSaver.Model.Requirements.Where(r => r.IsChanged);

            if (modifiedRequirements.Count() > 0)
            {
                isRequirementChangedSinceLastSave = true;
            }

            return isRequirementChangedSinceLastSave;
        }

        /// <summary>
        /// Returns true when the close should be cancelled. That happens when the user picks
        /// Cancel, or picks Yes and then cancels the save dialog.
        /// </summary>
        private bool AskUserToSaveAndGetCancellation(Window owner)
        {
            MessageBoxResult result;
            try
            {
                result = MessageBox.Show(owner, Resources.ScenarioWindowCloseQuestion, Resources.ScenarioWindowCloseQuestionTitle, MessageBoxButton.YesNoCancel);
            }
            catch (InvalidOperationException)
            {
                // If the message box throws InvalidOperationException, the answer is treated as
                // No, so closing goes ahead without saving.
                result = MessageBoxResult.No;
            }

            switch (result)
            {
                case MessageBoxResult.Yes:
                    this.SaveScenario();

                    if (this.cancelSaveScenario)
                    {
                        return true;
                    }
                    else
                    {
                        // After a save that was not cancelled, the counters are aligned so the
                        // model reads as unchanged. For example, ChangeCount 7 copied into
                        // LastChangeCount gives 7 and 7.
                        this.ParentViewModel.ModelAndSaver.Model.LastChangeCount = this.ParentViewModel.ModelAndSaver.Model.ChangeCount;
                        return false;
                    }

                case MessageBoxResult.No:
                    return false;
                case MessageBoxResult.Cancel:
                    return true;
                default:
                    // YesNoCancel only yields the three results above, so this branch is reached
                    // only by a result outside that set.
                    throw new InvalidOperationException("unexpected messagebox result");
            }
        }

        private void ShowMyPortfolioWindow()
        {
            // Brings the application's main window to the front. The scenario window stays open.
            Application.Current.MainWindow.Activate();
        }

        private void OpenScenarioSummaryViewCommand()
        {
            // The summary view is assigned before the title is set, so the title reflects the view
            // that results from it.
            this.ParentViewModel.CreateAndAssignSummaryView();

            this.manageScenarioWindow.SetWindowTitle(this.Title, this.scenarioViewModel);
        }

        /// <summary>
        /// Chooses the project for the copy in this order: the scenario's own project, then the
        /// project selected in the list, and otherwise a new project the user creates. If the user
        /// says No, or creates none, it returns without duplicating.
        /// </summary>
        private void DuplicateAndOpenScenario()
        {
            ProjectViewModel projectViewModel = null;

            ProjectViewModel parentViewModelForScenario = this.scenarioViewModel.ParentViewModel;
            ProjectViewModel selectedProjectViewModel = this.ProjectsListViewModel.SelectedProjectView;

            if (parentViewModelForScenario == null)
            {
                if (selectedProjectViewModel == null)
                {
                    MessageBoxResult result = MessageBox.Show(this.GetOwnerWindow(), "The scenario is not associated with any existing project." +
                        "Please select an existing project or create a new project." +
                        "Click \"Yes\" to create a new project.",
                        "Duplicate scenario",
                        MessageBoxButton.YesNo);

                    if (result == MessageBoxResult.Yes)
                    {
                        this.ProjectsListViewModel.ShowProjectDialogBox(selectedProjectViewModel, this.GetOwnerWindow());
                        selectedProjectViewModel = this.ProjectsListViewModel.SelectedProjectView;
                        if (selectedProjectViewModel == null)
                        {
                            return;
                        }
                    }
                    else
                    {
                        return;
                    }
                }

                projectViewModel = selectedProjectViewModel;
            }
            else
            {
                projectViewModel = parentViewModelForScenario;
            }

            // The copy keeps the metadata but gets a fresh GUID, and its name comes from the
            // project's CreateNewScenarioName, so the name is chosen within that project.
            var newScenario = ObjectCopier.Clone<ScenarioMetadata>(this.scenarioViewModel.Scenario);
            newScenario.GUID = Guid.NewGuid().ToString();

            newScenario.Name = projectViewModel.CreateNewScenarioName(newScenario.Name, projectViewModel.Project, 1);
            // The current plugin is asked to save before its model is copied for the new window.
            this.ParentViewModel.RequestPluginSave();
            
            // The current model is written under the new scenario's GUID and loaded back from
            // there, so the copy gets a model and saver of its own and this window's model keeps
            // its identifier and counters. The copy's model identifier is the new GUID, and its
            // LastChangeCount is set to 0.
            this.ParentViewModel.ModelAndSaver.Saver.Save(Guid.Parse(newScenario.GUID));
            var SavedModelAndSaver = this.ParentViewModel.PersistsScenario.LoadScenario(Guid.Parse(newScenario.GUID));

            SavedModelAndSaver.Model.Identifier = Guid.Parse(newScenario.GUID);
            SavedModelAndSaver.Model.LastChangeCount = 0L;
            // The window manager's ModelAndSaver is set only around the Show call and reset to
            // null afterwards, so this hand-off applies only to the window opened here. The new
            // window opens only when at least one project exists, with the current plugin's id or
            // null when the summary is showing.
            manageScenarioWindow.ModelAndSaver = SavedModelAndSaver;

            if (this.ProjectsListViewModel != null && this.ProjectsListViewModel.Projects.Count > 0)
            {
                this.manageScenarioWindow.Show(newScenario, this.ParentViewModel.CurrentPlugin == null ? null : this.ParentViewModel.CurrentPlugin.Id, this.ProjectsListViewModel);
            }

            manageScenarioWindow.ModelAndSaver = null;
        }

        /// <summary>
        /// Returns the scenario's original parent project, which is null when it had none.
        /// SavePluginData then falls back to the selected project for a normal save. When the
        /// scenario has no project, a dialog is shown in every path that does not return early.
        /// When it has one, a plain save only refreshes the project's own entry and shows no
        /// dialog.
        /// </summary>
        private ProjectViewModel Save(bool saveAs)
        {
            ProjectViewModel parentViewModelForScenario = this.scenarioViewModel.ParentViewModel;
            ProjectViewModel selectedProjectViewModel = this.ProjectsListViewModel.SelectedProjectView;
            this.cancelSaveScenario = false;

            // The lambda ignores its scenario argument, so the dialog always works on the current
            // scenarioViewModel, with the project passed in as its parent.
            Action<ScenarioViewModel, ProjectViewModel> showSaveScenarioDialogBox = (scenario, project) => this.ShowSaveScenarioDialogBox(project);
            if (parentViewModelForScenario == null)
            {
                if (selectedProjectViewModel == null)
                {
                    MessageBoxResult result = MessageBox.Show(this.GetOwnerWindow(), "The scenario is not associated with any existing project." +
                        "Please select an existing project or create a new project to save the scenario." +
                        "Click \"Yes\" to create a new project.",
                        "Save scenario",
                        MessageBoxButton.YesNo);

                    if (result == MessageBoxResult.Yes)
                    {
                        this.ProjectsListViewModel.ShowProjectDialogBox(selectedProjectViewModel, this.GetOwnerWindow());
                        selectedProjectViewModel = this.ProjectsListViewModel.SelectedProjectView;

                        if (selectedProjectViewModel == null)
                        {
                            this.cancelSaveScenario = true;
                            return null;
                        }

                        // After a save into a new project, the scenario selected in that project
                        // becomes the window's scenario. Single needs exactly one selected entry,
                        // and the count check only rules out zero.
                        showSaveScenarioDialogBox(this.scenarioViewModel, selectedProjectViewModel);

                        if (!this.cancelSaveScenario)
                        {
                            var selectedScenarios = selectedProjectViewModel.Scenarios.Where(s => s.IsSelected);

                            if (selectedScenarios.Count() > 0)
                            {
                                this.scenarioViewModel = selectedProjectViewModel.Scenarios.Where(s => s.IsSelected).Single();
                            }
                        }
                    }
                    else
                    {
                        this.cancelSaveScenario = true;
                        return null;
                    }
                }
                else
                {
                    showSaveScenarioDialogBox(this.scenarioViewModel, selectedProjectViewModel);

                    // A save-as into the selected project keeps the current scenarioViewModel.
                    // Only a normal save with scenarios present switches to the selected entry.
                    if (!this.cancelSaveScenario && !saveAs && selectedProjectViewModel.Scenarios.Count > 0)
                    {
                        var selectedScenarios = selectedProjectViewModel.Scenarios.Where(s => s.IsSelected);

                        if (selectedScenarios.Count() > 0)
                        {
                            this.scenarioViewModel = selectedProjectViewModel.Scenarios.Where(s => s.IsSelected).Single();
                        }
                    }
                }
            }
            else
            {
                // Looks up the project's list entry for this scenario by GUID. It is used only by
                // the plain save branch below.
                ScenarioViewModel scenarioViewModel = parentViewModelForScenario.Scenarios.FirstOrDefault(s => s.GUID == this.scenarioViewModel.Scenario.GUID);

                if (saveAs)
                {
                    // Save-as links the scenario to its existing project before the dialog.
                    // Afterwards it takes that project's selected scenario, or falls back to the
                    // selected scenario of the selected project when none or more than one is
                    // selected there.
                    this.scenarioViewModel.ParentViewModel = parentViewModelForScenario;

                    showSaveScenarioDialogBox(this.scenarioViewModel, selectedProjectViewModel);

                    if (!this.cancelSaveScenario)
                    {
                        var selectedInProject = parentViewModelForScenario.Scenarios.Where(s => s.IsSelected).Take(2).ToList();
                        var projViewModel = selectedInProject.Count == 1 ? selectedInProject[0] : null;
                        this.scenarioViewModel = projViewModel != null ? projViewModel : this.ProjectsListViewModel.SelectedProjectView.SelectedScenarioView;
                    }
                }
                else if (scenarioViewModel != null)
                {
                    // A plain save copies the current state into the project's existing entry
                    // through a fresh ScenarioViewModel. The window then uses that entry. When no
                    // entry matches the GUID, nothing changes.
                    scenarioViewModel.Update(new ScenarioViewModel(this.scenarioViewModel.Scenario, parentViewModelForScenario, this.pluginCollector));
                    this.scenarioViewModel = scenarioViewModel;
                }
            }

            return parentViewModelForScenario;
        }

        /// <summary>
        /// Plugin data is written only when the save dialog was not cancelled. The Title
        /// notification at the end is raised either way, because Save may have replaced
        /// scenarioViewModel.
        /// </summary>
        private void SaveScenario()
        {
            ProjectViewModel parentViewModelForScenario = this.Save(false);

            if (!this.cancelSaveScenario)
            {
                this.SavePluginData(parentViewModelForScenario, false);
            }

            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("Title");
        }

        /// <summary>
        /// Same as SaveScenario, but passes saveAs so Save shows the dialog for a scenario already
        /// in a project and SavePluginData targets the selected project.
        /// </summary>
        private void SaveAsScenario()
        {
            ProjectViewModel parentViewModelForScenario = this.Save(true);

            if (!this.cancelSaveScenario)
            {
                this.SavePluginData(parentViewModelForScenario, true);
            }

            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("Title");
        }

        public void LogMetricsOnClosePluginWindow()
        {
            // Log time spent on current plugin before closing
            this.ParentViewModel.LogPluginFormCloseMetrics();
        }

        /// <summary>
        /// Save-as always targets the selected project. A plain save targets the original parent,
        /// or the selected project when there was none. Nothing is written when the target is null
        /// or has no scenarios.
        /// </summary>
        private void SavePluginData(ProjectViewModel parentProjectViewModel, bool saveAs)
        {
            ProjectViewModel selectedProjectViewModel = null;

            if (saveAs)
            {
                selectedProjectViewModel = this.ProjectsListViewModel.SelectedProjectView;
            }
            else
            {
                selectedProjectViewModel = parentProjectViewModel;

                if (selectedProjectViewModel == null)
                {
                    selectedProjectViewModel = this.ProjectsListViewModel.SelectedProjectView;
                }
            }

            if (selectedProjectViewModel != null && selectedProjectViewModel.Scenarios.Count() > 0)
            {
                this.ParentViewModel.Project = selectedProjectViewModel.Project;

                // The project's name, customer name and scenario list and the window title are
                // refreshed only when the project view model's GUID equals that of the project
                // just assigned from it.
                if (selectedProjectViewModel.GUID.Equals(this.ParentViewModel.Project.GUID))
                {
                    this.ParentViewModel.Project.Name = selectedProjectViewModel.Name;
                    this.ParentViewModel.Project.CustomerName = selectedProjectViewModel.BusinessName;
                    this.ParentViewModel.Project.Scenarios = selectedProjectViewModel.Project.Scenarios;
                    this.ParentViewModel.Scenario = this.scenarioViewModel.Scenario;
                    this.manageScenarioWindow.SetWindowTitle(this.Title, this.scenarioViewModel);
                }

                this.ParentViewModel.ScenarioForPlugin.Name = this.ParentViewModel.Scenario.Name;

                // The order matters: data is saved under the project and scenario GUIDs, the
                // update date is stamped, the requirement baseline is reset so the close prompt
                // sees no change, and then every project is persisted.
                this.ParentViewModel.SaveScenario(selectedProjectViewModel.GUID, this.scenarioViewModel.GUID, saveAs);

                this.scenarioViewModel.Scenario.LastUpdatedDate = DateTime.Now;
                this.ResetLastSavedRequirementsInModel();
                this.ProjectsListViewModel.PersistAll();
            }
        }

        /// <summary>
        /// Opens the add-scenario view in save mode, with close and cancel commands wired to the
        /// dialog. The result is read right after Show returns, counting a cancelled dialog or the
        /// view model's cancel button as cancellation.
        /// </summary>
        private void ShowSaveScenarioDialogBox(ProjectViewModel parentProjectViewModel)
        {
            var addScenarioView = new AddScenarioView();
            var vm = new AddScenarioViewModel(parentProjectViewModel, this.scenarioViewModel, this.pluginCollector, this.ProjectsListViewModel);
            var dialogBox = new DialogBox();

            vm.AddEditButtonText = "Save";
            vm.CloseDialogBox = new ComposableCommand(dialogBox.Close);
            vm.CancelDialogBox = new ComposableCommand(dialogBox.DialogCancelled);
            addScenarioView.DataContext = vm;

            dialogBox.Show(addScenarioView, "Save As Scenario", FrameworkIcons.AddScenario32x32, GetOwnerWindow(), false);
            this.cancelSaveScenario = dialogBox.Cancelled || vm.IsCancelButtonPressed;
        }

        /// <summary>
        /// Flips IsMinimizedRibbon and swaps the button image and tooltip together. The tooltip
        /// always names the action the next click performs.
        /// </summary>
        private void ShowHideRibbonBarCommand()
        {
            if (this.IsMinimizedRibbon)
            {
                this.ShowHideRibbonBarButtonImage = this.minimizeRibbonBarImage;
                this.ShowHideRibbonBarTooltip = this.collapseRibbonBarTooltip;
                this.IsMinimizedRibbon = false;
            }
            else
            {
                this.ShowHideRibbonBarButtonImage = this.restoreRibbonBarImage;
                this.ShowHideRibbonBarTooltip = this.expandRibbonBarTooltip;
                this.IsMinimizedRibbon = true;
            }
        }

        /// <summary>
        /// Records every current requirement identifier as saved and clears each IsChanged flag.
        /// Both are needed, because IsRequirementChangedSinceLastSave checks the identifier set and
        /// the flags.
        /// </summary>
        private void ResetLastSavedRequirementsInModel()
        {
            this.ParentViewModel.LastSavedRequirements.Clear();
            this.ParentViewModel.ModelAndSaver.Model.Requirements.ToList().ForEach(req => this.ParentViewModel.LastSavedRequirements.Add(req.Identifier.ToString()));
            this.ParentViewModel.ModelAndSaver.Model.Requirements.ToList().ForEach(r => r.IsChanged = false);
        }

        private RadRibbonWindow GetOwnerWindow()
        {
            // Finds the scenario window whose Tag view model shows the same scenario as this one,
            // and returns null when none matches. Every window in the list must carry a
            // ScenarioRibbonBarViewModel in its Tag.
            return this.manageScenarioWindow.WindowsList.Where(window => this.ParentViewModel.Scenario.Equals((((window.Tag) as ScenarioRibbonBarViewModel).ParentViewModel.Scenario))).FirstOrDefault();
        }

        private void ScenarioWindowViewModel_ViewChanged(object sender, ScenarioViewChangedEventArgs args)
        {
            // A null plugin means the summary view is now showing. Any other value is the plugin
            // whose view opened.
            if (args.NewPlugin == null)
            {
                this.AdjustButtonsToSummaryView();
            }
            else
            {
                this.AdjustButtonsToNewPlugin(args.NewPlugin);
            }
        }

        private void PluginSavingState_Changed(object sender, PluginSavingStateEventArgs args)
        {
            // The previous value is kept so the extra notification below is raised only when the
            // enabled state actually flips.
            bool prev = this.AddReplaceSystemsButtonEnabled;

            if (args.IsReadyToUpdateModel)
            {
                this.AddReplaceSystemsButtonEnabled = true;
            }
            else
            {
                this.AddReplaceSystemsButtonEnabled = false;
            }

            if (prev != this.AddReplaceSystemsButtonEnabled)
            {
                ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("AddUpdateSystemsButtonEnabled");
            }
        }

        private void AdjustButtonsToNewPlugin(IPlugin plugin)
        {
            // The plugin's ToolbarCloseButtons flags decide whether the add and replace buttons
            // show. A plugin view always shows the return button, hides all tabs through an empty
            // list, collapses the ribbon and sets ViewName to the plugin name.
            this.AddSystemsButtonVisibility = ExtendsToolbarCloseButtons.CheckVisibility(plugin.ToolbarCloseButtons, ToolbarCloseButtons.AddButton);
            this.ReplaceSystemsButtonVisibility = ExtendsToolbarCloseButtons.CheckVisibility(plugin.ToolbarCloseButtons, ToolbarCloseButtons.UpdateButton);
            this.ReturnToSummaryButtonVisibility = Visibility.Visible;
            this.ScenarioSummaryRibbonBarTabVisibility = Visibility.Collapsed;
            this.ScenarioRibbonBarVisibleTabs = new List<RadRibbonTab>();
            this.EditScenarioToolbarButtonVisibility = Visibility.Visible;
            this.IsMinimizedRibbon = true;
            this.ViewName = plugin.Name;
        }

        private void AdjustButtonsToSummaryView()
        {
            this.AddSystemsButtonVisibility = Visibility.Collapsed;
            this.ReplaceSystemsButtonVisibility = Visibility.Collapsed;
            this.ReturnToSummaryButtonVisibility = Visibility.Collapsed;
            this.EditScenarioToolbarButtonVisibility = Visibility.Collapsed;
            // The summary view reuses the full tab list built in the constructor, expands the
            // ribbon and clears ViewName, so the title drops its view part. Tab selection is
            // checked last, after the visible tabs are set.
            this.ScenarioRibbonBarVisibleTabs = this.ScenarioRibbonBarTabs;
            this.ScenarioSummaryRibbonBarTabVisibility = Visibility.Visible;
            this.IsMinimizedRibbon = false;
            this.ViewName = null;
            this.EnsureARibbonBarTabIsSelected();
        }

        /// <summary>
        /// Keeps the ribbon from showing no selected tab. With four tabs and none selected, the
        /// first, Requirements, becomes selected. With an empty list nothing happens.
        /// </summary>
        private void EnsureARibbonBarTabIsSelected()
        {
            bool isATabSelected = false;

            foreach (var ribbonBarTab in this.ScenarioRibbonBarVisibleTabs)
            {
                if (ribbonBarTab.IsSelected)
                {
                    isATabSelected = true;
                    break;
                }
            }

            if (!isATabSelected && this.ScenarioRibbonBarVisibleTabs.Count > 0)
            {
                this.ScenarioRibbonBarVisibleTabs[0].IsSelected = true;
            }
        }

        private List<RadRibbonTab> CreateRibbonBarTabs()
        {
            var ribbonBarTabs = new List<RadRibbonTab>();

            // The order of these calls sets the tab order, and index 0, Requirements, is the tab
            // that gets focus and the default selection. The last argument is the binding path and
            // must match a group property name exactly.
            ribbonBarTabs.Add(this.CreateRibbonBarTab("Requirements", "Tab.ScenarioRequirementsTools", "RequirementsGroups"));
            ribbonBarTabs.Add(this.CreateRibbonBarTab("Capacity Tools", "Tab.ScenarioCapacityTools", "CapacityToolsGroups"));
            ribbonBarTabs.Add(this.CreateRibbonBarTab("Reference Tools", "Tab.ScenarioReferenceTools", "ReferenceToolsGroups"));
            ribbonBarTabs.Add(this.CreateRibbonBarTab("Performance Tools", "Tab.ScenarioPerformanceTools", "PerformanceToolsGroups"));

            ribbonBarTabs[0].Focus();

            return ribbonBarTabs;
        }

        private RadRibbonTab CreateRibbonBarTab(string headerLabel, string automationId, string bindingPath)
        {
            // The three arguments fill the template's format placeholders in order. Any literal
            // braces in the template, such as XAML markup extensions, must be doubled for
            // string.Format. The text is then encoded as ASCII, so it must hold only ASCII
            // characters to load unchanged.
            var xamlText = string.Format(Resources.RibbonBarTabControlTemplate, headerLabel, automationId, bindingPath);
            byte[] buffer = Encoding.ASCII.GetBytes(xamlText);
            var stream = new MemoryStream(buffer);
            var parserContext = new ParserContext();

            // Registering these prefixes in the parser context lets the template use the default,
            // telerik, x, mc and d prefixes without declaring them itself.
            parserContext.XmlnsDictionary.Add(string.Empty, "http://schemas.microsoft.com/winfx/2006/xaml/presentation");
            parserContext.XmlnsDictionary.Add("telerik", "http://schemas.telerik.com/2008/xaml/presentation");
            parserContext.XmlnsDictionary.Add("x", "http://schemas.microsoft.com/winfx/2006/xaml");
            parserContext.XmlnsDictionary.Add("mc", "http://schemas.openxmlformats.org/markup-compatibility/2006");
            parserContext.XmlnsDictionary.Add("d", "http://schemas.microsoft.com/expression/blend/2008");

            // The cast assumes the template's root element is a RadRibbonTab. Focusable is set so
            // CreateRibbonBarTabs can focus the first tab.
            var radTab = (RadRibbonTab)XamlReader.Load(stream, parserContext);
            radTab.Focusable = true;

            return radTab;
        }
    }
}
