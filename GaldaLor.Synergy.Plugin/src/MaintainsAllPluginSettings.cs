/*
 * Hands each tool's context the plug-in settings file, in which PluginSettings keeps every tool's
 * values under the tool's id.
 */
using System.ComponentModel.Composition;
using GaldaLor.Synergy.Plugin.Interfaces;

namespace GaldaLor.Synergy.Plugin
{
    [Export(typeof(IMaintainAllPluginSettings))]
    public class MaintainsAllPluginSettings : IMaintainAllPluginSettings
    {
        public IMaintainPluginSettings GetSettingsForPlugin(string pluginId)
        {
            return PluginSettings.Instance;
        }
    }
}
