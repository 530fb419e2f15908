/*
 * Keeps one ribbon window per portfolio scenario and runs each window's close sequence. Show finds
 * the scenario's view model among the loaded projects, or builds one with no parent. It then
 * reuses any open window whose Tag ribbon view model holds the same scenario, or builds, binds and
 * shows a new window and adds it to windowsList. Every window's Closing event runs Window_Closing:
 * the plug-in and then the user may cancel, after which the scenario's project is persisted or its
 * backup files deleted, and the window is unhooked and removed. windowsList and CloseMainWindow
 * together decide when the application shuts down.
 */
#region Using

using System;
using System.Collections.Generic;
using System.ComponentModel.Composition;
using System.IO;
using System.Linq;
using System.Windows;
using System.Windows.Media;

using GaldaLor.Synergy.Plugin;
using GaldaLor.Synergy.Plugin.Interfaces;
using GaldaLor.Synergy.MyPortfolio.Interface.View;
using GaldaLor.Synergy.MyPortfolio.Interface.ViewModel;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.MyPortfolio.Model.Saver;

using Telerik.Windows.Controls;

#endregion

namespace GaldaLor.Synergy.MyPortfolio.Interface.Utility
{
    /// <summary>
    /// Factory class which manages scenario windows
    /// </summary>
    [Export(typeof(IManageScenarioWindows))]
    public class ScenarioWindowFactory : IManageScenarioWindows
    {
        #region Member Variables

        /// <summary>
        /// Passed to every scenario and window view model, and indexed by plug-in id in
        /// CreateWindowTitle to read the plug-in's display name.
        /// </summary>
        private readonly ICollectPlugins pluginCollector;

        /// <summary>
        /// Handed unchanged to each ScenarioWindowViewModel built in GetScenarioWindowViewModel.
        /// </summary>
        private readonly IPersistScenarios persistScenarios;

        /// <summary>
        /// Handed unchanged to each ScenarioWindowViewModel built in GetScenarioWindowViewModel.
        /// </summary>
        private readonly IPluginContextFactory pluginContextFactory;

        /// <summary>
        /// Holds the plug-in id of the most recently created window and is read only by
        /// CreateWindowTitle, so it is shared by every window this factory builds.
        /// </summary>
        private string pluginId;

        #endregion

        #region Proeprties

        /// <summary>
        /// Gets the windows list.
        /// </summary>
        /// <value>
        /// The windows list.
        /// </value>
        public List<RadRibbonWindow> WindowsList { get { return windowsList; } }

        /// <summary>
        /// Gets or sets a value indicating whether the main app window should be closed.
        /// </summary>
        /// <value>
        ///   <c>true</c> if this the main app window; otherwise, <c>false</c>.
        /// </value>
        public bool CloseMainWindow { get; set; }

        /// <summary>
        /// Gets or sets the model and saver.
        /// </summary>
        /// <value>
        /// The model and saver.
        /// </value>
        public ModelAndSaver ModelAndSaver { get; set; }

        /// <summary>
        /// The windows list
        /// </summary>
        private readonly List<RadRibbonWindow> windowsList;

        #endregion

        #region Constructor

        /// <summary>
        /// MEF supplies the three imported services when it composes the exported
        /// IManageScenarioWindows part.
        /// </summary>
        [ImportingConstructor]
        public ScenarioWindowFactory(ICollectPlugins pluginCollector, IPersistScenarios persistScenarios, IPluginContextFactory pluginContextFactory)
        {
            this.pluginCollector = pluginCollector;
            this.persistScenarios = persistScenarios;
            this.pluginContextFactory = pluginContextFactory;
            // Starts empty; a window is added only after it is created and shown, and removed in
            // Window_Closing.
            this.windowsList = new List<RadRibbonWindow>();
        }

        #endregion

        #region Public Interface

