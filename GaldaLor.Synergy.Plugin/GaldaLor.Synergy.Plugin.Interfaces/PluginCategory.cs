/*
 * A tool category with its name and ribbon group; PluginHelper holds the ones the tools use.
 */
using GaldaLor.Synergy.Plugin.Interfaces;

namespace GaldaLor.Synergy.Plugin
{
    public class PluginCategory : IPluginCategory
    {
        public PluginCategory(string name, string group)
        {
            Name = name;
            Group = group;
        }

        public string Name { get; private set; }

        public string Group { get; private set; }
    }
}
