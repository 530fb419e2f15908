/*
 * Contract for managing scenario windows. It shows one for a scenario and plugin id, closes one or
 * all, and reports whether any are open. It also sets a window's title and exposes the Telerik
 * ribbon window list and a shared ModelAndSaver.
 */
using System.Collections.Generic;
using GaldaLor.Synergy.MyPortfolio.Interface.ViewModel;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.MyPortfolio.Model.Saver;
using Telerik.Windows.Controls;

namespace GaldaLor.Synergy.MyPortfolio.Interface.Utility
{
    public interface IManageScenarioWindows
    {
        void Show(ScenarioMetadata scenario, string pluginId, ProjectsListViewModel projectsListViewModel);
        void Close(ScenarioMetadata scenario, ProjectsListViewModel projectsListViewModel);
        void CloseAll();
        bool HasOpenScenarioWindows();
        ModelAndSaver ModelAndSaver { get; set; }
        void SetWindowTitle(string title, ScenarioViewModel scenarioViewModel);
        bool CloseMainWindow { get; set; }
        List<RadRibbonWindow> WindowsList { get; }
    }
}
