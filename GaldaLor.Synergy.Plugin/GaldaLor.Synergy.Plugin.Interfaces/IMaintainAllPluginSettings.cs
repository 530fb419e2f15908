/*
 * Finds the settings of a tool by its id, for the context the tool gets.
 */
namespace GaldaLor.Synergy.Plugin.Interfaces
{
    public interface IMaintainAllPluginSettings
    {
        IMaintainPluginSettings GetSettingsForPlugin(string pluginId);
    }
}