        /// <summary>
        /// A factory method which creates and shows a new scenario window
        /// </summary>
        /// <param name="scenario">
        ///     Data to show in this scenario.
        /// </param>
        /// <param name="pluginId">The ID of the plugin this window will be based on. If empty, the default layout ribbon will be used.</param>
        /// <param name="projectsListViewModel">DataHasBeenSaved</param>
        public void Show(ScenarioMetadata scenario, string pluginId, ProjectsListViewModel projectsListViewModel)
        {
            // Resolves the view model first, because the open-window search compares its Scenario
            // with each window's Tag.
            var scenarioViewModel = this.GetScenarioViewModel(scenario, projectsListViewModel);
            // A scenario already shown in a window is reactivated rather than opened a second
            // time.
            if(!this.FindAndActivateScenarioWindow(scenarioViewModel, projectsListViewModel, pluginId))
            {
                // Create a new scenario window
                // when no windows were active with that Scenario (while testing it's only the main window)
                RadRibbonWindow pluginWindow = CreateScenarioWindow(scenarioViewModel, pluginId, projectsListViewModel);
                // CreateScenarioWindow returns null when the window view model has no
                // ModelAndSaver, and then nothing is added to the list.
                if(pluginWindow != null)
                {                    
                    this.windowsList.Add(pluginWindow);
                }
            }
        }

        /// <summary>
        /// Checks if there are open windows.
        /// </summary>
        /// <returns></returns>
        public bool HasOpenScenarioWindows()
        {
            // Counts only windows added by Show and not yet removed by Window_Closing.
            return this.windowsList.Count > 0;
        }

        #endregion

        #region Private Scenario View methods

        /// <summary>
        /// Gets the scenario view model for a given scenario.
        /// If the project was null, a dummy project view will be created instead (project not loaded).
        /// </summary>
        /// <param name="scenario">The scenario.</param>
        /// <param name="projectsListViewModel">The projects list view model.</param>
        /// <returns></returns>
        private ScenarioViewModel GetScenarioViewModel(ScenarioMetadata scenario, ProjectsListViewModel projectsListViewModel)
        {
            // Picks the first project whose scenario list contains an entry with the same GUID as
            // the requested scenario.
            var project = projectsListViewModel.Projects.Where(p => p.Scenarios.FirstOrDefault(s => s.GUID == scenario.GUID) != null).FirstOrDefault();
            if (project == null)
            {
                // No loaded project holds this GUID, so a view model without a parent project is
                // built; CreateWindowTitle then leaves out the project name.
                return CreateDummyScenarioViewModel(scenario);
            }
            else
            {
                // Returns the project's own view model instance, so the window edits the same
                // object the project list persists.
                return project.Scenarios.Where(s => s.GUID == scenario.GUID).FirstOrDefault();
            }
        }

        /// <summary>
        /// Creates the dummy scenario view model.
        /// </summary>
        /// <param name="scenario">The scenario.</param>
        /// <returns></returns>
        private ScenarioViewModel CreateDummyScenarioViewModel(ScenarioMetadata scenario)
        {
            // Passes null as the second argument; this is the only path that yields a scenario
            // view model whose ParentViewModel may be null.
            return new ScenarioViewModel(scenario, null, this.pluginCollector);
        }

        #endregion

        #region Private methods

        /// <summary>
        /// Creates the scenario window.
        /// </summary>
        /// <param name="scenarioViewModel">The scenario view model.</param>
        /// <param name="pluginId">The plugin id.</param>
        /// <param name="projectsListViewModel">The projects list view model.</param>
        /// <returns></returns>
        private RadRibbonWindow CreateScenarioWindow(ScenarioViewModel scenarioViewModel, string pluginId,
                                                     ProjectsListViewModel projectsListViewModel)
        {
            // The view is created before the check below, so it is discarded when no window is
            // built.
            ScenarioWindowView scenarioWindowView = new ScenarioWindowView();

            // Builds the view model with this factory's current ModelAndSaver, which must already
            // be set before Show is called.
            ScenarioWindowViewModel scenarioWindowViewModel = this.GetScenarioWindowViewModel(scenarioViewModel);
            
            // Without a ModelAndSaver no window is made and null is returned to Show.
            if (scenarioWindowViewModel.ModelAndSaver != null)
            {
                scenarioWindowView.DataContext = scenarioWindowViewModel;

                // The ribbon view model later becomes the window's Tag, which every lookup and
                // Window_Closing read.
                ScenarioRibbonBarViewModel ribbonBarViewModel = GetScenarioRibbonBarViewModel(scenarioViewModel, pluginId,
                                                                                              scenarioWindowViewModel);
                //Store DataHasBeenSaved for every child window
                ribbonBarViewModel.ProjectsListViewModel = projectsListViewModel;

                // The ribbon bar gets its own DataContext, separate from the window view model
                // bound to the view.
                scenarioWindowView.ScenarioRibbonBar.DataContext = ribbonBarViewModel;

                // Must be set before CreateRibbonBarWindow, because that method builds the title
                // from this field.
                this.pluginId = pluginId;

                // Loaded only to read the window icon.
                ResourceDictionary resources = CreateResourceDictionary();

                // Create and show the new plugin window
                RadRibbonWindow pluginWindow = this.CreateRibbonBarWindow(scenarioWindowView, ribbonBarViewModel, resources, scenarioViewModel);

                // Selects the plug-in's view in the new window; an empty id is passed through as
                // is.
                scenarioWindowViewModel.SetCurrentView(pluginId);

                // Show before Activate so the new window is visible when it takes focus.
                pluginWindow.Show();
                pluginWindow.Activate();

                return pluginWindow;
            }

            return null;
        }

