/*
 * Contract for opening a scenario in a new window, given the plugin that will present it.
 */
using GaldaLor.Synergy.MyPortfolio.Interface.ViewModel;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.Plugin.Interfaces;

namespace GaldaLor.Synergy.MyPortfolio.Interface.Utility
{
    public interface ILaunchScenarios
    {
        void OpenNewWindow(IPlugin plugin, ScenarioMetadata scenario);
    }
}
