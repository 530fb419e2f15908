/*
 * The tools that MEF found in the application folder, in their order; found by id, and the
 * visible ones grouped by category (in the order of each category's first tool) for the ribbons.
 */
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel.Composition;
using System.Linq;
using GaldaLor.Synergy.Plugin;
using GaldaLor.Synergy.Plugin.Interfaces;

namespace GaldaLor.Synergy.Program
{
    [Export(typeof(ICollectPlugins))]
    public class PluginCollector : ICollectPlugins
    {
        private readonly List<IPlugin> plugins;

        [ImportingConstructor]
        public PluginCollector([ImportMany] IEnumerable<IPlugin> plugins)
        {
            this.plugins = plugins.OrderBy(plugin => plugin.Order).ToList();
        }

        /// <summary>
        /// Null when no tool has the id.
        /// </summary>
        public IPlugin this[string id]
        {
            get { return plugins.FirstOrDefault(plugin => plugin.Id == id); }
        }

        public IEnumerable<PluginGroup> VisiblePluginGroups
        {
            get
            {
                return plugins.Where(plugin => plugin.IsVisible())
                    .GroupBy(plugin => plugin.Category)
                    .Select(group => new PluginGroup(group.Key, group.ToList()));
            }
        }

        public IEnumerator<IPlugin> GetEnumerator()
        {
            return plugins.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }
}
