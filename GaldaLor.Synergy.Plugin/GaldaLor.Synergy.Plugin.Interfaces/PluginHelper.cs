/*
 * The categories that tools file themselves under, and the version of a tool: that of the
 * assembly it was built into.
 */
using System;
using GaldaLor.Synergy.Plugin.Interfaces;

namespace GaldaLor.Synergy.Plugin
{
    public static class PluginHelper
    {
        public static readonly IPluginCategory Legacy = new PluginCategory("Legacy", "CapacityTools");
        public static readonly IPluginCategory Workbench = new PluginCategory("Workbench", "CapacityTools");
        public static readonly IPluginCategory Efficiency = new PluginCategory("Efficiency", "CapacityTools");
        public static readonly IPluginCategory Performance = new PluginCategory("Performance", "PerformanceTools");
        public static readonly IPluginCategory Requirements = new PluginCategory("Requirements", "Requirements");

        public static Version GetPluginVersion(this IPlugin plugin)
        {
            return plugin.GetType().Assembly.GetName().Version;
        }
    }
}
