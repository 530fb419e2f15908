/*
 * Backs a dialog that either adds a scenario to one project or edits the scenario selected in that
 * project. The constructor used decides the mode and the button caption; the edit constructor also
 * preloads GUID, name and summary. Name changes raise Error and IsValid notifications, so the
 * view's validation follows typing. On confirm, AddEditScenarioCommand rejects a case-insensitive
 * duplicate name, then adds or updates the scenario, saves every project through the projects list
 * and closes the dialog through the optional CloseDialogBox command; only the add path logs a
 * metric.
 */
using System;
using System.Linq;
using System.Windows;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.MyPortfolio.Model.Saver;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.Metrics;
using GaldaLor.Synergy.Common;
using System.ComponentModel.DataAnnotations;
using System.Windows.Input;
using GaldaLor.Synergy.Plugin;
using System.Text.RegularExpressions;
using GaldaLor.Synergy.MyPortfolio.Interface.Properties;

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    public class AddScenarioViewModel : BaseViewModel
    {
        private readonly ICollectPlugins pluginCollector;
        private readonly ProjectsListViewModel projectListViewModel;

        private string name;

        /// <summary>
        /// Add-mode constructor; leaves GUID, Name and Summary unset, so the user starts from an
        /// empty form.
        /// </summary>
        public AddScenarioViewModel(ProjectViewModel projectViewModel, ICollectPlugins pluginCollector, ProjectsListViewModel projectListViewModel)
        {
            this.projectListViewModel = projectListViewModel;
            AddEditButtonText = "Add";
            ProjectViewModel = projectViewModel;
            this.pluginCollector = pluginCollector;
            AttachCommands(projectViewModel);
        }

        /// <summary>
        /// Edit-mode constructor; writes the name field directly, so no change notification fires
        /// before binding. Neither constructor sets IsOpenedInEditMode, so it stays false unless
        /// assigned through its setter.
        /// </summary>
        public AddScenarioViewModel(ProjectViewModel projectViewModel, ScenarioViewModel scenarioViewModel, ICollectPlugins pluginCollector, ProjectsListViewModel projectListViewModel)
        {
            this.projectListViewModel = projectListViewModel;
            AddEditButtonText = "Save";
            this.pluginCollector = pluginCollector;
            ProjectViewModel = projectViewModel;
            GUID = scenarioViewModel.GUID;
            name = scenarioViewModel.Name;
            Summary = scenarioViewModel.Summary;
            AttachCommands(projectViewModel);

        }

        private void AttachCommands(ProjectViewModel projectViewModel)
        {
            // Defaults to true and only AddEditScenarioCommand clears it, so a dialog closed any
            // other way reads as cancelled.
            IsCancelButtonPressed = true;
            ProjectViewModel = projectViewModel;
            AddEditScenario = new ComposableCommand(AddEditScenarioCommand);
            CancelButtonCommand = new ComposableCommand(CancelButtonPressed);
        }

        /// <summary>
        /// Tells bindings to re-read Error and IsValid, which are computed on every get rather than
        /// stored.
        /// </summary>
        private void CanAddScenario()
        {
            OnPropertyChanged("Error");

            OnPropertyChanged("IsValid");
        }


        public override string Error
        {
            get
            {
                // Valid only when Name begins with an ASCII letter in either case: "Plan A"
                // returns null, while "2 Plans" or a null Name returns "Error".
                if (this.Name != null)
                {
                    if (Regex.IsMatch(this.Name, "^[a-z].*", RegexOptions.IgnoreCase))
                    {
                        return null;
                    }

                }
                return "Error";
            }
        }
        /// <summary>
        /// property for validate name
        /// </summary>
        public override string this[string propertyName]
        {
            get
            {
                // Returns an empty string, not null, for a valid Name and for every other property
                // name. A null or empty Name gets the required message, and a name like "_x" gets
                // the letter message.
                string _retValue = string.Empty;
                switch (propertyName)
                {
                    case "Name":
                        if (string.IsNullOrEmpty(Name))
                        {
                            _retValue = "Scenario Name is required";
                        }
                        else
                        {
                            if (!Regex.IsMatch(Name, "^[a-z].*", RegexOptions.IgnoreCase))
                            {
                                _retValue = "Name should start with alphabet";
                            }
                        }
                        break;
                }

                return _retValue;
            }
        }


        public ProjectViewModel ProjectViewModel
        {
            get;
            private set;
        }
        /// <summary>
        /// Repository for saving add/edit scenario
        /// </summary>
        public IPersistProjects ProjectsRepository
        {
            get;
            set;
        }
        public bool IsOpenedInEditMode
        {
            get;
            set;
        }
        public bool IsCancelButtonPressed
        {
            get;
            set;
        }
        public string AddEditButtonText
        {
            get;
            set;
        }
        public string GUID
        {
            get; set;
        }


        /// <summary>
        /// Follows Error only, so the Required attribute on Name is never evaluated here.
        /// </summary>
        public override bool IsValid
        {
            get
            {
                return string.IsNullOrEmpty(Error);
            }
        }


        [Required(ErrorMessage = "Scenario Name is required.")]
        public string Name
        {
            get { return name; }
            set
            {
                name = value;
                // Each assignment, including clearing the box, re-raises validation notifications.
                this.CanAddScenario();
            }
        }


        public string Summary { get; set; }


        public ComposableCommand CloseDialogBox { get; set; }

        public ComposableCommand CancelDialogBox { get; set; }

        public ComposableCommand AddEditScenario { get; private set; }

        public ComposableCommand CancelButtonCommand { get; private set; }



        public void AddEditScenarioCommand()
        {
            // Cleared before the duplicate check, so it is already false even if the name is then
            // rejected and the dialog stays open.
            IsCancelButtonPressed = false;
            ScenarioMetadata scenarioMetadata = new ScenarioMetadata()
            {
                Name = Name,
                Summary = Summary,
            };
            // In edit mode the scenario keeps its GUID, so the duplicate check skips the scenario
            // being edited.
            if (IsOpenedInEditMode == true)
            {
                scenarioMetadata.GUID = GUID;
            }
            // On a duplicate, the check has already shown the message and moved focus, and the
            // dialog stays open.
            if (!CheckScenarioNameExists(scenarioMetadata))
            {
                if (IsOpenedInEditMode == false)
                {
                    AddScenarioButtonPressed(scenarioMetadata);
                }
                else
                {
                    EditScenarioButtonPressed(scenarioMetadata);
                }
                CloseAddScenarioDialogBox();
            }
        }

        /// <summary>
        /// Wraps the metadata in a new scenario view model, adds it to the project and saves all
        /// projects before logging.
        /// </summary>
        private void AddScenarioButtonPressed(ScenarioMetadata scenario)
        {
            this.ProjectViewModel.AddScenarioViewModel(new ScenarioViewModel(scenario, this.ProjectViewModel, this.pluginCollector));
            projectListViewModel.PersistAll();
            // The metric id joins the project GUID, scenario GUID and optional opportunity id with
            // underscores, e.g. "P1_S1_OPP9", or "P1_S1" when OpportunityID is empty.
            var id = ProjectViewModel.Project.GUID + "_" + scenario.GUID + (!string.IsNullOrEmpty(ProjectViewModel.Project.OpportunityID) ? "_" + ProjectViewModel.Project.OpportunityID : string.Empty);
            SynergyMetricsLog.Instance.Log(ModCommon.IdSynergyApp, (int)MetricCode.ScenarioCreated, 0, id);
        }

        private void EditScenarioButtonPressed(ScenarioMetadata scenario)
        {
            // Relies on the scenario opened for editing being the first selected one in the
            // project.
            var scenarioToEdit = this.ProjectViewModel.Scenarios.Where(s => s.IsSelected).FirstOrDefault();
            scenarioToEdit.Update(new ScenarioViewModel(scenario, this.ProjectViewModel, this.pluginCollector));
            projectListViewModel.PersistAll();
        }



        /// <summary>
        /// Runs the optional cancel callback first, then the same close path used after a
        /// successful save.
        /// </summary>
        public void CancelButtonPressed()
        {
            if (CancelDialogBox != null)
            {
                CancelDialogBox.Execute(null);
            }
            CloseAddScenarioDialogBox();
        }

        private void CloseAddScenarioDialogBox()
        {
            if (CloseDialogBox != null)
            {
                CloseDialogBox.Execute(null);
            }
        }

        private bool CheckScenarioNameExists(ScenarioMetadata scenario)
        {
            if (this.ProjectViewModel != null)
            {
                // Compares names in lower case, so "Q1 Plan" clashes with "q1 plan", and ignores
                // any scenario with the same GUID. Returns false without checking when there is no
                // ProjectViewModel.
                var sameNameScenario = this.ProjectViewModel.Scenarios.Where(s => string.Compare(s.Scenario.Name.ToLower(), scenario.Name.ToLower()) == 0 && s.Scenario.GUID != scenario.GUID).FirstOrDefault();
                if (sameNameScenario != null)
                {
                    MessageBox.Show(Properties.Resources.ScenarioNameExistMsg, Properties.Resources.ScenarioNameExistMsgBoxHeading, MessageBoxButton.OK, MessageBoxImage.Error);
                    FocusScenarioNameTextBox();
                    return true;
                }
            }
            return false;
        }

        private void FocusScenarioNameTextBox()
        {
            // Finds the first open window whose content is an AddScenarioView and makes its name
            // text box the focused element within that window; nothing happens if none is found.
            var parentWindow = Application.Current.Windows.OfType<Window>().Where(window => window.Content is AddScenarioView).FirstOrDefault();
            if (parentWindow != null)
            {
                var scenarioWindowContent = parentWindow.Content as AddScenarioView;
                FocusManager.SetFocusedElement(parentWindow, scenarioWindowContent.txtScenarioName);
            }
        }
    }
}