        /// <summary>
        /// Finds the open window whose Tag ribbon view model holds the same scenario as the
        /// argument and replaces its title.
        /// </summary>
        public void SetWindowTitle(string title, ScenarioViewModel scenarioViewModel)
        {
            RadRibbonWindow window = this.windowsList.Where((w) => { return scenarioViewModel.Scenario.Equals((w.Tag as ScenarioRibbonBarViewModel).ParentViewModel.Scenario); }).FirstOrDefault();
            window.Title = title;
        }

        /// <summary>
        /// Creates the window title.
        /// </summary>
        /// <param name="scenarioViewModel">The scenario view model.</param>
        /// <returns></returns>
        private string CreateWindowTitle(ScenarioViewModel scenarioViewModel)
        {
            // Builds "scenario - project - plug-in - " plus the fixed suffix; for scenario "A" in
            // project "P" with plug-in named "X" that gives "A - P - X - ", and a parentless
            // scenario with an empty plug-in id gives just "A - " plus the suffix.
            return scenarioViewModel.Scenario.Name + " - " + (scenarioViewModel.ParentViewModel != null ? (scenarioViewModel.ParentViewModel.Name + " - ") : string.Empty) + 
                   (!string.IsNullOrEmpty(this.pluginId) ? this.pluginCollector[this.pluginId.ToString()].Name + " - " : string.Empty) + "GaldaLor Synergy 3";
        }

        /// <summary>
        /// Creates the resource dictionary.
        /// </summary>
        /// <returns></returns>
        private static ResourceDictionary CreateResourceDictionary()
        {
            // Relative pack URI into the CommonResources assembly; the dictionary is only read for
            // the icon key below.
            return new ResourceDictionary
                       {
                           Source =
                               new Uri("/CommonResources;component/MainWindowResources.xaml",
                                       UriKind.Relative)
                       };
        }

        /// <summary>
        /// Create a Ribbon Bar Windows with the specified pluginView
        /// </summary>
        /// <param name="scenarioWindowView">The sceneario window view.</param>
        /// <param name="scenarioRibbonBarViewModel">The scenario ribbon bar view model.</param>
        /// <param name="resources"></param>
        /// <param name="scenarioViewModel">The scenario view model.</param>
        /// <returns></returns>
        private RadRibbonWindow CreateRibbonBarWindow(ScenarioWindowView scenarioWindowView, ScenarioRibbonBarViewModel scenarioRibbonBarViewModel, ResourceDictionary resources, ScenarioViewModel scenarioViewModel)
        {
            // The window owns the view, the ribbon view model in Tag and the closing hook; all
            // later lookups go through this object.
            RadRibbonWindow window = new RadRibbonWindow();

            // Set Applications.DataContext on the Window.Tag - used by a lot of methods
            window.Tag = scenarioRibbonBarViewModel;

            // Handle closing of the window
            window.Closing += this.Window_Closing;

            // Embed the provided pluginView into the new window
            window.Content = scenarioWindowView;

            window.WindowState = WindowState.Normal; //Tested on machine with single monitor tested open->close->open. Always opens in Maximized state by default.
            // Size is two thirds of the work area; on a 1920 by 1040 work area this gives 1267.2
            // by 686.4.
            window.Width = SystemParameters.WorkArea.Width * 0.66;
            window.Height = SystemParameters.WorkArea.Height * 0.66;
            // Offset is 17 percent of the work area plus 50; on 1920 by 1040 the window starts at
            // 376.4, 226.8.
            window.Left = SystemParameters.WorkArea.Width * 0.17 + 50;
            window.Top = SystemParameters.WorkArea.Height * 0.17 + 50;
            // The icon comes from the loaded dictionary; a missing key leaves Icon null through
            // the as cast.
            window.Icon = resources["MyPortfolioMainWindowIcon"] as ImageSource;
            window.IconVisibility = Visibility.Collapsed;
            // Relies on the pluginId field having been set just before by CreateScenarioWindow.
            window.Title = CreateWindowTitle(scenarioViewModel);
            return window;
        }

