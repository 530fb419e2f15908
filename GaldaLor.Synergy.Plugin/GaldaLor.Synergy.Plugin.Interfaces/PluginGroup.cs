/*
 * The visible tools of one category, as one ribbon group shows them.
 */
using System.Collections.Generic;
using GaldaLor.Synergy.Plugin.Interfaces;

namespace GaldaLor.Synergy.Plugin
{
    public class PluginGroup
    {
        public PluginGroup(IPluginCategory category, IList<IPlugin> plugins)
        {
            Category = category;
            Plugins = plugins;
        }

        public IPluginCategory Category { get; private set; }

        public IList<IPlugin> Plugins { get; private set; }
    }
}
