/*
 * Carries the plugin to load when the scenario view changes, as data passed to the subscribers of
 * a view-change event.
 */
using System;
using GaldaLor.Synergy.Plugin.Interfaces;

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    /// <summary>
    /// Defines an event args class to notify others of a changed scenario view.
    /// </summary>
    public class ScenarioViewChangedEventArgs : EventArgs
    {
        /// <summary>
        /// Returns the new plugin that needs loads.
        /// </summary>
        public IPlugin NewPlugin { get; private set; }

        /// <summary>
        /// Initializes a new instance of the ScenarioViewChangedEventArgs class.
        /// </summary>
        public ScenarioViewChangedEventArgs(IPlugin newPlugin)
        {
            // The plugin is set only here, and the private setter keeps it fixed for the life of
            // the args.
            NewPlugin = newPlugin;
        }
    }
}
