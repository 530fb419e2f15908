/*
 * Drives one scenario window. The constructor takes the scenario and project from the opened
 * scenario view model, then loads or adopts the model-and-saver pair, records the requirement
 * identifiers present at load and starts backup auto-saving. SetCurrentView swaps between the
 * summary view and a plugin view. Before any switch, the open plugin is asked to save through its
 * controller, which is the same object as its plugin context, and tool usage is marked open or
 * closed on the model. Plugins call back through RequestClose, RequestCancelClose and the add or
 * replace system requests. LogPluginFormCloseMetrics logs the tool close and stops auto-saving, so
 * it belongs at window close.
 */
namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    using System.Windows;
    using System.Windows.Controls;
    using GaldaLor.Synergy.Common;
    using GaldaLor.Synergy.Core.Aspects;
    using GaldaLor.Synergy.Core.Interfaces;
    using GaldaLor.Synergy.Metrics;
    using GaldaLor.Synergy.Model.Building;
    using GaldaLor.Synergy.Model.Things;
    using GaldaLor.Synergy.MyPortfolio.Model;
    using GaldaLor.Synergy.MyPortfolio.Model.Saver;
    using GaldaLor.Synergy.MyPortfolio.Interface.Properties;
    using GaldaLor.Synergy.MyPortfolio.Interface.View;
    using GaldaLor.Synergy.Plugin;
    using GaldaLor.Synergy.Plugin.Interfaces;
    using System.Windows.Forms;
    using System;
    using System.Collections.ObjectModel;
    using System.Linq;

    /// <summary>
    /// View Model for digesting requirements and passing them to plugins.
    /// </summary>
    [AutoNotifyPropertyChanged]
    public class ScenarioWindowViewModel : IClosePlugins
    {
        private readonly ICollectPlugins pluginCollector;
        private readonly IPluginContextFactory pluginContextFactory;
        private readonly IPersistScenarios persistsScenario;

        /// <summary>
        /// The loaded model with the saver that writes it. LoadScenario sets it, and the save-as
        /// branch of SaveScenario may replace it; the public ModelAndSaver property is assigned
        /// from it only during loading.
        /// </summary>
        private ModelAndSaver modelAndSaver;

        private Project project;
        private ScenarioMetadata scenario;

        /// <summary>
        /// Metadata handed to plugin views. By default it carries only a copy of the scenario name,
        /// not the host's own ScenarioMetadata instance.
        /// </summary>
        private ScenarioMetadata scenarioForPlugin;

        /// <summary>
        /// Created when a plugin view opens; its value is logged when that plugin's close metrics
        /// are written.
        /// </summary>
        private UsageTimer usageTimer;
        /// <summary>
        /// Set together with currentPluginController only after a plugin produced a view; both are
        /// cleared when the summary view is restored.
        /// </summary>
        private IPlugin currentPlugin;
        private IControlPlugins currentPluginController;
        /// <summary>
        /// Set and cleared by the plugin through RequestClose and RequestCancelClose; SaveScenario
        /// reads it to decide whether the save also marks the tool closed.
        /// </summary>
        private bool requestedClosePlugin;

        // AutoSave backup properties
        private AutoSaveBackupFile autoSaveBackupFile;
        /// <summary>
        /// Requirement identifiers as strings, captured when the scenario loads; SaveScenario does
        /// not refresh this collection.
        /// </summary>
        private Collection<string> lastSavedRequirementGUIDs;

        private IPluginContext pluginContext;

        /// <summary>
        /// Raised with the plugin just opened, or with null when the summary view replaces a
        /// plugin.
        /// </summary>
        public event EventHandler<ScenarioViewChangedEventArgs> ScenarioViewChanged;

        /// <summary>
        /// Re-raises the current plugin context's saving state changes, with this view model as
        /// sender.
        /// </summary>
        public event EventHandler<PluginSavingStateEventArgs> PluginSavingStateChanged;

        /// <summary>
        /// Raised with the scenario's GUID when the scenario is saved, so that a PluginOwner passes
        /// the save on to the older plugins subscribed to it.
        /// </summary>
        public event SavePlugin SavePlugin;

        public ScenarioViewModel ScenarioView { get; set; }
        public Project Project { get { return this.project; } set { this.project = value; } }
        public ScenarioMetadata Scenario { get { return this.scenario; } set { this.scenario = value; } }
        public ScenarioMetadata ScenarioForPlugin { get { return this.scenarioForPlugin; } set { this.scenarioForPlugin = value; } }
        /// <summary>
        /// Holds either a SummaryView or the control returned by the current plugin's CreateView.
        /// </summary>
        public System.Windows.Controls.UserControl CurrentView { get; set; }
        public ModelAndSaver ModelAndSaver { get; private set; }
        public Collection<string> LastSavedRequirements { get { return this.lastSavedRequirementGUIDs; } }
        public IPlugin CurrentPlugin { get { return this.currentPlugin; } private set { this.currentPlugin = value; } }
        public IPluginContext CurrentPluginContext { get { return this.pluginContext; } private set { this.pluginContext = value; } }
        public IPersistScenarios PersistsScenario { get { return this.persistsScenario; } }

        /// <summary>
        /// Initializes a new instance of the ScenarioWindowViewModel class.
        /// </summary>
        /// <param name="pluginCollector">Will discover the plugin.</param>
        /// <param name="pluginContextFactory">Will make the plugin context.</param>
        /// <param name="persistsScenario">Obtains a reference to the serialization system.</param>
        /// <param name="scenarioViewModel">The opened scenario, which supplies the requirement IDs.</param>
        /// <param name="saver">Null, to indicate a regular open or new scenario.  Otherwise, 
        /// indicates that this should open the model that came out of serialization.</param>
        public ScenarioWindowViewModel(ICollectPlugins pluginCollector,
            IPluginContextFactory pluginContextFactory,
            IPersistScenarios persistsScenario,
            ScenarioViewModel scenarioViewModel,
            ModelAndSaver saver)
        {
            this.pluginCollector = pluginCollector;
            this.persistsScenario = persistsScenario;
            this.pluginContextFactory = pluginContextFactory;

            this.scenario = scenarioViewModel.Scenario;
            this.scenarioForPlugin = new ScenarioMetadata() { Name = this.scenario.Name };
            // Without a parent view model, the scenario gets a new empty Project, which is later
            // passed to every plugin view.
            if (null != scenarioViewModel.ParentViewModel)
            {
                this.project = scenarioViewModel.ParentViewModel.Project;
            }
            else
            {
                this.project = new Project();
            }

            // Puts the persistence layer out of backup mode before the scenario is loaded.
            this.persistsScenario.IsBackup = false;
            LoadScenario(saver);
            this.requestedClosePlugin = false;
        }

        /// <summary>
        /// Starts the automatic backup saving of the loaded scenario.
        /// </summary>
        private void AutoSaveBackup()
        {
            // A new backup file object is made for each load; LogPluginFormCloseMetrics stops it.
            autoSaveBackupFile = new AutoSaveBackupFile();
            autoSaveBackupFile.StartAutoSave(persistsScenario, modelAndSaver);
        }

        private void LoadScenario(ModelAndSaver saver)
        {
            // A null saver means the model is read from persistence by the scenario's GUID string;
            // otherwise the caller's deserialized model is used as is.
            if (null == saver)
            {
                try
                {
                    // Guid.Parse throws on a malformed GUID string, and both that and any load
                    // failure end in the catch below.
                    this.modelAndSaver = persistsScenario.LoadScenario(System.Guid.Parse(this.Scenario.GUID));
                }
                catch (Exception loadException)
                {
                    System.Windows.MessageBox.Show("The Scenario you are trying to open has some invalid data and cannot be opened." + Environment.NewLine + "Exception Details: " + loadException.Message,
                        "Invalid Scenario",
                        MessageBoxButton.OK,
                        MessageBoxImage.Hand);
                    // After a failed load nothing below runs: no model is assigned, no requirement
                    // list is built and auto-save is not started.
                    return;
                }
            }
            else
            {
                modelAndSaver = saver;
            }

            this.ModelAndSaver = modelAndSaver;
            lastSavedRequirementGUIDs = new Collection<string>();
            // Example: a model with two requirements yields a collection holding their two
            // identifiers as strings, in model order.
            modelAndSaver.Model.Requirements.ToList().ForEach(req => lastSavedRequirementGUIDs.Add(req.Identifier.ToString()));

            // Runs last because the backup is started with the model-and-saver pair assigned
            // above.
            AutoSaveBackup();
        }

        /// <summary>
        /// Closes the current plugin view, if any, and shows the summary view.
        /// </summary>
        public void CreateAndAssignSummaryView()
        {
            CloseCurrentViewAfterSavingIfNecessary();
        }

        /// <summary>
        /// Asks the open plugin to save first. If RequestSave answers that the close should be
        /// aborted, the method returns before anything changes, so the plugin and its view stay
        /// current. Otherwise it warns the plugin, drops the controller, marks the tool closed,
        /// clears the plugin, raises a null view change and shows the summary.
        /// </summary>
        private void CloseCurrentViewAfterSavingIfNecessary()
        {
            if (null != this.currentPlugin)
            {
                if (null != this.currentPluginController)
                {
                    bool oughtAbort = this.currentPluginController.RequestSave();
                    if (oughtAbort)
                    {
                        return;
                    }
                    // The cancellation result is ignored here; only RequestSave's answer above can
                    // stop the switch.
                    this.currentPluginController.WarnClosingAndGetCancellation(true);
                    this.currentPluginController = null;
                }

                // Uses the plugin's Id, matching the MarkOpen call made with the same id in
                // SetCurrentView.
                this.modelAndSaver.Model.ToolUsageInformation.MarkClosed(this.currentPlugin.Id);
                this.currentPlugin = null;

                OnScenarioViewChanged(null);
            }
            // Also reached when no plugin is open, so the summary view is always rebuilt.
            AssignSummaryView();
        }

        private void AssignSummaryView()
        {
            // With no model, as after a failed load, the summary view model receives null.
            if (null != this.modelAndSaver && null != this.modelAndSaver.Model)
            {
                this.CurrentView = CreateSummaryView(this.modelAndSaver.Model);
            }
            else
            {
                this.CurrentView = CreateSummaryView(null);
            }
        }

        /// <summary>
        /// Issues a request to the plugin to issue a warning about closing and any unsaved changes
        /// therein.
        /// </summary>
        /// <returns>True, if the close (of the window) ought ot be aborted.</returns>
        public bool WarnPluginAboutClosingAndGetCancellation()
        {
            // Unlike view switching, the warning passes false here, and RequestSave's abort answer
            // is discarded; only the warning's result decides whether the window close is
            // cancelled.
            if (null != this.currentPlugin && null != this.currentPluginController)
            {
                this.currentPluginController.RequestSave();
                return this.currentPluginController.WarnClosingAndGetCancellation(false);
            }
            // With no plugin open there is nothing to warn about, so the window may close.
            return false;
        }

        /// <summary>
        /// Find and create a view for a plugin.
        /// </summary>
        /// <param name="pluginId">The plugin to search for.</param>
        public void SetCurrentView(string pluginId)
        {
            // Closes any open plugin first, which also shows the summary view; a new plugin's view
            // then replaces it.
            CloseCurrentViewAfterSavingIfNecessary();
            if (null != this.currentPlugin)
            {
                return;
            }
            // A null or empty id means the summary view: the close-and-summary sequence runs again
            // and listeners receive a null plugin.
            if (string.IsNullOrEmpty(pluginId))
            {
                CreateAndAssignSummaryView();
                OnScenarioViewChanged(null);
                return;
            }

            IPlugin plugin = this.pluginCollector[pluginId];
            // A fresh context is made for each opening, bound to this plugin and the loaded model.
            IPluginContext pluginContext = this.pluginContextFactory.MakePluginContext(plugin, this.modelAndSaver.Model);

            this.CurrentView = plugin.CreateView(this.modelAndSaver.Model, pluginContext, this.Project, ScenarioForPlugin);
            // A plugin may return no view. The summary is then shown, and no plugin state, usage
            // marking or metrics are recorded.
            if (null == this.CurrentView)
            {
                CreateAndAssignSummaryView();
                return;
            }

            this.currentPlugin = plugin;
            // The cast requires the context factory to return objects that also implement
            // IControlPlugins; otherwise an InvalidCastException is thrown here, after CurrentView
            // was already assigned.
            this.currentPluginController = (IControlPlugins)pluginContext;
            this.pluginContext = pluginContext;
            this.pluginContext.PluginSavingStateChanged += PluginSavingState_Changed;
            this.modelAndSaver.Model.ToolUsageInformation.MarkOpen(pluginId);

            // Logged only after the plugin is recorded as open, so the close metrics later find
            // both the plugin and its timer.
            LogPluginFormOpenMetrics(plugin);
            OnScenarioViewChanged(plugin);
        }

        private void OnScenarioViewChanged(IPlugin plugin)
        {
            if (null != ScenarioViewChanged)
            {
                ScenarioViewChanged(this, new ScenarioViewChangedEventArgs(plugin));
            }
        }

        /// <summary>
        /// Resets the Metrics Instance when a New Plugin Form is Opened.
        /// </summary>
        /// <param name="plugin">The Plugin to be Opened.</param>
        private void LogPluginFormOpenMetrics(IPlugin plugin)
        {
            // A fresh timer is made for each opening, so the value logged at close comes from the
            // timer created for this plugin.
            this.usageTimer = new UsageTimer();
            // Logs a tool-open event by the user, with the plugin's version, as text, as the
            // value.
            SynergyMetricsLog.Instance.Log(plugin.Id, (int)PredefinedEvent.dotNet_ToolOpen, (int)Actor.User, PluginHelper.GetPluginVersion(plugin).ToString());
        }

        /// <summary>
        /// Log form close metrics if required.
        /// </summary>
        public void LogPluginFormCloseMetrics()
        {
            // Logs only while a plugin is open, using the timer created when that plugin opened.
            if (null != this.currentPlugin)
            {
                string metricsValue = this.usageTimer.GetMetricsValue();
                SynergyMetricsLog.Instance.Log(this.currentPlugin.Id, (int)PredefinedEvent.dotNet_ToolClose, (int)Actor.User, metricsValue);
            }

            // Stops the backup auto-save started at load; this is skipped when loading failed
            // before auto-save began.
            if (null != this.autoSaveBackupFile)
            {
                autoSaveBackupFile.CloseAutoSave();
            }
        }

        private SummaryView CreateSummaryView(ScenarioModel model)
        {
            SummaryView retval = new SummaryView();
            retval.DataContext = new SummaryViewModel(model);

            return retval;
        }

        [System.Obsolete("Try CreateAndAssignSummaryView.")]
        public void OpenScenarioSummaryView()
        {
            CreateAndAssignSummaryView();
        }

        /// <summary>
        /// Request that the plugin saves.
        /// </summary>
        public void RequestPluginSave()
        {
            // Without a plugin controller there is nothing to ask, so the call does nothing.
            if (null != this.currentPluginController)
            {
                this.currentPluginController.RequestSave();
            }
        }

        /// <summary>
        /// Request that the main model is saved.
        /// </summary>
        /// <param name="projectGuid">The identifier for the project.</param>
        /// <param name="scenarioGuid">The identifier for the scenario.</param>
        /// <param name="saveAs">If true, will copy the model to a new instance.</param>
        public void SaveScenario(string projectGuid, string scenarioGuid, bool saveAs)
        {
            // Lets the open plugin write its changes into the model before the model is saved.
            RequestPluginSave();
            if (null != this.SavePlugin)
            {
                this.SavePlugin(scenarioGuid);
            }

            if (null != this.modelAndSaver && null != this.modelAndSaver.Model)
            {
                // Copies the current change count into LastChangeCount; for example, a ChangeCount
                // of 7 sets LastChangeCount to 7.
                this.modelAndSaver.Model.LastChangeCount = this.modelAndSaver.Model.ChangeCount;

                // Every storage system is passed through FixEverything before the model is
                // written.
                var fixer = new FixesCompatibilityProblems();
                this.modelAndSaver.Model.StorageSystems.ToList().ForEach(sys =>
                {
                    fixer.FixEverything(sys);
                });

                if (saveAs)
                {
                    // If this isn't Save As, don't do this!  It will create a new model with a same
                    // identifier that looks like it's not dirty and results in no saving.
                    if (!this.modelAndSaver.Model.Identifier.Equals(new System.Guid(scenarioGuid)))
                    {
                        // Wraps the same model and saver in a new ModelAndSaver; the identifier
                        // change and the save below go through this new pair.
                        this.modelAndSaver = new ModelAndSaver(this.modelAndSaver.Model, this.modelAndSaver.Saver);
                    }
                }

                // The given scenario GUID becomes the model's identifier for both save and
                // save-as; a malformed string makes the Guid constructor throw before anything is
                // written.
                this.modelAndSaver.Model.Identifier = new System.Guid(scenarioGuid);

                if (null != this.currentPlugin)
                {
                    // The save metric value joins the two GUIDs with an underscore; for example,
                    // project P and scenario S give "P_S".
                    SynergyMetricsLog.Instance.Log(this.currentPlugin.Id, (int)PredefinedEvent.dotNet_Save, (int)Actor.User, projectGuid + "_" + scenarioGuid);
                    // Only when the plugin asked to close through RequestClose is its tool usage
                    // marked closed before writing.
                    if (this.requestedClosePlugin)
                    {
                        this.modelAndSaver.Model.ToolUsageInformation.MarkClosed(this.currentPlugin.Id);
                    }
                }

                // Puts the persistence layer out of backup mode so the write below is a regular
                // save.
                this.persistsScenario.IsBackup = false;
                this.modelAndSaver.Saver.Save(this.modelAndSaver.Model.Identifier);
            }
        }

        /// <summary>
        /// Invoked from the plugin to request closing (for a save).
        /// </summary>
        public void RequestClose()
        {
            this.requestedClosePlugin = true;
        }

        /// <summary>
        /// Invoked from the plugin to cancel previous save request.
        /// </summary>
        public void RequestCancelClose()
        {
            this.requestedClosePlugin = false;
        }

        /// <summary>
        /// Process a request to close a plugin and add systems to the host application.
        /// </summary>
        public void RequestCloseAndAddSystems()
        {
            // In this case, we don't call delete even if it's the old-style plugin
            const bool replacing = false;
            // Adds the plugin's systems without deleting the systems already in the scenario.
            RequestAddSystemsAndClosePluginIfAdditionSucceeded(replacing);
        }

        /// <summary>
        /// Process a request to close a plugin and replace systems to the host application.
        /// </summary>
        public void RequestCloseAndReplaceSystems()
        {
            // The user must confirm with OK; Cancel leaves the model and the plugin untouched.
            DialogResult result = System.Windows.Forms.MessageBox.Show("Clicking on Replace Systems will replace any existing storage system(s) in the Scenario with the selected storage system(s).", 
                "Replace System", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning);

            if (result == DialogResult.OK)
            {
                // A plugin whose close buttons include MultipleSystems counts as new-style, and
                // the host deletes nothing for it, leaving replacement to the add request with
                // replacing set to true. For a plugin without that flag, the model is first
                // cleared of everything except requirements and preserved tool state.
                bool isNewStyle = (this.currentPlugin.ToolbarCloseButtons & ToolbarCloseButtons.MultipleSystems) != 0;
                if (!isNewStyle)
                {
                    modelAndSaver.Model.DeleteEverythingExceptRequirementsAndPreservedToolState();
                }

                const bool replacing = true;
                RequestAddSystemsAndClosePluginIfAdditionSucceeded(replacing);
            }
        }

        private void RequestAddSystemsAndClosePluginIfAdditionSucceeded(bool replacing)
        {
            // The controller reports true on failure. A message is then shown and the plugin stays
            // open.
            bool failure = this.currentPluginController.RequestAddSystemsAndGetFailure(replacing);
            if (failure)
            {
                System.Windows.Forms.MessageBox.Show(Resources.PluginUnableToAddMessage, Resources.PluginUnableToAddCaption, MessageBoxButtons.OK);
                return;
            }
            // On success, closing goes through the usual save-then-close path, so the plugin is
            // asked to save again before the summary is shown.
            CreateAndAssignSummaryView();
        }

        /// <summary>
        /// Forwards the original arguments, replacing the sender with this view model.
        /// </summary>
        private void PluginSavingState_Changed(object sender, PluginSavingStateEventArgs args)
        {
            if (null != this.PluginSavingStateChanged)
            {
                this.PluginSavingStateChanged(this, args);
            }
        }
    }
}
