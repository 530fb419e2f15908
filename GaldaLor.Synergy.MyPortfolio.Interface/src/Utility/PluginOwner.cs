/*
 * Gives add-on tools access to the host: per-scenario saved state, per-user settings, entitlement
 * and developer-mode checks, and usage metrics. Scenario state lives in the model's preserved tool
 * states, keyed by plugin id, and each save replaces a plugin's single record. Settings,
 * entitlement, developer flag and metrics calls go straight to shared singletons. The scenario
 * window's save notification is passed on through this owner's Save event, which is hooked up in
 * the constructor.
 */
using System.Linq;
using System.Web;
using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.Metrics;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.MyPortfolio.Interface.ViewModel;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.Plugin;
using GaldaLor.Synergy.Plugin.Interfaces;

namespace GaldaLor.Synergy.MyPortfolio.Interface.Utility
{
  public class PluginOwner : IPluginOwner
  {
    private readonly ScenarioMetadata scenario;
    /// <summary>
    /// Backs GetPluginData and SavePluginData, which both read its Model on every call.
    /// </summary>
    private ModelAndSaver modelAndSaver;
    public event SavePluginfromOwner Save;

    public PluginOwner(ScenarioMetadata sceanrio, ScenarioWindowViewModel scenarioWindowViewModel, ModelAndSaver modelAndSaver)
    {
      this.scenario = sceanrio;
      this.modelAndSaver = modelAndSaver;
      // Every save raised by the window view model now reaches SavePlugins, which raises it again
      // to subscribed plugins.
      scenarioWindowViewModel.SavePlugin += SavePlugins;
    }

    private void SavePlugins(string scenarioGuid)
    { 
      // The check skips the call when no plugin has subscribed, because invoking an event with no
      // handlers throws NullReferenceException.
      if (this.Save != null)
      {
        this.Save(scenarioGuid);
      }
    }

    /// <summary>
    /// Get the tool data for the plugin
    /// </summary>
    /// <param name="plugin">The tool preserved plugin name</param>
    /// <returns>the preserved tool data</returns>
    public string GetPluginData(IPlugin plugin)
    {
      // The query is deferred, so Count and Single below each run it over the preserved states
      // again.
      var pluginStates =
        from p in modelAndSaver.Model.PreservedToolStates
        where p.PluginId == plugin.Id
        select p;

      // Single needs exactly one match, so this relies on SavePluginData never leaving two states
      // with the same id.
      if (pluginStates.Count() > 0)
      {
        return pluginStates.Single().SerializedState;
      }

      // Null tells the plugin that nothing has been saved for it in this scenario.
      return null;
    }

    /// <summary>
    /// Save the tool data for the plugin
    /// </summary>
    /// <param name="plugin">The tool preserved plugin name</param>
    /// <param name="data">the preserved tool data</param>
    public void SavePluginData(IPlugin plugin, string data)
    {
      var pluginStates =
        from p in modelAndSaver.Model.PreservedToolStates
        where p.PluginId == plugin.Id
        select p;

      // Removing the old record before adding keeps at most one state per plugin id, which
      // GetPluginData's Single depends on.
      if (pluginStates.Count() > 0)
      {
        modelAndSaver.Model.Remove(pluginStates.Single());
      }

      // The record also stores the plugin's current Version with the data, so saved state carries
      // the version that wrote it.
      modelAndSaver.Model.Add(new PreservedToolState(plugin.Id, plugin.Version, data));
    }

    /// <summary>
    /// Get the user settings string for the given plugin key
    /// </summary>
    /// <param name="plugin">IPlugin</param>
    /// <param name="key">The plugin specific user settings key</param>
    /// <param name="defaultValue">the default value</param>
    /// <returns>the string value for the key or the default value</returns>
    public string GetProfileString(IPlugin plugin, string key, string defaultValue)
    {
      // These settings do not touch the scenario model; they go to the shared PluginSettings
      // instance, which gets the plugin along with the key.
      return PluginSettings.Instance.GetValue(plugin, key, defaultValue);
    }

    /// <summary>
    /// Get the user settings integer for the given plugin key
    /// </summary>
    /// <param name="plugin">IPlugin</param>
    /// <param name="key">The plugin specific user settings key</param>
    /// <param name="defaultValue">the default value</param>
    /// <returns>the integer value for the key or the default value</returns>
    public int GetProfileInteger(IPlugin plugin, string key, int defaultValue)
    {
      return PluginSettings.Instance.GetIntValue(plugin, key, defaultValue);
    }

    /// <summary>
    /// Get the user settings boolean for the given plugin key
    /// </summary>
    /// <param name="plugin">IPlugin</param>
    /// <param name="key">The plugin specific user settings key</param>
    /// <param name="defaultValue">the default value</param>
    /// <returns>the boolean value for the key or the default value</returns>
    public bool GetProfileBoolean(IPlugin plugin, string key, bool defaultValue)
    {
      return PluginSettings.Instance.GetBooleanValue(plugin, key, defaultValue);
    }

    /// <summary>
    /// Set the user settings string value for the given plugin key
    /// </summary>
    /// <param name="plugin">IPlugin</param>
    /// <param name="key">The plugin specific user settings key</param>
    /// <param name="value">the value to set</param>
    public void WriteProfileString(IPlugin plugin, string key, string value)
    {
      PluginSettings.Instance.SetValue(plugin, key, value);
    }

    /// <summary>
    /// Set the user settings integer value for the given plugin key
    /// </summary>
    /// <param name="plugin">IPlugin</param>
    /// <param name="key">The plugin specific user settings key</param>
    /// <param name="value">the value to set</param>
    public void WriteProfileInteger(IPlugin plugin, string key, int value)
    {
      PluginSettings.Instance.SetIntValue(plugin, key, value);
    }

    /// <summary>
    /// Set the user settings boolean value for the given plugin key
    /// </summary>
    /// <param name="plugin">IPlugin</param>
    /// <param name="key">The plugin specific user settings key</param>
    /// <param name="value">the value to set</param>
    public void WriteProfileBoolean(IPlugin plugin, string key, bool value)
    {
      PluginSettings.Instance.SetBooleanValue(plugin, key, value);
    }

    /// <summary>
    /// Check the user is valid for a given plugin entitlement
    /// </summary>
    /// <param name="entitlement">The entitlement required by the plugin</param>
    /// <returns>true if the user is valid</returns>
    public bool IsEntitlementValid(string entitlement)
    {
      return LoginUtil.Instance.IsEntitlemntValid(entitlement);
    }

    /// <summary>
    /// Check the running instance is in development mode
    /// </summary>
    /// <returns>Returns true if in development mode, false otherwise</returns>
    public bool IsFrameworkInDevelopmentMode
    {
      get
      {
        // This reads a static flag, so every plugin and scenario gets the same answer.
        return ModCommon.DeveloperFlag;
      }
    }

    /// <summary>
    /// Log the data ad plugin metric for the given sub-code
    /// </summary>
    /// <param name="plugin">The current plugin</param>
    /// <param name="pluginMetricSubCode">The sub code allocated to the plugin</param>
    /// <param name="data">Any data associated with the usage</param>
    public void LogMetrics(IPlugin plugin, int pluginMetricSubCode, string data)
    {
      // URL-encoding turns free-form text into a single token; for example "a b&c" is logged as
      // "a+b%26c".
      string invokeData = HttpUtility.UrlEncode(data);
      // Every plugin passes the same fixed code; only the id, sub-code and data change between
      // calls.
      SynergyMetricsLog.Instance.Log(plugin.Id, (int)MetricCode.CustomPluginMetric, pluginMetricSubCode, invokeData);
    }
  }
}
