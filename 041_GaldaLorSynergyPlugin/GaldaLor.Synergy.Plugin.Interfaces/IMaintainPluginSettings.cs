/*
 * The settings store that a tool's context hands on (041's PluginSettings, keyed by the tool).
 */
namespace GaldaLor.Synergy.Plugin.Interfaces
{
    public interface IMaintainPluginSettings
    {
    }
}