        /// <summary>
        /// Gets the scenario ribbon bar view model.
        /// </summary>
        /// <param name="scenarioViewModel">The scenario view model.</param>
        /// <param name="pluginId">The plugin id.</param>
        /// <returns></returns>
        private ScenarioRibbonBarViewModel GetScenarioRibbonBarViewModel(ScenarioViewModel scenarioViewModel,
                                                                         string pluginId, ScenarioWindowViewModel scenarioWindowViewModel)
        {
            // Passes this factory so the ribbon can reach window management, and passes the window
            // view model for two parameters.
            return new ScenarioRibbonBarViewModel(scenarioViewModel, this.pluginCollector, this, scenarioWindowViewModel, scenarioWindowViewModel);
        }

        /// <summary>
        /// Builds a fresh window view model on each call, both for new windows and for reactivated
        /// ones.
        /// </summary>
        private ScenarioWindowViewModel GetScenarioWindowViewModel(ScenarioViewModel scenarioViewModel)
        {
            //Create the Application ViewModel.        
            ScenarioWindowViewModel viewModel = new ScenarioWindowViewModel(this.pluginCollector, this.pluginContextFactory, this.persistScenarios, scenarioViewModel, this.ModelAndSaver);
            // Sets ScenarioView to the same scenario view model that was passed to the
            // constructor.
            viewModel.ScenarioView = scenarioViewModel;
            return viewModel;
        }

        /// <summary>
        /// Finds a scenario window from the provided ScenarioViewModel and activates it.
        /// </summary>
        /// <param name="scenarioViewModel">The scenario view model.</param>
        /// <param name="projectsListViewModel">DataHasBeenSaved.</param>
        /// <param name="pluginId">The plugin id.</param>
        /// <returns>If true, a scenario with the provided ScenarioViewModel was found. If false, no scenario was found.</returns>
        private bool FindAndActivateScenarioWindow(ScenarioViewModel scenarioViewModel, ProjectsListViewModel projectsListViewModel, string pluginId)
        {
            // Both queries use the same Tag-based match; the first decides whether a window exists
            // and the second fetches it.
            bool windowFound = this.windowsList.Where((w) => { return scenarioViewModel.Scenario.Equals((w.Tag as ScenarioRibbonBarViewModel).ParentViewModel.Scenario); }).Count() > 0;

            RadRibbonWindow scenarioWindow = this.windowsList.Where((w) => { return scenarioViewModel.Scenario.Equals((w.Tag as ScenarioRibbonBarViewModel).ParentViewModel.Scenario); }).FirstOrDefault();

            if (windowFound)
            {
                // Runs only when a match exists, so scenarioWindow is not null here.
                ActivateScenarioWindow(scenarioWindow, scenarioViewModel, projectsListViewModel, pluginId);
            }

            return windowFound;
        }

