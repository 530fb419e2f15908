/*
 * Drives the project summary panel from mediator messages instead of direct calls. A
 * ShowProjectDetail message carrying a ProjectViewModel makes it the selected project, exposes its
 * scenarios and shows the panel. A later ScenarioSelected message loads the selected scenario's
 * saved model through the persistence service, builds a ScenarioSummaryViewModel from it and
 * copies its totals onto that scenario's list entry. A double-click on the scenario list only
 * broadcasts a LoadScenario message, and the panel starts hidden.
 */
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.MyPortfolio.Interface.Utility;
using GaldaLor.Synergy.MyPortfolio.Model.Saver;
using System;
using System.Collections.ObjectModel;
using System.Windows;

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    /// <summary>
    /// This class allows for the Details about a Project to be displayed.
    /// </summary>
    [AutoNotifyPropertyChanged]
    public class ProjectSummaryViewModel
    {
        #region --- private fields ---
        
        /// <summary>
        /// Set once in the constructor and used only to load a scenario's saved data by its GUID.
        /// </summary>
        private readonly IPersistScenarios persistScenarios;

        #endregion

        #region --- public fields and properties ---
        /// <summary>
        /// Visibility used to show/hide the Project Summary Details
        /// </summary>
        public Visibility IsProjectSummaryVisible
        {
            get;
            private set;
        }

        /// <summary>
        /// Gets/ Sets the SelectedProjectView of Project Summary.
        /// </summary>
        public ProjectViewModel SelectedProjectView
        {
            get;
            set;
        }

        /// <summary>
        /// Gets/ Sets the Scenario Summary.
        /// </summary>
        public ScenarioSummaryViewModel ScenarioSummary
        {
            get;
            set;
        }

        /// <summary>
        /// Gets/ Sets the ScenarioListVIew MouseDoubleClick
        /// </summary>
        public ComposableCommand ScenarioListView_MouseDoubleClick { get; private set; } 

        /// <summary>
        /// Gets/Sets the Scenarios of the selected Project
        /// </summary>
        public ObservableCollection<ScenarioViewModel> Scenarios { get; set; }

        #endregion

        #region --- ctor ---
        /// <summary>
        /// Initializes a new instance of the <see cref="ProjectSummaryViewModel"/> class.
        /// Initilize default values.
        /// </summary>
        public ProjectSummaryViewModel(IPersistScenarios persistScenarios)
        {
            this.persistScenarios = persistScenarios;
            Mediator.Instance.Register(x => ShowProjectDetails(x), ViewModelMessages.ShowProjectDetail);
            // The ScenarioSelected handler ignores the message payload and reads the selection
            // from SelectedProjectView, so it needs a ShowProjectDetail message to have arrived
            // first.
            Mediator.Instance.Register(x => ShowScenarioSummaryDetails(), ViewModelMessages.ScenarioSelected);
            ScenarioListView_MouseDoubleClick = new ComposableCommand(OnScenarioListView_MouseDoubleClick);
            // Passing null hides the panel until a project is shown.
            ShowHideSummaryView(null);
        }


        #endregion

        #region --- private methods ---

        /// <summary>
        /// Shows the project details.
        /// </summary>
        /// <param name="param">The param.</param>
        private void ShowProjectDetails(object param)
        {
            if (param != null)
            {
                // A non-null payload that is not a ProjectViewModel keeps the previous project and
                // scenarios but still reaches ShowHideSummaryView, which hides the panel.
                if (param is ProjectViewModel)
                {
                    ProjectViewModel projectView = (ProjectViewModel)param;
                    SelectedProjectView = projectView;
                    // Assigns the project's own collection instance, so changes to the project's
                    // scenarios show up here too.
                    Scenarios = projectView.Scenarios;
                }
                ShowHideSummaryView(param);
            }
        }


        /// <summary>
        /// Shows the scenario summary details.
        /// </summary>
        private void ShowScenarioSummaryDetails()
        {
            // SelectedProjectView must already be set by ShowProjectDetail, or this dereference
            // throws.
            if(SelectedProjectView.SelectedScenarioView != null)
            {
                ScenarioViewModel selectedScenario = SelectedProjectView.SelectedScenarioView;
                selectedScenario.IsSelected = true;
                // Guid.Parse throws a FormatException when the stored GUID text is not a valid
                // GUID. The scenario is reloaded from storage on every selection message.
                var data = persistScenarios.LoadScenario(Guid.Parse(selectedScenario.Scenario.GUID));
                // Replaced on each selection, so ScenarioSummary always describes the most
                // recently selected scenario.
                ScenarioSummary = new ScenarioSummaryViewModel(data.Model);
                // Copies each total onto the list entry, so the entry holds the figures from its
                // last loaded model. Entries that were never selected keep the values they already
                // had.
                selectedScenario.ControllerCounts = ScenarioSummary.ControllerCounts;
                selectedScenario.DS14Counts = ScenarioSummary.DS14Counts;
                selectedScenario.DS4243Counts = ScenarioSummary.DS4243Counts;
                selectedScenario.DS2246Counts = ScenarioSummary.DS2246Counts;
                selectedScenario.FCDisksCounts = ScenarioSummary.FCDisksCounts;
                selectedScenario.SASDisksCount = ScenarioSummary.SASDisksCount;
                selectedScenario.SSDDisksCount = ScenarioSummary.SSDDisksCount;
                selectedScenario.SATADisksCount = ScenarioSummary.SATADisksCount;
                selectedScenario.TotalDisks = ScenarioSummary.TotalDisks;
                selectedScenario.TotalPortCounts = ScenarioSummary.TotalPortCounts;
                selectedScenario.MarketingRawCapacity = ScenarioSummary.MarketingRawCapacity;
                selectedScenario.NetUsables = ScenarioSummary.NetUsables;
            }
        }

        /// <summary>
        /// Shows or hides the summary view.
        /// </summary>
        /// <param name="param">The param.</param>
        private void ShowHideSummaryView(object param)
        {
            ProjectViewModel projectView = null;
            if (param != null && param is ProjectViewModel)
            {
                projectView = ((ProjectViewModel)param);
            }
            // Hidden, unlike Collapsed, keeps the panel's layout space reserved while it is not
            // shown.
            IsProjectSummaryVisible = projectView != null ? Visibility.Visible : Visibility.Hidden;
        }

        private void OnScenarioListView_MouseDoubleClick()
        {
            // Sends a null payload, so handlers of LoadScenario must determine which scenario to
            // open on their own.
            Mediator.Instance.NotifyColleagues(ViewModelMessages.LoadScenario, null);
        }
        #endregion
    }
}
