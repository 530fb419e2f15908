/*
 * Opens a scenario in its own scenario window, on the given plug-in's view (or on the summary when
 * no plug-in is given), through the scenario window manager. My Portfolio's ribbon uses it to open
 * a new untitled scenario in a tool, and to open the selected scenario with a tool.
 */
using System.ComponentModel.Composition;
using GaldaLor.Synergy.MyPortfolio.Interface.ViewModel;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.Plugin.Interfaces;

namespace GaldaLor.Synergy.MyPortfolio.Interface.Utility
{
    [Export(typeof(ILaunchScenarios))]
    public class LaunchesScenarioWindows : ILaunchScenarios
    {
        private readonly IManageScenarioWindows scenarioWindowOpener;
        private readonly ProjectsListViewModel projectsListViewModel;

        [ImportingConstructor]
        public LaunchesScenarioWindows(IManageScenarioWindows scenarioWindowOpener, ProjectsListViewModel projectsListViewModel)
        {
            this.scenarioWindowOpener = scenarioWindowOpener;
            this.projectsListViewModel = projectsListViewModel;
        }

        public void OpenNewWindow(IPlugin plugin, ScenarioMetadata scenario)
        {
            scenarioWindowOpener.Show(scenario, plugin == null ? null : plugin.Id, projectsListViewModel);
        }
    }
}
