/*
 * Exposes one lazily created settings object, backed by the file PluginSettings.xml, through which
 * each plugin reads and writes text, integer and boolean options. Every accessor takes the plugin
 * itself and forwards to the inherited overload keyed by its Id, so values from different plugins
 * stay separate.
 */
using System.Windows;
using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.Plugin.Interfaces;

namespace GaldaLor.Synergy.Plugin
{
    /// <summary>
    /// Plugin Settings singleton object
    /// </summary>
    public class PluginSettings : SettingsFile, IMaintainPluginSettings
    {
        static PluginSettings instance = null;
        static readonly object objLock = new object();
        private const string PluginSettingsFilename = "PluginSettings.xml";
        #region Properties

        public static PluginSettings Instance
        {
            get
            {
                // Locking before the null check stops two threads from each building an instance
                // at once; every later read still takes the lock.
                lock (objLock)
                {
                    if (instance == null)
                    {
                        instance = new PluginSettings();
                    }
                    return instance;
                }
            }
        }
        #endregion

        #region Constuctors

        /// <summary>
        /// Private, so Instance is the only way to get the object.
        /// </summary>
        private PluginSettings() : base(PluginSettingsFilename, true)
        {
        }

        #endregion

        #region public methods
        public string GetValue(IPlugin plugin, string key, string defaultValue)
        {
            // Keying by plugin.Id means two plugins with the same Id share options, and a null
            // plugin throws here before the inherited call runs.
            return GetValue(plugin.Id, key, defaultValue);
        }

        public int GetIntValue(IPlugin plugin, string key, int defaultValue)
        {
            return GetIntValue(plugin.Id, key, defaultValue);
        }

        public bool GetBooleanValue(IPlugin plugin, string key, bool defaultValue)
        {
            return GetBooleanValue(plugin.Id, key, defaultValue);
        }

        /// <summary>
        /// The bool result comes straight from the inherited setter of the same name.
        /// </summary>
        public bool SetValue(IPlugin plugin, string key, string value)
        {
            return SetValue(plugin.Id, key, value);
        }

        public bool SetIntValue(IPlugin plugin, string key, int value)
        {
            return SetIntValue(plugin.Id, key, value);
        }

        public bool SetBooleanValue(IPlugin plugin, string key, bool value)
        {
            return SetBooleanValue(plugin.Id, key, value);
        }
        #endregion


    }
}
