/*
 * The older link between a tool and its scenario window (My Portfolio's PluginOwner); the scenario
 * window's save reaches the tool through SavePluginfromOwner with the scenario's GUID.
 */
namespace GaldaLor.Synergy.Plugin.Interfaces
{
    public delegate void SavePluginfromOwner(string scenarioGuid);

    public interface IPluginOwner
    {
        event SavePluginfromOwner Save;
    }
}
