/*
 * Keeps a tool's saved state in a scenario, keyed by a plugin id and version set at construction.
 * SerializedState is a free-form string. Inputs and Outputs are string-to-string dictionaries that
 * callers fill in place, because only getters are exposed.
 */
using System;
using System.Collections.Generic;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Model.Things.Properties;

namespace GaldaLor.Synergy.Model.Things
{
    [Serializable]
    public class PreservedToolState : BelongsToScenario
    {
        public PreservedToolState(string pluginId, Version pluginVersion)
        {
            this.plugId = pluginId;
            this.pluginVersion = pluginVersion;

            inputs = new Dictionary<string, string>();
            outputs = new Dictionary<string, string>();            
        }

        public PreservedToolState(string pluginId, Version pluginVersion, string serializedState)
            : this(pluginId, pluginVersion)
        {
            SerializedState = serializedState;
        }

        public Version PluginVersion
        {
            get { return pluginVersion; }
        }

        public string PluginId
        {
            get { return plugId; }
        }

        public string SerializedState { get; set; }

        /// <summary>
        /// Returns the live dictionary, not a copy, so caller changes stay in this object.
        /// </summary>
        public Dictionary<string, string> Inputs
        {
            get { return inputs; }
        }

        public Dictionary<string, string> Outputs
        {
            get { return outputs; }
        }

        /// <summary>
        /// These are assigned only in the constructor, so PluginId and PluginVersion never change
        /// after creation.
        /// </summary>
        private string plugId;
        private Version pluginVersion;
        private Dictionary<string, string> inputs = new Dictionary<string, string>();
        private Dictionary<string, string> outputs = new Dictionary<string, string>();
    }
}
