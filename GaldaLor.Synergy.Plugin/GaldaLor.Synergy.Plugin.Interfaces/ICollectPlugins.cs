/*
 * Every tool the program found, in order, found by id, and grouped by category for the ribbons.
 * The program implements it over the tools that MEF collects from its folder.
 */
using System.Collections.Generic;
using GaldaLor.Synergy.Plugin.Interfaces;

namespace GaldaLor.Synergy.Plugin
{
    public interface ICollectPlugins : IEnumerable<IPlugin>
    {
        IPlugin this[string id] { get; }
        IEnumerable<PluginGroup> VisiblePluginGroups { get; }
    }
}
