/*
 * Presents the ribbon's state and commands to the view and turns each button press into an action.
 * Most buttons only broadcast a message through the shared Mediator singleton, and the real work
 * is done by whichever colleague registered for that message. The options, about and
 * message-of-the-day buttons instead build and show their dialogs directly. The class also listens
 * on the Mediator for selection changes, which set the project, scenario and attachment flags, and
 * for requests to open a plugin on the selected scenario. Opening a plugin always passes through
 * the private Scenario property to the injected scenario launcher, and closing the application
 * first asks the scenario window manager borrowed from the project list view model to close its
 * windows.
 */
namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.ComponentModel.Composition;
    using System.Diagnostics;
    using System.Linq;
    using System.Windows;
    using System.Windows.Controls;
    using System.Windows.Media;

    using GaldaLor.Synergy.Core.Aspects;
    using GaldaLor.Synergy.Core.Interfaces;
    using GaldaLor.Synergy.Core.ViewModelSupport;
    using GaldaLor.Synergy.Common.Utility;
    using GaldaLor.Synergy.MyPortfolio.Interface.Utility;
    using GaldaLor.Synergy.MyPortfolio.Interface.View;
    using GaldaLor.Synergy.MyPortfolio.Model;
    using GaldaLor.Synergy.Plugin;
    using GaldaLor.Synergy.Plugin.Interfaces;
    using GaldaLor.Synergy.Resources;

    /// <summary>
    /// ViewModel for the ribbon bar.
    /// </summary>
    [AutoNotifyPropertyChanged]
    [Export]
    public class MyPortfolioRibbonBarViewModel : IHaveOnPropertyChangedMethod, INotifyPropertyChanged
    {
        #region Members

        /// <summary>
        /// Image shown on the show/hide button while the ribbon bar is expanded.
        /// </summary>
        private ImageSource minimizeRibbonBarImage;

        /// <summary>
        /// Image shown on the show/hide button while the ribbon bar is minimized.
        /// </summary>
        private ImageSource restoreRibbonBarImage;

        /// <summary>
        /// Reference to load Scenarios.
        /// </summary>
        private ILaunchScenarios launchScenario;

        /// <summary>
        /// Reference to collect plugins.
        /// </summary>
        private ICollectPlugins pluginCollector;

        /// <summary>
        /// String for tooltip for expand ribbon bar button.
        /// </summary>
        private string expandRibbonBarTooltip = "Expand the RibbonBar";

        /// <summary>
        /// String for tooltip for collapse ribbon bar button.
        /// </summary>
        private string collapseRibbonBarTooltip = "Collapse the RibbonBar";

        /// <summary>
        /// Handle to Scenario window.
        /// </summary>
        private IManageScenarioWindows scenarioWindowOpener;
        #endregion Members

        #region Constructor

        /// <summary>
        /// Initializes a new instance of the <see cref="MyPortfolioRibbonBarViewModel" /> class.
        /// </summary>
        /// <param name="projectListViewModel">
        /// Context Object for projectListViewModel.
        /// </param>
        /// <param name="pluginCollector">
        /// Reference to collect plugins.
        /// </param>
        /// <param name="launchScenario">
        /// Reference to launchScenario class.
        /// </param>
        [ImportingConstructor]
        public MyPortfolioRibbonBarViewModel(ProjectsListViewModel projectListViewModel, ICollectPlugins pluginCollector, ILaunchScenarios launchScenario)
        {
            // MEF calls this importing constructor with the exported project list view model,
            // plugin collector and scenario launcher. projectListViewModel is dereferenced on the
            // next line, so it must not be null.
            this.ProjectListViewModel = projectListViewModel;
            // The window manager is read from the project list view model rather than imported
            // separately. This means the close logic inspects the same set of scenario windows
            // that the rest of the project list works with.
            this.scenarioWindowOpener = projectListViewModel.ScenarioWindowOpener;
            this.launchScenario = launchScenario;
            // The collector is kept for the plugin id lookup in CreateScenarioAndOpenIt and for
            // the about dialog. The four group properties assigned next are deferred Where queries
            // over VisiblePluginGroups, so they are re-run against the collector's current groups
            // each time the view enumerates them. A group whose Category.Group matches none of the
            // four names appears in no ribbon section.
            this.pluginCollector = pluginCollector;

            // Find group with Header Requirements and assign to property.
            this.RequirementsGroups = pluginCollector.VisiblePluginGroups.Where(
                pg => pg.Category.Group.Equals("Requirements"));

            // Find group with Header CapacityTools and assign to property.
            this.CapacityToolsGroups = pluginCollector.VisiblePluginGroups.Where(
                pg => pg.Category.Group.Equals("CapacityTools"));

            // Find group with Header ReferenceTools and assign to property.
            this.ReferenceToolsGroups = pluginCollector.VisiblePluginGroups.Where(
                pg => pg.Category.Group.Equals("ReferenceTools"));

            // Find group with Header PerformanceTools and assign to property.
            this.PerformanceToolsGroups = pluginCollector.VisiblePluginGroups.Where(
                pg => pg.Category.Group.Equals("PerformanceTools"));

            // Every command property is assigned here, before any handler is registered, so none
            // of them is still null when construction returns and the view binds.
            this.AttachCommands();

            // The three selection flags change only through these broadcasts, never from inside
            // this class. Each handler casts its payload straight to bool, so a ProjectSelected,
            // ScenarioSelected or AttachmentSelected message sent with a null or non-bool payload
            // throws InvalidCastException when it is delivered.
            Mediator.Instance.Register(
                x =>
                {
                    this.IsProjectSelected = (bool)x;
                },
                ViewModelMessages.ProjectSelected);

            Mediator.Instance.Register(
                x =>
                {
                    this.IsScenarioSelected = (bool)x;
                },
                ViewModelMessages.ScenarioSelected);

            Mediator.Instance.Register(
                x =>
                {
                    // The attachment flag is the only selection state this class keeps about
                    // attachments. OpenAttachmentButtonPressed searches the selected project's
                    // attachment list itself instead of reading this flag.
                    this.IsAttachmentSelected = (bool)x;
                },
                ViewModelMessages.AttachmentSelected);

            // register to open the plugin view
            Mediator.Instance.Register(
                x =>
                {
                    // The payload is the plugin instance itself, not an id. The scenario it opens
                    // on is the current selection if there is one, or otherwise whatever Scenario
                    // was last set by an earlier open.
                    this.OpenSelectedScenario((IPlugin)x);
                },
                ViewModelMessages.OpenScenarioWindowWithPluginView);

            // The ribbon starts expanded, showing minimizeRibbonBarImage together with the
            // collapse tooltip. These four assignments must match the true branch of
            // ShowHideRibbonBarCommand, because that method picks its next state only from
            // IsMinimizedRibbon.
            this.minimizeRibbonBarImage = CommonIcons.ExpandIcon16x16;
            this.restoreRibbonBarImage = CommonIcons.CollapseIcon16x16;
            this.ShowHideRibbonBarButtonImage = this.minimizeRibbonBarImage;
            this.ShowHideRibbonBarTooltip = this.collapseRibbonBarTooltip;
            this.IsMinimizedRibbon = false;
        }

        #endregion Constructor

        #region Command Setup

        /// <summary>
        /// Creates the ribbon bar commands.
        /// </summary>
        private void AttachCommands()
        {
            // Every handler except CreateScenarioAndOpenIt takes no arguments, so these commands
            // ignore any command parameter the view supplies.
            this.OpenAddProjectDialog = new ComposableCommand(this.OpenAddProjectDialogCommand);
            this.OpenAddScenarioDialog = new ComposableCommand(this.OpenAddScenarioDialogCommand);
            this.OpenEditScenarioDialog = new ComposableCommand(this.OpenEditScenarioDialogCommand);
            this.LoadScenario = new ComposableCommand(this.LoadScenarioButtonPressed);
            this.DeleteProjectCommand = new ComposableCommand(this.DeleteProjectButtonPressed);
            this.DeleteScenarioCommand = new ComposableCommand(this.DeleteScenarioButtonPressed);
            this.DuplicateScenario = new ComposableCommand(this.DuplicateScenarioButtonPressed);
            this.AddAttachmentDialog = new ComposableCommand(this.AddAttachmentButtonPressed);
            this.OpenAttachmentCommand = new ComposableCommand(this.OpenAttachmentButtonPressed);
            this.DeleteAttachmentCommand = new ComposableCommand(this.DeleteAttachmentButtonPressed);
            this.OpenExportProjectDialog = new ComposableCommand(this.OpenExportProjectDialogCommand);
            this.OpenImportProjectDialog = new ComposableCommand(this.OpenImportProjectDialogCommand);
            this.OpenMessageOfTheDayDialog = new ComposableCommand(this.OpenMessageOfTheDayMenuPressed);
            this.OpenAboutSynergyDialog = new ComposableCommand(this.OpenAboutSynergyMenuPressed);
            // The explicit Action<object> wrapping selects the ComposableCommand constructor that
            // passes the command parameter through. The view is expected to bind the parameter to
            // a plugin id, which CreateScenarioAndOpenIt converts with ToString before looking it
            // up.
            this.OpenPluginView = new ComposableCommand(new Action<object>(this.CreateScenarioAndOpenIt));
            this.ShowHideRibbonBar = new ComposableCommand(this.ShowHideRibbonBarCommand);
            this.OpenOptionsDialog = new ComposableCommand(this.OpenOptionsMenuPressed);
            // The close command runs CloseApplicationWindow, which may shut the whole application
            // down rather than just hide the ribbon.
            this.CloseApplication = new ComposableCommand(this.CloseApplicationWindow);
        }

        #endregion Command Setup

        #region Properties

        /// <summary>
        /// Gets or sets Project List View Model.
        /// </summary>
        public ProjectsListViewModel ProjectListViewModel { get; private set; }

        /// <summary>
        /// Gets or sets Plugin Groups With Requirements.
        /// </summary>
        public IEnumerable<PluginGroup> RequirementsGroups { get; private set; }

        /// <summary>
        /// Gets or sets Plugin Groups With CapacityTools.
        /// </summary>
        public IEnumerable<PluginGroup> CapacityToolsGroups { get; private set; }

        /// <summary>
        /// Gets or sets Plugin Groups With ReferenceTools.
        /// </summary>
        public IEnumerable<PluginGroup> ReferenceToolsGroups { get; private set; }

        /// <summary>
        /// Gets or sets Plugin Groups With PerformanceTools.
        /// </summary>
        public IEnumerable<PluginGroup> PerformanceToolsGroups { get; private set; }

        /// <summary>
        /// Gets or sets OpenAddProjectDialog Command.
        /// </summary>
        public ComposableCommand OpenAddProjectDialog { get; private set; }

        /// <summary>
        /// Gets or sets OpenAddScenarioDialog Command.
        /// </summary>
        public ComposableCommand OpenAddScenarioDialog { get; set; }

        /// <summary>
        /// Gets or sets OpenEditScenarioDialog Command.
        /// </summary>
        public ComposableCommand OpenEditScenarioDialog { get; set; }

        /// <summary>
        /// Gets or sets OpenAddAttachmentDialog Command.
        /// </summary>
        public ComposableCommand AddAttachmentDialog { get; set; }

        /// <summary>
        /// Gets or sets OpenAttachmentCommand.
        /// </summary>
        public ComposableCommand OpenAttachmentCommand { get; set; }

        /// <summary>
        /// Gets or sets loadScenarioButtonPressedCommand.
        /// </summary>
        public ComposableCommand LoadScenario { get; set; }

        /// <summary>
        /// Gets or sets openApplicationWindowCommand.
        /// </summary>
        public ComposableCommand CloseApplication { get; set; }

        /// <summary>
        /// Gets or sets deleteProjectCommand.
        /// </summary>
        public ComposableCommand DeleteProjectCommand { get; set; }

        /// <summary>
        /// Gets or sets DeleteScenarioCommand.
        /// </summary>
        public ComposableCommand DeleteScenarioCommand { get; set; }

        /// <summary>
        /// Gets or sets DeleteAttachmentCommand.
        /// </summary>
        public ComposableCommand DeleteAttachmentCommand { get; set; }

        /// <summary>
        /// Gets or sets duplicateScenario.
        /// </summary>
        public ComposableCommand DuplicateScenario { get; set; }

        /// <summary>
        /// Gets or sets OpenExportProjectDialogCommand Command.
        /// </summary>
        public ComposableCommand OpenExportProjectDialog { get; set; }

        /// <summary>
        /// Gets or sets OpenImportProjectDialogCommand Command.
        /// </summary>
        public ComposableCommand OpenImportProjectDialog { get; set; }

        /// <summary>
        /// Gets or sets OpenMessageOfTheDayDialog Command.
        /// </summary>
        public ComposableCommand OpenMessageOfTheDayDialog { get; set; }

        /// <summary>
        /// Gets or sets OpenAboutSynergyDialogCommand Command.
        /// </summary>
        public ComposableCommand OpenAboutSynergyDialog { get; set; }

        /// <summary>
        /// Gets or sets OpenPluginViewBasedOnScenarioType.
        /// </summary>
        public ComposableCommand OpenPluginView { get; set; }

        /// <summary>
        /// Gets or sets ShowHideRibbonBarCommand.
        /// </summary>
        public ComposableCommand ShowHideRibbonBar { get; set; }

        /// <summary>
        /// Gets or sets OpenOptionsDialog Command.
        /// </summary>
        public ComposableCommand OpenOptionsDialog { get; set; }

        /// <summary>
        /// Gets or sets Show Hide Button Image for the ribbon bar.
        /// </summary>
        public ImageSource ShowHideRibbonBarButtonImage { get; set; }

        /// <summary>
        /// Gets or sets Show Hide Button Tooltip for the ribbon bar.
        /// </summary>
        public string ShowHideRibbonBarTooltip { get; set; }

        /// <summary>
        /// Gets or sets a value indicating whether if the ribbon bar is minimized.
        /// </summary>
        /// <value>
        /// <c>true</c> if ribbon bar is minimized; otherwise, <c>false</c>.
        /// </value>
        public bool IsMinimizedRibbon { get; set; }

        /// <summary>
        /// Gets or sets a value indicating whether a project is selected.
        /// </summary>
        public bool IsProjectSelected { get; set; }

        /// <summary>
        /// Gets or sets a value indicating whether a scenario is selected.
        /// </summary>
        public bool IsScenarioSelected { get; set; }

        /// <summary>
        /// Gets or sets a value indicating whether an attachment is selected.
        /// </summary>
        public bool IsAttachmentSelected { get; set; }

        #endregion Properties

        #region Commands

        #region DialogBoxes

        /// <summary>
        /// AddProjectDialogCommand.
        /// </summary>
        public void OpenAddProjectDialogCommand()
        {
            // The payload is null, so the receiver has to work out any context from its own state.
            // The same pattern is used by all the message-only commands below.
            Mediator.Instance.NotifyColleagues(ViewModelMessages.OpenAddProjectDialogBox, null);
        }

        /// <summary>
        /// AddScenarioDialogCommand.
        /// </summary>
        public void OpenAddScenarioDialogCommand()
        {
            // Only the request is sent. Which project the new scenario belongs to is left to the
            // receiving colleague and its own selection.
            Mediator.Instance.NotifyColleagues(ViewModelMessages.OpenAddScenarioDialogBox, null);
        }

        /// <summary>
        /// OpenEditScenarioDialogCommand.
        /// </summary>
        public void OpenEditScenarioDialogCommand()
        {
            Mediator.Instance.NotifyColleagues(ViewModelMessages.OpenEditScenarioDialogBox, null);
        }

        /// <summary>
        /// AddAttachmentDialogCommand.
        /// </summary>
        public void AddAttachmentButtonPressed()
        {
            Mediator.Instance.NotifyColleagues(ViewModelMessages.OpenAddAttachmentDialogBox, null);
        }

        /// <summary>
        /// OpenAttachmentCommand.
        /// </summary>
        public void OpenAttachmentButtonPressed()
        {
            // Only the first attachment flagged IsSelected is opened, even when several are
            // selected. Process.Start is given just the stored file path, so the file opens in
            // whatever program the operating system associates with it.
            Process.Start(this.ProjectListViewModel.SelectedProjectView.Attachments.Where(a => a.IsSelected).FirstOrDefault().FilePath);
        }

        /// <summary>
        /// Delete Attachment Command.
        /// </summary>
        public void DeleteAttachmentButtonPressed()
        {
            // No attachment identity is sent with AttachmentDeleted. Any confirmation and the
            // deletion itself depend entirely on the receiver's own notion of the current
            // selection.
            Mediator.Instance.NotifyColleagues(ViewModelMessages.AttachmentDeleted, null);
        }

        /// <summary>
        /// LoadScenarioButtonPressedCommand.
        /// </summary>
        public void LoadScenarioButtonPressed()
        {
            // Loading is handed off through the Mediator. This differs from the plugin buttons,
            // which open a scenario window directly through the launcher.
            Mediator.Instance.NotifyColleagues(ViewModelMessages.LoadScenario, null);
        }

        /// <summary>
        /// DeleteProject Command.
        /// </summary>
        public void DeleteProjectButtonPressed()
        {
            // As with attachments, the project to delete is never named in the message. The
            // receiver acts on its own selected project.
            Mediator.Instance.NotifyColleagues(ViewModelMessages.ProjectDeleted, null);
        }

        /// <summary>
        /// DeleteScenario Command.
        /// </summary>
        public void DeleteScenarioButtonPressed()
        {
            Mediator.Instance.NotifyColleagues(ViewModelMessages.ScenarioDeleted, null);
        }

        /// <summary>
        /// DuplicateScenario Command.
        /// </summary>
        public void DuplicateScenarioButtonPressed()
        {
            // The copy is made by the receiver, based on its selected scenario. This class neither
            // sees nor keeps the result.
            Mediator.Instance.NotifyColleagues(ViewModelMessages.DuplicateScenario, null);
        }

        /// <summary>
        /// Export Project Command.
        /// </summary>
        public void OpenExportProjectDialogCommand()
        {
            // Export and import both travel as plain messages with a null payload. Any file choice
            // is made by the colleague that receives them.
            Mediator.Instance.NotifyColleagues(ViewModelMessages.ExportProject, null);
        }

        /// <summary>
        /// Import Project Dialog Command.
        /// </summary>
        public void OpenImportProjectDialogCommand()
        {
            Mediator.Instance.NotifyColleagues(ViewModelMessages.ImportProject, null);
        }

        /// <summary>
        /// OpenMessageOfTheDayMenuPressed Menu.
        /// </summary>
        public void OpenMessageOfTheDayMenuPressed()
        {
            // The view model is built before the dialog so its IsConnected value can be checked
            // first. When IsConnected is false, the button does nothing at all and no message is
            // shown.
            var messageOfTheDayViewModel = new MessageOfTheDayViewModel();
            if (messageOfTheDayViewModel.IsConnected)
            {
                var messageOfTheDayView = new MessageOfTheDayView { DataContext = messageOfTheDayViewModel };
                var dialogBox = new DialogBox();
                // The close command is bound to this particular DialogBox instance before Show
                // runs, so the view's own close control shuts exactly the window created on this
                // call.
                messageOfTheDayViewModel.CloseDialogBox = new ComposableCommand(dialogBox.Close);
                // Each press creates a new view, view model and dialog, owned by the application's
                // main window. Nothing is cached between presses.
                dialogBox.Show(messageOfTheDayView, "Message Of The Day", CommonIcons.MailIcon16x16, Application.Current.MainWindow, false);
            }
        }

        /// <summary>
        /// OpenAboutSynergyMenuPressed Menu.
        /// </summary>
        public void OpenAboutSynergyMenuPressed()
        {
            var aboutSynergyView = new AboutSynergyView();
            // The about view model receives the plugin collector so it can report on the loaded
            // plugins. It is also given its own view through CurrentView before that view's
            // DataContext is set.
            var aboutSynergyViewModel = new AboutSynergyViewModel(this.pluginCollector);
            aboutSynergyViewModel.CurrentView = aboutSynergyView;
            aboutSynergyView.DataContext = aboutSynergyViewModel;

            // Unlike the options and message-of-the-day dialogs, no CloseDialogBox command is
            // wired here. The about view model gets no handle to this dialog.
            var dialogBox = new DialogBox();
            dialogBox.Show(aboutSynergyView, "About GaldaLor Synergy 3", CommonIcons.InfoIcon16x16, Application.Current.MainWindow, false);
        }

        /// <summary>
        /// Open Options Dialog Command.
        /// </summary>
        public void OpenOptionsMenuPressed()
        {
            var optionsViewModel = new OptionsViewModel();
            // Defaults are loaded into the view model before it becomes the DataContext, so the
            // view binds to filled values from the start.
            optionsViewModel.AssignDefaultValues();
            var optionsView = new OptionsView { DataContext = optionsViewModel };

            var dialogBox = new DialogBox();
            // As with the message-of-the-day dialog, the close command is bound to this dialog
            // instance before Show runs.
            optionsViewModel.CloseDialogBox = new ComposableCommand(dialogBox.Close);
            dialogBox.Show(optionsView, "Options", Icons.GaldaLorIcon, Application.Current.MainWindow, false);
        }
        #endregion

        #region Scenario Creation
        /// <summary>
        /// Gets or sets createScenario.
        /// </summary>
        private ScenarioMetadata Scenario { get; set; }

        /// <summary>
        /// Creates a scenario and opens it.
        /// </summary>
        /// <param name="pluginId">
        /// The plugin id specifying what plugin to open.
        /// </param>
        public void CreateScenarioAndOpenIt(object pluginId)
        {
            // The indexer lookup uses the parameter's string form, so a plugin id given as a
            // string or as any object whose ToString yields the id resolves the same way. The
            // parameter itself must not be null.
            var plugin = this.pluginCollector[pluginId.ToString()];
            // The new untitled scenario replaces Scenario, which is the field
            // OpenScenarioWindowWithPluginView reads. For example, if a later
            // OpenScenarioWindowWithPluginView message arrives while no scenario is selected, the
            // plugin opens on this same untitled metadata object again.
            this.Scenario = this.CreateDummyScenario();

            this.OpenScenarioWindowWithPluginView(plugin);
        }

        /// <summary>
        /// Opens the selected scenario and opens it.
        /// </summary>
        /// <param name="pluginId">
        /// The plugin id specifying what plugin to open.
        /// </param>
        public void OpenSelectedScenario(IPlugin pluginId)
        {
            // Both levels are checked because a project can be selected without a scenario. In
            // that case, or when no project is selected, Scenario keeps its previous value.
            if (this.ProjectListViewModel.SelectedProjectView != null && this.ProjectListViewModel.SelectedProjectView.SelectedScenarioView != null)
            {
                this.Scenario = this.ProjectListViewModel.SelectedProjectView.SelectedScenarioView.Scenario;
            }

            // The plugin is passed on even when Scenario was not updated. The guard in
            // OpenScenarioWindowWithPluginView only drops the request if no scenario has ever been
            // assigned.
            this.OpenScenarioWindowWithPluginView(pluginId);
        }

        /// <summary>
        /// Use Scenario Launcher class to open a Scenario based on type.
        /// </summary>
        /// <param name="plugin">
        /// The plugin identifier.
        /// </param>
        public void OpenScenarioWindowWithPluginView(IPlugin plugin)
        {
            // Scenario is null only until the first successful selection or dummy creation. Until
            // then, a request to open a plugin is silently ignored.
            if (this.Scenario == null)
            {
                return;
            }

            // The launcher receives the plugin together with the scenario metadata and opens a new
            // window for them. This class does not track that window itself.
            this.launchScenario.OpenNewWindow(plugin, this.Scenario);
        }

        /// <summary>
        /// Create a dummy Scenario based on type.
        /// </summary>
        /// <returns>
        /// The scenario.
        /// </returns>
        private ScenarioMetadata CreateDummyScenario()
        {
            // Only Name is set. Every other metadata member keeps the default that
            // ScenarioMetadata gives it.
            return new ScenarioMetadata
                       {
                           Name = "Untitled"
                       };
        }
        #endregion

        /// <summary>
        /// ShwHideRibbonBar Command.
        /// </summary>
        private void ShowHideRibbonBarCommand()
        {
            // The toggle flips the image, the tooltip and the flag together, so the three always
            // describe the same state. For example, starting from the constructor's expanded
            // state, one press shows restoreRibbonBarImage with the expand tooltip and sets
            // IsMinimizedRibbon to true, and a second press restores the constructor's pairing.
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
        /// Close App Command.
        /// </summary>
        private void CloseApplicationWindow()
        {
            // CHEAT : if no scenario window has been opened, we can close the application main window.
            if (this.scenarioWindowOpener.HasOpenScenarioWindows())
            {
                // This is a flag used to indicate the MainWindowClosing function in MainWindow.cs of the
                // Interface to close the MainWindow after the closing of associated scenario windows. It's
                // only done here because in the event scenario window is not opened, we assume the user
                // intends to close the entire application when he clicks Close on the RibbonBar.
                this.scenarioWindowOpener.CloseMainWindow = true;

                // Notify the ScenarioWindowOpener to close open windows safely.
                this.scenarioWindowOpener.CloseAll();

                // We need to check in case the count of windows is zero after the call to CloseAll(). This
                // is because a user may have cancelled exiting one of the associated windows and that would
                // define that the user wants to stay in Synergy without closing the MainWindow. If count is
                // 0 and close main window CHEAT was called, we can safely exit the application.
                if (this.scenarioWindowOpener.WindowsList.Count == 0 && this.scenarioWindowOpener.CloseMainWindow)
                {
                    // Shutdown happens here only when CloseAll has left no windows in WindowsList
                    // and CloseMainWindow is still true once it returns. If any window remains,
                    // the application stays running.
                    Application.Current.Shutdown();
                }
            }
            else
            {
                // With no scenario windows open, there is nothing to close first, so the
                // application shuts down straight away without touching CloseMainWindow.
                Application.Current.Shutdown();
            }
        }
        #endregion Commands

        #region IHaveOnProprtyChangedMethod Members

        #region INotifyPropertyChanged Members

        public event PropertyChangedEventHandler PropertyChanged;

        /// <summary>
        /// Implemetn base OnPropertyChanged funcionality.
        /// </summary>
        /// <param name="propertyName">
        /// Prameter for property name to raise notification.
        /// </param>
        protected virtual void OnPropertyChanged(string propertyName)
        {
        }

        /// <summary>
        /// Implemetn base OnPropertyChanged funcionality.
        /// </summary>
        /// <param name="propertyName">
        /// Prameter for property name to raise notification.
        /// </param>
        void IHaveOnPropertyChangedMethod.OnPropertyChanged(string propertyName)
        {
            // The explicit interface member forwards to the protected virtual method. Callers
            // holding the object as IHaveOnPropertyChangedMethod therefore reach any override that
            // a derived class supplies.
            this.OnPropertyChanged(propertyName);
        }
        #endregion

        #endregion
    }
}