        /// <summary>
        /// Scenario views / windows can be recreated when reopened after closed.
        /// Activates the provided window and sets the correct DataContext, to make sure the data is refreshed.
        /// </summary>
        /// <param name="scenarioWindow">The scenario window that must be activated / opened.</param>
        /// <param name="scenarioViewModel">The scenario view model.</param>
        /// <param name="projectsListViewModel">DataHasBeenSaved.</param>
        /// <param name="pluginId">The plugin id.</param>
        private void ActivateScenarioWindow(RadRibbonWindow scenarioWindow, ScenarioViewModel scenarioViewModel, ProjectsListViewModel projectsListViewModel, string pluginId)
        {
            // A new window view model is built even when the window keeps its current bindings
            // below.
            ScenarioWindowViewModel scenarioWindowViewModel = this.GetScenarioWindowViewModel(scenarioViewModel);

            /* If pluginId was empty, a new window is not being created and thus it does
             * not make sense to reset the portfolio/scenario window, correct plugin GUI 
             * has already been loaded. This is the case when closing plugin window and 
             * reopening it with the portfolio.*/
            if (!string.IsNullOrEmpty(pluginId))
            {
                // Replaces both DataContexts on the existing view so the reopened window shows
                // fresh data; Window.Tag is not replaced, so closing still uses the ribbon view
                // model set at creation.
                ScenarioWindowView scenarioWindowView = (ScenarioWindowView)scenarioWindow.Content;
                scenarioWindowView.DataContext = scenarioWindowViewModel;

                ScenarioRibbonBarViewModel ribbonBarViewModel = GetScenarioRibbonBarViewModel(scenarioViewModel, pluginId,
                                                                                              scenarioWindowViewModel);
                ribbonBarViewModel.ProjectsListViewModel = projectsListViewModel;
                scenarioWindowView.ScenarioRibbonBar.DataContext = ribbonBarViewModel;
            }

            // Runs for empty ids too, so the view is always selected before showing.
            scenarioWindowViewModel.SetCurrentView(pluginId);

            // Show makes a hidden window visible again, and Activate brings it to the front.
            scenarioWindow.Show();
            scenarioWindow.Activate();
        }

        /// <summary>
        /// Closes the matching Scenario.
        /// </summary>
        /// <param name="scenario">The scenario.</param>
        /// <param name="projectsListViewModel">DataHasBeenSaved.</param>
        public void Close(ScenarioMetadata scenario, ProjectsListViewModel projectsListViewModel)
        {
            // Uses the same lookup as Show, so a scenario outside any loaded project is matched by
            // its dummy view model's Scenario.
            var scenarioViewModel = this.GetScenarioViewModel(scenario, projectsListViewModel);
            RadRibbonWindow scenarioWindow = this.windowsList.Where((w) => { return scenarioViewModel.Scenario.Equals((w.Tag as ScenarioRibbonBarViewModel).ParentViewModel.Scenario); }).FirstOrDefault();
            
            if (scenarioWindow != null)
            {
                // Close raises Closing, so the full Window_Closing sequence runs and may cancel;
                // the window is not removed here.
                scenarioWindow.Close();
            }
        }

