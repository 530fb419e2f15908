/*
 * The Requirements Workbench of one opened scenario: the requirement list, the details of the
 * selected requirement or, while the scenario holds none, the welcome view, and the export and
 * print of the requirements report, enabled while there is a requirement to report. The kinds of
 * requirement are those the plug-in was given; a requirement of any other kind is edited by the
 * last-resort kind.
 */
using System.Collections.Generic;
using System.Linq;
using System.Windows;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.RequirementsWorkbench.Interfaces;
using GaldaLor.Synergy.RequirementsWorkbench.Plugin.Reports;

namespace GaldaLor.Synergy.RequirementsWorkbench.Plugin.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class RWBWorkspaceViewModel
    {
        public RWBWorkspaceViewModel(ScenarioModel scenarioModel, Project project, IEnumerable<IRequirementsType> requirementsTypes, IRequirementsType lastResortRequirementsType)
        {
            ScenarioModel = scenarioModel;
            Project = project;
            RequirementsTypes = requirementsTypes.ToList();
            LastResortRequirementsType = lastResortRequirementsType;
            ExportToFileCommand = new ComposableCommand(() => new ExportRequirementDataToFile(ScenarioModel, Project).ExportDataToFile());
            PrintCommand = new ComposableCommand(() => new ExportRequirementDataToFile(ScenarioModel, Project).Print());
            RWBApplicationListViewModel = new RWBApplicationListViewModel(this);
        }

        public ScenarioModel ScenarioModel { get; private set; }

        public Project Project { get; private set; }

        public List<IRequirementsType> RequirementsTypes { get; private set; }

        public IRequirementsType LastResortRequirementsType { get; private set; }

        public RWBApplicationListViewModel RWBApplicationListViewModel { get; private set; }

        /// <summary>
        /// The details of the selected requirement; a new one for each requirement opened.
        /// </summary>
        public RWBApplicationDetailsViewModel RWBApplicationDetailsViewModel { get; set; }

        public Visibility WelcomeViewVisibility { get; set; }

        [AlsoNotifyForDerivedProperties("IsExportToFileEnabled", "IsPrintEnabled")]
        public int TotalApps { get; set; }

        public bool IsExportToFileEnabled { get { return TotalApps > 0; } }

        public bool IsPrintEnabled { get { return TotalApps > 0; } }

        public ComposableCommand ExportToFileCommand { get; private set; }

        public ComposableCommand PrintCommand { get; private set; }

        /// <summary>
        /// The kind whose identifier the requirement carries, else the last-resort kind.
        /// </summary>
        public IRequirementsType GetRequirementsType(string requirementTypeIdentifier)
        {
            return RequirementsTypes.FirstOrDefault(type => type.RequirementTypeIdentifier == requirementTypeIdentifier) ?? LastResortRequirementsType;
        }
    }
}
