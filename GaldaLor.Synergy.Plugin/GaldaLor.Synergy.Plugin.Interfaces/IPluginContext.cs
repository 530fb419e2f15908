/*
 * A tool's link to the program for one opened scenario: its saved state inside the scenario, its
 * settings, entitlement and development-mode checks, metrics, and the program's requests to close,
 * add systems and save.
 */
using System;

namespace GaldaLor.Synergy.Plugin.Interfaces
{
    public interface IPluginContext
    {
        string SerializedPluginState { get; set; }
        IMaintainPluginSettings PluginSettings { get; }
        bool IsEntitlementValid(string entitlement);
        bool IsFrameworkInDevelopmentMode { get; }
        void LogMetrics(int pluginMetricSubCode, string data);
        void ReportPluginSavingState(bool isPluginReadyForSaving);

        event EventHandler<PluginClosingEventArgs> Closing;
        event EventHandler<PluginShouldAddSystemsEventArgs> AddSystems;
        event EventHandler<PluginShouldSaveStateEventArgs> SaveState;
        event EventHandler<PluginSavingStateEventArgs> PluginSavingStateChanged;
    }
}