        /// <summary>
        /// Actions that must be taken when a plugin window is closed.
        /// </summary>
        /// <param name="sender">The sender.</param>
        /// <param name="e">The <see cref="System.ComponentModel.CancelEventArgs"/> instance containing the event data.</param>
        private void Window_Closing(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // The handler is only attached to RadRibbonWindow instances, so the cast matches every
            // sender it receives.
            var window = (RadRibbonWindow)sender;
            if (window == null)
            {
                return;
            }

            // Any failure in the close sequence ends in the catch block below.
            try
            {
                // Tag was set to the ribbon view model when the window was built.
                var ribbonViewModel = window.Tag as ScenarioRibbonBarViewModel;

                // Warn plugin about the closing of the window, 
                // if the plugin should cancel the process the process should be aborted
                if (ribbonViewModel.ParentViewModel.WarnPluginAboutClosingAndGetCancellation())
                {
                    // Cleared on cancel so a pending application shutdown is also abandoned.
                    this.CloseMainWindow = false;
                    e.Cancel = true;
                    return;
                }

                // Warn plugin about the closing of the window, 
                // plugin should not react on the request, 
                // but actions can be taken (e.g. closing windows opened from this scenario)
                ribbonViewModel.ParentViewModel.RequestClose();

                // Warn scenario window about the closing of the window, 
                // obviously the user has the ability to cancel the closing of the window
                if (WarnScenarioWindowAboutClosingAndGetCancellation(window))
                {
                    // Clearing this stops an application-wide shutdown from going ahead while this
                    // window remains open.
                    this.CloseMainWindow = false;

                    // Warn plugin about the closing of the window, 
                    // plugin should not react on the request, 
                    // but actions can be taken (e.g. closing windows opened from this scenario)
                    ribbonViewModel.ParentViewModel.RequestCancelClose();
                    // Set after RequestCancelClose so the plug-in is told of the cancel before the
                    // window stays open.
                    e.Cancel = true;
                }
                else
                {
                    //Check if this Scenario was loaded from a Project
                    var loadedProject = ribbonViewModel.ProjectsListViewModel.Projects.Where(project => project.Scenarios.FirstOrDefault(scenario=> scenario.GUID == ribbonViewModel.ParentViewModel.Scenario.GUID) != null).FirstOrDefault();

                    // The scenario belongs to a loaded project, so its files are kept and the
                    // whole project list is written.
                    if (loadedProject != null)
                    {
                        //Only update, do not save scenario because this can be ephimeral if the user chooses this behavior.
                        ribbonViewModel.ParentViewModel.Scenario.LastUpdatedDate = DateTime.Now;

                        //Update all the portfolio files to refresh modifications.
                        ribbonViewModel.ProjectsListViewModel.PersistAll();                       
                    }
                    else
                    {
                        //Nothing from this Scenario was saved, it was just a temporal usage, so delete any backup files.
                        IEnumerable<string> scenarioFilesToDelete = ribbonViewModel.ProjectsListViewModel.Storage.GetFileNames(true).Where(fileName => fileName.Contains(ribbonViewModel.ParentViewModel.Scenario.GUID));
                        // ToList runs the file-name query once before deleting; every file whose
                        // name contains the scenario GUID is removed.
                        scenarioFilesToDelete.ToList().ForEach((backupFile) => { File.Delete(backupFile); });
                    }

                    // Logged only on a completed close, after saving or deleting files.
                    ribbonViewModel.LogMetricsOnClosePluginWindow();

                    // Remove handler for close of window
                    window.Closing -= this.Window_Closing;

                    //Remove the Scenario Window since the plugin is finishing (closing).
                    this.windowsList.Remove(window);

                    // Shut down application if no other windows are opened
                    if (this.windowsList.Count == 0 && this.CloseMainWindow)
                    {
                        // Runs only when the last window has closed and CloseMainWindow is still
                        // true; any cancel above has already set it false.
                        Application.Current.Shutdown();
                    }
                }
            }
            catch (Exception)
            {
                //Error in writing to a file, etc... Treat it like its the same closing, but dont save.
                //Remove the window from the list of open windows
                window.Closing -= this.Window_Closing;
                this.windowsList.Remove((RadRibbonWindow)sender);

                // Shut down application if no other windows are opened
                if (this.windowsList.Count == 0 && this.CloseMainWindow)
                {
                    Application.Current.Shutdown();
                }
            }
        }

        /// <summary>
        /// Warns the scenario window about closing and gets cancellation.
        /// </summary>
        /// <param name="window">The window.</param>
        /// <returns></returns>
        private static bool WarnScenarioWindowAboutClosingAndGetCancellation(RadRibbonWindow window)
        {
            // Reads the same Tag ribbon view model as Window_Closing.
            var ribbonViewModel = window.Tag as ScenarioRibbonBarViewModel;
            // The ribbon view model asks the user to save and saves if asked; true means the user
            // cancelled.
            return ribbonViewModel.AskForSaveAndPerformSaveAndGetCancellation(window);
        }

        /// <summary>
        /// Closes all scenario windows.
        /// </summary>
        public void CloseAll()
        {
            // Exceptions from any window's close are swallowed, so the windows after a failing one
            // are not closed.
            try
            {
                if (this.windowsList.Count > 0)
                {
                    // Works on a copy because each Close runs Window_Closing, which removes that
                    // window from windowsList during the loop.
                    var clone = new List<RadRibbonWindow>(this.windowsList);
                    foreach (var window in clone)
                    {
                        // A window whose close is cancelled stays in windowsList.
                        window.Close();
                    }
                }
            }
            catch (Exception)
            {
            }
        }

        #endregion
    }
}
