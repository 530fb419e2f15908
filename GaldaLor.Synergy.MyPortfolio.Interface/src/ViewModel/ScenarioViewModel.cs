/*
 * Wraps one ScenarioMetadata object as a bindable tree node: name, summary, selection and
 * expansion read and write straight through to the metadata, while hardware counts and capacity
 * strings live only on the view model. Selection and expansion are kept in step with the parent
 * ProjectViewModel and its sibling scenarios, so expanding a node selects it and collapses the
 * others, and selecting it selects the parent. Menu actions are ComposableCommand objects whose
 * handlers do no work themselves; each broadcasts a ViewModelMessages value through the Mediator
 * singleton for other colleagues to act on.
 */
namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel {
    using GaldaLor.Synergy.Core.ViewModelSupport;
    using GaldaLor.Synergy.MyPortfolio.Model;
    using GaldaLor.Synergy.MyPortfolio.Interface.Utility;
    using GaldaLor.Synergy.Plugin;
    using GaldaLor.Synergy.Core.Aspects;
    using GaldaLor.Synergy.Core.Interfaces;
    using PostSharp.Aspects.Advices;
    using System.ComponentModel;
    using System.Linq;
    using GaldaLor.Synergy.Plugin.Interfaces;

    public class ScenarioViewModel : IHaveOnPropertyChangedMethod, INotifyPropertyChanged {
        /// <summary>
        /// Readonly, so each view model stays bound to one scenario for its lifetime, and the
        /// metadata-backed properties read it without a null check.
        /// </summary>
        private readonly ScenarioMetadata scenario;
        [AutoNotifyPropertyChanged]
        public ProjectViewModel ParentViewModel { get; set; }
        [AutoNotifyPropertyChanged]
        public ICollectPlugins PluginGroups { get; set; }
        [AutoNotifyPropertyChanged]
        public bool IsOpenScenarioMenuVisible { get; set; }

        /// <summary>
        /// parent may be null; Project and the IsSelected setter check for that, but
        /// CollapseScenarios and OpenScenarioWindow require a non-null parent.
        /// </summary>
        public ScenarioViewModel(ScenarioMetadata scenario, ProjectViewModel parent, ICollectPlugins pluginCollector) {
            this.scenario = scenario;
            this.ParentViewModel = parent;
            this.PluginGroups = pluginCollector;
            this.IsOpenScenarioMenuVisible = false;

            this.DeleteCommand = new ComposableCommand(this.DeleteScenarioButtonPressed);
            this.EditCommand = new ComposableCommand(this.EditScenarioButtonPressed);
            this.OpenScenarioWindowCommand = new ComposableCommand(this.OpenScenarioWindowButtonPressed);
            this.OpenScenarioWindowWithPluginCommand = new ComposableCommand(this.OpenScenarioWindowWithPluginButtonPressed);
            this.LoadScenario = new ComposableCommand(this.LoadScenarioButtonPressed);
            this.DuplicateScenario = new ComposableCommand(this.DuplicateScenarioButtonPressed);
        }

        public ScenarioMetadata Scenario {
            get { return this.scenario; }
        }

        /// <summary>
        /// Returns null rather than throwing when the node has no parent.
        /// </summary>
        public Project Project {
            get {
                if (this.ParentViewModel == null) {
                    return null;
                }
                return this.ParentViewModel.Project;
            }
        }

        public string GUID {
            get { return this.scenario.GUID; }
        }

        /// <summary>
        /// Writes go straight into the metadata; the view model keeps no copy of the name or
        /// summary.
        /// </summary>
        [AutoNotifyPropertyChanged]
        public string Name {
            get { return this.scenario.Name; }
            set { this.scenario.Name = value; }
        }

        [AutoNotifyPropertyChanged]
        public string Summary {
            get { return this.scenario.Summary; }
            set { this.scenario.Summary = value; }
        }

        /// <summary>
        /// The hardware counts and capacity figures are not taken from the metadata; they are held
        /// only on this object, and the capacity values are kept as preformatted strings.
        /// </summary>
        [AutoNotifyPropertyChanged]
        public int ControllerCounts { get; set; }
        [AutoNotifyPropertyChanged]
        public int DS14Counts { get; set; }
        [AutoNotifyPropertyChanged]
        public int DS4243Counts { get; set; }
        [AutoNotifyPropertyChanged]
        public int DS2246Counts { get; set; }
        [AutoNotifyPropertyChanged]
        public int FCDisksCounts { get; set; }
        [AutoNotifyPropertyChanged]
        public int SASDisksCount { get; set; }
        [AutoNotifyPropertyChanged]
        public int SATADisksCount { get; set; }
        [AutoNotifyPropertyChanged]
        public int SSDDisksCount { get; set; }
        [AutoNotifyPropertyChanged]
        public int TotalDisks { get; set; }
        [AutoNotifyPropertyChanged]
        public int TotalPortCounts { get; set; }
        [AutoNotifyPropertyChanged]
        public string MarketingRawCapacity { get; set; }
        [AutoNotifyPropertyChanged]
        public string RaidPlusSpares { get; set; }
        [AutoNotifyPropertyChanged]
        public string FixedReserves { get; set; }
        [AutoNotifyPropertyChanged]
        public string NetUsables { get; set; }

        [AutoNotifyPropertyChanged]
        public bool IsSelected {
            get { return this.scenario.IsSelected; }
            // The check against an unchanged value is what stops the mutual recursion between this
            // setter, the IsExpanded setter and the self-assignment further down.
            set {
                if (this.scenario.IsSelected != value) {
                    // When the parent's selection differs from the requested value, the parent is
                    // asked DoesExistUnsavedProjects; only a false answer selects the parent and
                    // then this scenario, and that second call reaches the else branch once the
                    // parent reports itself selected.
                    if (this.ParentViewModel != null && this.ParentViewModel.IsSelected != value) {
                        // A set IsClicked on the parent skips the unsaved-project check, and it is
                        // cleared below on either path.
                        if (!this.ParentViewModel.IsClicked) {
                            bool flag = this.ParentViewModel.DoesExistUnsavedProjects(!value);
                            if (!flag) {
                                this.ParentViewModel.IsSelected = true;
                                this.IsSelected = true;
                            }
                        }
                        // Deselecting while the parent stays selected only clears the metadata
                        // flag, without the expansion or mediator work of the else branch.
                        if (this.ParentViewModel.IsSelected && !value) {
                            this.scenario.IsSelected = value;
                        }
                        this.ParentViewModel.IsClicked = false;
                    } else {
                        if (this.ParentViewModel != null) {
                            // Selecting expands the node first, and IsExpanded in turn collapses
                            // the sibling scenarios, so at most one of them stays expanded.
                            if (value) {
                                this.IsExpanded = true;
                                this.ParentViewModel.IsSelected = true;
                            }
                        }
                        this.scenario.IsSelected = value;

                        bool isStatically = false;
                        if (this.ParentViewModel != null) {
                            // Example: if this scenario was just deselected and no sibling is
                            // selected, scenario is null, SelectedScenarioView becomes null and
                            // the message carries false; otherwise it carries true and the first
                            // selected sibling becomes SelectedScenarioView.
                            var scenario = this.ParentViewModel.Scenarios.Where(s => s.IsSelected).FirstOrDefault();
                            isStatically = scenario != null ? scenario.IsSelected : false;
                            this.ParentViewModel.SelectedScenarioView = scenario;
                        }

                        Mediator.Instance.NotifyColleagues(ViewModelMessages.ScenarioSelected, isStatically);
                    }
                }
            }
        }

        [AutoNotifyPropertyChanged]
        public bool IsExpanded {
            get { return this.scenario.IsExpanded; }
            set {
                if (this.scenario.IsExpanded != value) {
                    this.scenario.IsExpanded = value;
                    // Only expanding triggers selection; collapsing, as CollapseScenarios does to
                    // siblings, leaves their selection untouched.
                    if (this.IsExpanded) {
                        this.IsSelected = true;
                        this.CollapseScenarios();
                    }
                }
            }
        }

        private void CollapseScenarios() {
            // Siblings are matched by GUID rather than by reference, so any sibling sharing this
            // GUID stays expanded; ToList is needed because ForEach is a List method.
            this.ParentViewModel.Scenarios.Where(svm => !svm.Scenario.GUID.Equals(this.Scenario.GUID)).ToList()
                .ForEach(svm => svm.IsExpanded = false);
        }

        #region Actions Connected to Menu Options
        /// <summary>
        /// DeleteCommand alone has a private setter; the other commands can be replaced from
        /// outside.
        /// </summary>
        [AutoNotifyPropertyChanged]
        public ComposableCommand DeleteCommand { get; private set; }
        [AutoNotifyPropertyChanged]
        public ComposableCommand EditCommand { get; set; }
        [AutoNotifyPropertyChanged]
        public ComposableCommand OpenScenarioWindowCommand { get; set; }
        [AutoNotifyPropertyChanged]
        public ComposableCommand OpenScenarioWindowWithPluginCommand { get; set; }
        [AutoNotifyPropertyChanged]
        public ComposableCommand LoadScenario { get; set; }
        [AutoNotifyPropertyChanged]
        public ComposableCommand DuplicateScenario { get; set; }

        public void DeleteScenarioButtonPressed() {
            Mediator.Instance.NotifyColleagues(ViewModelMessages.ScenarioDeleted, this);
        }

        public void EditScenarioButtonPressed() {
            Mediator.Instance.NotifyColleagues(ViewModelMessages.OpenEditScenarioDialogBox, this);
        }

        public void OpenScenarioWindowButtonPressed() {
            this.OpenScenarioWindow(null);
        }

        public void OpenScenarioWindowWithPluginButtonPressed(object pluginId) {
            // The command parameter is turned into a string key for the plugin collection, so a
            // null parameter throws at ToString.
            var plugin = this.PluginGroups[pluginId.ToString()];
            this.OpenScenarioWindow(plugin);
        }

        /// <summary>
        /// Load and Duplicate send null as the payload, unlike Delete and Edit, which send this
        /// view model, so receivers must find the scenario some other way.
        /// </summary>
        public void LoadScenarioButtonPressed() {
            Mediator.Instance.NotifyColleagues(ViewModelMessages.LoadScenario, null);
        }

        public void DuplicateScenarioButtonPressed() {
            Mediator.Instance.NotifyColleagues(ViewModelMessages.DuplicateScenario, null);
        }

        private void OpenScenarioWindow(IPlugin plugin) {
            // Selecting the parent before the scenario makes the IsSelected setter take its else
            // branch, so opening a window never goes through the unsaved-project check; a null
            // plugin means opening without a tool.
            this.IsOpenScenarioMenuVisible = false;
            this.ParentViewModel.IsSelected = true;
            this.IsSelected = true;
            Mediator.Instance.NotifyColleagues(ViewModelMessages.OpenScenarioWindowWithPluginView, plugin);
        }
        #endregion
        public event PropertyChangedEventHandler PropertyChanged;
        /// <summary>
        /// Raises PropertyChanged with this object as the sender and does nothing when no handler
        /// is attached.
        /// </summary>
        public virtual void OnPropertyChanged(string propertyName) {
            if (this.PropertyChanged != null) {
                this.PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
            }
        }
    }
}
