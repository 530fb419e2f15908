/*
 * The settings store that a tool's context hands on (PluginSettings, keyed by the tool).
 */
namespace GaldaLor.Synergy.Plugin.Interfaces
{
    public interface IMaintainPluginSettings
    {
    }
}
