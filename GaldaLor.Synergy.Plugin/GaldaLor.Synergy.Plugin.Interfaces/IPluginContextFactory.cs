/*
 * Makes the context that a tool gets when it opens on a scenario model.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Plugin.Interfaces
{
    public interface IPluginContextFactory
    {
        IPluginContext MakePluginContext(IPlugin plugin, ScenarioModel model);
    }
}
